Imports ixtelio
Imports System.IO
Imports System.Data.OleDb
Imports Microsoft.Reporting.WinForms


Imports Microsoft.Win32
Imports System.Data.SqlClient
Partial Module Module1



    ' ------------------------------------------------------------------------------
    ' STAMPE DOCUMENTI
    ' ------------------------------------------------------------------------------


    Private Sub stampa_prevord(ByVal id As Integer, ByVal anno As Integer, ByVal pdf As Boolean)
        ' The twelve columns below define the row shape that the report's dtseprevord dataset
        ' reads, so their names and types must match the fields in the rdlc file.
        Dim tabreport As DataTable
        Dim colcod As DataColumn
        Dim colartdescr As DataColumn
        Dim collotto As DataColumn
        Dim colimballo As DataColumn
        Dim colum As DataColumn
        Dim colcolli As DataColumn
        Dim colpl As DataColumn
        Dim colpn As DataColumn
        Dim colprezzo As DataColumn
        Dim colsc As DataColumn
        Dim colimporto As DataColumn
        Dim colcodiva_esenzione As DataColumn
        Try
            ' organizzo righe per anteprima
            tabreport = New DataTable()
            ' Column names are the keys that both the row fill below and the report binding use,
            ' so renaming one here means changing the report and the assignments together.
            colcod = New DataColumn("codice", GetType(System.String))
            tabreport.Columns.Add(colcod)
            collotto = New DataColumn("lotto", GetType(System.String))
            tabreport.Columns.Add(collotto)
            colartdescr = New DataColumn("articolo", GetType(System.String))
            tabreport.Columns.Add(colartdescr)
            colimballo = New DataColumn("imballo", GetType(System.String))
            tabreport.Columns.Add(colimballo)
            colum = New DataColumn("um", GetType(System.String))
            tabreport.Columns.Add(colum)
            colcolli = New DataColumn("colli", GetType(System.Double))
            tabreport.Columns.Add(colcolli)
            colpl = New DataColumn("p_lordo", GetType(System.Double))
            tabreport.Columns.Add(colpl)
            colpn = New DataColumn("p_netto", GetType(System.Double))
            tabreport.Columns.Add(colpn)
            colprezzo = New DataColumn("prezzo", GetType(System.Double))
            tabreport.Columns.Add(colprezzo)
            colsc = New DataColumn("sc", GetType(System.String))
            tabreport.Columns.Add(colsc)
            colimporto = New DataColumn("importo", GetType(System.Double))
            tabreport.Columns.Add(colimporto)
            colcodiva_esenzione = New DataColumn("cod_iva", GetType(System.String))
            tabreport.Columns.Add(colcodiva_esenzione)

            ' Lines are fetched by header key (fk_testata = id) plus anno, the same key pair that
            ' stampa_cmr uses for document lines.
            Dim t_righe As New manager_tabella_righe_documenti(stringa_di_connesione)
            Dim t As New List(Of tabella_righe_documenti)
            Dim riga_sel_tab As New tabella_righe_documenti
            Dim riga_report As DataRow


            riga_sel_tab.fk_testata = id
            riga_sel_tab.anno = anno
            ' The lines come from the id and anno arguments, but every header value below comes
            ' from the module field info_testata, which this method never loads, so a caller must
            ' load it for the same document first.
            t = t_righe.elenco_record(riga_sel_tab)
            Dim p As Integer
            ' One report row is built per document line, in the order elenco_record returns them;
            ' an empty list yields a report with headers and totals but no rows.
            For p = 0 To t.Count - 1
                Dim acapo As String
                ' Each row is built fully before Rows.Add, so a failing assignment never leaves a
                ' half-filled row in the table.
                riga_report = tabreport.NewRow()
                riga_report("codice") = t(p).codice_articolo
                ' The lot is always left empty here because it is printed inside the articolo text
                ' instead.
                riga_report("lotto") = ""
                ' Builds a multi-line description, e.g. "Olio", lot "L1", 2 pallets of 40 of type
                ' "EPAL" give "Olio", "Lotto: L1", "N.° Pedane 2X40 Tipo EPAL" on three lines.
                acapo = t(p).descrizione_articolo

                If t(p).codice_lotto <> "" Then
                    acapo = acapo & vbNewLine & "Lotto: " & t(p).codice_lotto
                End If
                If t(p).descrizione_recipiente <> "" Then
                    acapo = acapo & vbNewLine & "RECIPIENTE " & t(p).descrizione_recipiente
                End If
                If t(p).descrizione_imballo <> "" Then
                    acapo = acapo & vbNewLine & "IMBALLO " & t(p).descrizione_imballo
                End If
                ' The IsNumeric check guards the numeric comparisons below against a non-numeric
                ' pallet value.
                If IsNumeric(t(p).pedane) Then
                    ' Pallet count, colli per pallet and pallet type are printed only when there
                    ' is at least one pallet.
                    If t(p).pedane > 0 Then
                        acapo = acapo & vbNewLine & "N.° Pedane " & t(p).pedane
                        ' The "X" part appears only when colli per pallet is positive, e.g. 3
                        ' pallets with colli1 = 0 give "N.° Pedane 3" and, with type "EPAL", "N.°
                        ' Pedane 3 Tipo EPAL".
                        If t(p).colli1 > 0 Then
                            acapo = acapo & "X" & t(p).colli1
                        End If
                        If t(p).descrizione_pedana <> "" Then
                            acapo = acapo & " Tipo " & t(p).descrizione_pedana
                        End If
                    End If
                End If
                ' The composed multi-line text goes into the articolo column, so the report cell
                ' must allow wrapping for the extra lines to show.
                riga_report("articolo") = acapo
                riga_report("um") = t(p).um
                ' Numeric fields go into Double columns, so a value that can't convert to Double
                ' throws here and ends in the catch block.
                riga_report("colli") = t(p).colli
                riga_report("p_lordo") = t(p).peso_lordo
                riga_report("p_netto") = t(p).peso_netto
                riga_report("prezzo") = t(p).prezzo_netto
                riga_report("sc") = t(p).sconto
                riga_report("importo") = t(p).importo_netto
                riga_report("cod_iva") = t(p).codice_iva
                tabreport.Rows.Add(riga_report)
            Next

            ' Company settings supply the decimals, the header block and the logo used by the
            ' parameters below.
            Dim m As New manager_tabella_azienda(stringa_di_connesione)
            Dim az As New tabella_azienda
            ' Company settings are always read from the row with id 1.
            az.id_azienda = 1 ' riga fissa in tabella
            az = m.dettagli_record(az)

            ' The viewer is built in code and used both for PDF export and for the on-screen
            ' preview.
            Dim rptviewer As New ReportViewer
            With rptviewer
                ' The copy count comes from the loaded header, so it applies only when the report
                ' is printed from the viewer.
                .PrinterSettings.Copies = info_testata.copie
                .ProcessingMode = ProcessingMode.Local
                .LocalReport.DataSources.Clear()
                ' The rdlc file is chosen by the header's reportfile, e.g. reportfile "ordine"
                ' loads StartupPath\report\ordine.rdlc.
                .LocalReport.ReportPath = Application.StartupPath & "\report\" & info_testata.reportfile & ".rdlc"
                ' Required for the logo, which is loaded from a file: path rather than embedded.
                .LocalReport.EnableExternalImages = True
                ' The name "dtseprevord" must match the dataset name inside the chosen rdlc file,
                ' or the report finds no data.
                .LocalReport.DataSources.Add(New ReportDataSource("dtseprevord", tabreport))
                Dim param As ReportParameter

                ' The trailing space keeps the value non-empty when the header field is empty.
                param = New ReportParameter("trasporto", info_testata.descrizione_trasporto & " ")
                .LocalReport.SetParameters(param)
                param = Nothing

                param = New ReportParameter("causale", info_testata.denominazione_causale & " ")
                .LocalReport.SetParameters(param)
                param = Nothing

                param = New ReportParameter("porto", info_testata.descrizione_porto & " ")
                .LocalReport.SetParameters(param)
                param = Nothing

                ' The totals are passed without the trailing space used for the text fields.
                param = New ReportParameter("totcolli", info_testata.totale_colli)
                .LocalReport.SetParameters(param)
                param = Nothing

                param = New ReportParameter("totpeso", info_testata.totale_peso)
                .LocalReport.SetParameters(param)
                param = Nothing

                param = New ReportParameter("aspetto", info_testata.descrizione_aspetto & " ")
                .LocalReport.SetParameters(param)
                param = Nothing

                param = New ReportParameter("dataora", info_testata.data_ora & " ")
                .LocalReport.SetParameters(param)
                param = Nothing

                ' The document total is shown as "Totale Iva inclusa " followed by its value, e.g.
                ' "Totale Iva inclusa 120".
                param = New ReportParameter("totprev", "Totale Iva inclusa " & info_testata.totale_documento)
                .LocalReport.SetParameters(param)
                param = Nothing

                param = New ReportParameter("annotazione", info_testata.annotazione_documento & " ")
                .LocalReport.SetParameters(param)
                param = Nothing

                ' A non-numeric decimals setting falls back to 0 decimals for quantities.
                If IsNumeric(az.decimali_qta) = False Then
                    az.decimali_qta = 0
                End If
                ' The report uses the two decimals parameters for quantities and prices; only the
                ' quantity one has a fallback.
                param = New ReportParameter("decimali_qta", az.decimali_qta)
                .LocalReport.SetParameters(param)
                param = Nothing

                param = New ReportParameter("decimali_prezzo", az.decimali)
                .LocalReport.SetParameters(param)
                param = Nothing

                ' When carta_intestasta is True, the company header, address and logo parameters
                ' are not set at all.
                If az.carta_intestasta = False Then
                    ' The company name goes into intestazione1; intestazione2 is always a single
                    ' space.
                    param = New ReportParameter("intestazione1", az.denominazione & " ")
                    .LocalReport.SetParameters(param)
                    param = Nothing

                    param = New ReportParameter("intestazione2", " ")
                    .LocalReport.SetParameters(param)
                    param = Nothing

                    ' The address block has seven lines: street, postcode with city and province,
                    ' phones, email with website, VAT and tax codes, then bndo and
                    ' sottointestazione.
                    param = New ReportParameter("indirizzo", az.indirizzo & vbNewLine & az.cap & " " & az.citta & " " & az.prov & vbNewLine & az.telefono & " " & az.fax & vbNewLine & az.email & " " & az.sito_web & vbNewLine & az.partita_iva & " " & az.codice_fiscale & vbNewLine & az.bndo & vbNewLine & az.sottointestazione)
                    .LocalReport.SetParameters(param)
                    param = Nothing
                End If

                param = New ReportParameter("tipodoc", info_testata.descrizione_tipodoc & " ")
                .LocalReport.SetParameters(param)
                param = Nothing

                ' Number 15 with lettera "A" gives "15/A", then " del " and the document date are
                ' appended.
                Dim dtnum As String
                ' E.g. number 15, no letter and a date d give "N.° 15 del d " as the dtnum
                ' parameter.
                dtnum = info_testata.numero_documento
                If info_testata.lettera <> "" Then
                    dtnum = dtnum & "/" & info_testata.lettera
                End If
                dtnum = dtnum & " del " & info_testata.data_documento
                param = New ReportParameter("dtnum", "N.° " & dtnum & " ")
                .LocalReport.SetParameters(param)
                param = Nothing

                ' The customer block starts with "Spettabile" and ends with the tax code and VAT
                ' number on one line.
                param = New ReportParameter("denominazione", "Spettabile " & vbNewLine & info_testata.denominazione & vbNewLine & info_testata.indirizzo & vbNewLine & info_testata.cap & " " & info_testata.citta & " " & info_testata.prov & vbNewLine & "C.F/P.Iva: " & info_testata.codice_fiscale & " " & info_testata.partita_iva)
                .LocalReport.SetParameters(param)
                param = Nothing

                ' The recipient block comes from the header's _dest fields, independent of the
                ' customer block above.
                param = New ReportParameter("destinazione", "Destinatario" & vbNewLine & info_testata.denominazione_dest & vbNewLine & info_testata.indirizzo_dest & vbNewLine & info_testata.cap_dest & " " & info_testata.citta_dest & " " & info_testata.prov_dest)
                .LocalReport.SetParameters(param)
                param = Nothing

                ' The carrier data is followed by a "TARGA:" line holding the tractor and trailer
                ' plates separated by a space.
                param = New ReportParameter("dati_trasportatore", info_testata.dati_trasportatore & vbNewLine & "TARGA: " & info_testata.targa_motrice & " " & info_testata.targa_rimorchio)
                .LocalReport.SetParameters(param)
                param = Nothing

                ' The logo is handled only for plain paper; with carta_intestasta set, rptimg is
                ' left untouched.
                If az.carta_intestasta = False Then
                    If az.nome_immagine <> "" Then
                        Dim parameters(0) As ReportParameter
                        ' The logo path is built from the company's image name, in the fixed logo
                        ' folder.
                        parameters(0) = New ReportParameter("rptimg", "file:\C:\dratezo_basedati\logo\" & az.nome_immagine, True)
                        ' The third argument makes rptimg a visible parameter;
                        ' EnableExternalImages above lets the report load the file: path.
                        .LocalReport.SetParameters(New ReportParameter() {parameters(0)})
                    Else

                        Dim parameters(0) As ReportParameter
                        parameters(0) = New ReportParameter("rptimg", " ", False)

                    End If
                End If
                ' Parameters and data must all be set before this refresh so the report is
                ' processed with them.
                .RefreshReport()
                ' The display name is used as the viewer's document name, e.g. for exporting from
                ' the preview.
                .LocalReport.DisplayName = "Documento"
                .SetDisplayMode(DisplayMode.PrintLayout)
                .ZoomMode = ZoomMode.Percent
                .Dock = DockStyle.Fill
                .Visible = True
            End With
            ' The pdf flag picks between writing a file with no window and opening a modal
            ' preview.
            If pdf = True Then
                Dim dest_path As String = ""
                If path_destination_file = "" Then
                    ' Without a destination folder the PDF always goes to the same fixed file, so
                    ' each export replaces the previous one.
                    dest_path = "C:\dratezo_basedati\documento.pdf"
                Else
                    ' E.g. a folder, tipodoc "Ordine" and number 15 give "Ordine_15.pdf" in that
                    ' folder.
                    dest_path = path_destination_file & "/" & info_testata.descrizione_tipodoc & "_" & info_testata.numero_documento & ".pdf"
                End If

                ' Any existing file with the same name is replaced.
                If File.Exists(dest_path) Then
                    File.Delete(dest_path)
                End If

                Dim bytes() As Byte
                ' Renders the whole report to PDF in memory before anything is written.
                bytes = rptviewer.LocalReport.Render("PDF")

                ' FileMode.Create also truncates an existing file, so the delete above and this
                ' mode both lead to a fresh file with exactly the rendered bytes.
                Dim flusso As New FileStream(dest_path, FileMode.Create)
                flusso.Write(bytes, 0, bytes.Length)
                flusso.Close()
                flusso.Dispose()

                ' In the PDF branch the viewer is never shown, so it is disposed right after
                ' rendering.
                rptviewer.Dispose()
            Else
                ' The preview form hosts the viewer; it is disposed after the dialog closes.
                Dim viewa As New view_anteprima
                ' The viewer fills the preview form. ShowDialog blocks, so the path is reset only
                ' after the preview is closed.
                viewa.Controls.Add(rptviewer)
                rptviewer.RefreshReport()

                viewa.WindowState = FormWindowState.Maximized
                viewa.ShowDialog()
                viewa.Dispose()
            End If

            ' The destination folder is reset after each print, so a value set by a caller applies
            ' to one print only.
            path_destination_file = ""

        Catch ex As Exception
            ' The reset repeats on failure so a failed export doesn't carry its destination into
            ' the next print.
            path_destination_file = ""
            ' Errors are reported only in a message box and are not passed back to the caller.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

End Module
