' Prints business documents through local RDLC reports. avvia_stampa_documento loads a document
' header by id and year into the module-level info_testata, then chooses a print routine from the
' header's reportfile value. stampa_conferma_partenza works on its own: it reloads the header into
' a local variable, builds a DataTable from the document lines and adds up per-line totals. It
' also loads the company record and fills a ReportViewer with conferma_partenza.rdlc and many
' string parameters. Depending on the pdf flag, the report is then written to a fixed PDF file or
' shown maximized in a modal preview form.
Imports Microsoft.Reporting.WinForms
Imports System.IO
Partial Module Module1

    ''' <summary>
    ''' Several reportfile values share a routine: "ddt" and "ddtprivodex" both go to stampa_ddt,
    ''' "fattura" and "arrivo_merci" to stampa_fattura, "Ricevuta" and "autofattura" to
    ''' stampa_autofattura, and both accompanying-invoice variants to
    ''' stampa_fattura_accompagnatoria. The compared values are all distinct, so at most one routine
    ''' runs. A value that matches none prints nothing and raises no error. No branch here calls
    ''' stampa_conferma_partenza.
    ''' </summary>
    Public Sub avvia_stampa_documento(ByVal id As Integer, ByVal anno As Integer, ByVal pdf As Boolean)
        ' The header is looked up by the key pair id_testata plus anno, and the filter object is
        ' then replaced by the record that dettagli_record returns.
        info_testata = New ixtelio.tabella_testata_documenti()
        info_testata.id_testata = id
        info_testata.anno = anno
        Dim gestore As New ixtelio.manager_tabella_testata_documenti(stringa_di_connesione)
        info_testata = gestore.dettagli_record(info_testata)
        gestore = Nothing

        ' When no record is found, nothing is printed and the module-level info_testata is left as
        ' Nothing.
        If Not IsNothing(info_testata) Then
            'avvio selezione report da caricare
            If info_testata.reportfile = "fattura_accompagnatoria" Then
                stampa_fattura_accompagnatoria(id, anno, pdf)
            End If
            If info_testata.reportfile = "ddt" Then
                stampa_ddt(id, anno, pdf)
            End If
            If info_testata.reportfile = "ddtprivodex" Then
                stampa_ddt(id, anno, pdf)
            End If
            If info_testata.reportfile = "fattura" Then 'impiego la stampa fattura per stampare anche il documento con reportfile arrivo merci.
                stampa_fattura(id, anno, pdf)
            End If
            If info_testata.reportfile = "arrivo_merci" Then
                stampa_fattura(id, anno, pdf)
            End If
            If info_testata.reportfile = "Ricevuta" Then
                stampa_autofattura(id, anno, pdf)
            End If
            If info_testata.reportfile = "prev_ord" Then
                stampa_prevord(id, anno, pdf)
            End If
            If info_testata.reportfile = "autofattura" Then 'report per la ricevuta.
                stampa_autofattura(id, anno, pdf)
            End If
            If info_testata.reportfile = "fattura_accompagnatoria_pers_1" Then
                stampa_fattura_accompagnatoria(id, anno, pdf)
            End If
            ' The module-level header is cleared only after the chosen print routine returns, so
            ' it holds the loaded header for the whole of that call.
            info_testata = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Everything runs inside one Try block. Any exception, whether from data access, report
    ''' parameters or file writing, ends the routine at the Catch, which only shows the message.
    ''' </summary>
    Public Sub stampa_conferma_partenza(ByVal id As Integer, ByVal anno As Integer, ByVal pdf As Boolean)
        Try
            ' This local declaration shadows the module-level info_testata, so this routine never
            ' changes the shared header. The result is not checked for Nothing. If the header is
            ' missing, the first member access raises an exception, and the Catch below reports
            ' it.
            Dim info_testata As New ixtelio.tabella_testata_documenti()
            Dim gestore As New ixtelio.manager_tabella_testata_documenti(stringa_di_connesione)
            info_testata.id_testata = id
            info_testata.anno = anno
            info_testata = gestore.dettagli_record(info_testata)


            ' The column names must match the fields of the "dtdetord" dataset in
            ' conferma_partenza.rdlc, because the report binds by name. Renaming a column breaks
            ' that binding. The numeric columns are colli, p_lordo, p_netto and prezzo. sc and
            ' importo are stored as strings.
            Dim dt As New DataTable
            Dim col1 As DataColumn
            col1 = New DataColumn("codice", GetType(System.String))
            dt.Columns.Add(col1)

            Dim col2 As DataColumn
            col2 = New DataColumn("lotto", GetType(System.String))
            dt.Columns.Add(col2)
            Dim col3 As DataColumn
            col3 = New DataColumn("articolo", GetType(System.String))
            dt.Columns.Add(col3)
            Dim col4 As DataColumn
            col4 = New DataColumn("imballo", GetType(System.String))
            dt.Columns.Add(col4)
            Dim col5 As DataColumn
            col5 = New DataColumn("um", GetType(System.String))
            dt.Columns.Add(col5)
            Dim col6 As DataColumn
            col6 = New DataColumn("colli", GetType(System.Double))
            dt.Columns.Add(col6)
            Dim col7 As DataColumn
            col7 = New DataColumn("p_lordo", GetType(System.Double))
            dt.Columns.Add(col7)
            Dim col8 As DataColumn
            col8 = New DataColumn("p_netto", GetType(System.Double))
            dt.Columns.Add(col8)
            Dim col9 As DataColumn
            col9 = New DataColumn("prezzo", GetType(System.Double))
            dt.Columns.Add(col9)
            Dim col10 As DataColumn
            col10 = New DataColumn("sc", GetType(System.String))
            dt.Columns.Add(col10)
            Dim col11 As DataColumn
            col11 = New DataColumn("importo", GetType(System.String))
            dt.Columns.Add(col11)
            Dim col12 As DataColumn
            col12 = New DataColumn("cod_iva", GetType(System.String))
            dt.Columns.Add(col12)

            Dim manager_delle_righe As New ixtelio.manager_tabella_righe_documenti(stringa_di_connesione)
            Dim lista_delle_righe As New List(Of ixtelio.tabella_righe_documenti)
            Dim filtro_righe As New ixtelio.tabella_righe_documenti()

            filtro_righe.fk_testata = id
            filtro_righe.anno = anno
            ' The lines are selected by fk_testata equal to the header id and by the same anno.
            lista_delle_righe = manager_delle_righe.elenco_record(filtro_righe)
            Dim i As Integer
            Dim riga As DataRow
            Dim descr As String
            ' Nothing assigned to a Double is 0, so all three running totals start at zero.
            Dim totcl As Double = Nothing
            Dim totlrd As Double = Nothing
            Dim totnt As Double = Nothing


            ' Each line's extra details are folded into the single "articolo" text, one per line,
            ' while "lotto" stays empty. For example, description "Olio", lot "A7", 2 pallets,
            ' colli1 40 and pallet type "legno" give "Olio", then "Lotto: A7", then "N.° Pedane
            ' 2X40 Tipo legno".
            For i = 0 To lista_delle_righe.Count - 1
                riga = dt.NewRow()
                riga("codice") = lista_delle_righe(i).codice_articolo
                riga("lotto") = ""
                descr = lista_delle_righe(i).descrizione_articolo
                If Not lista_delle_righe(i).codice_lotto = "" Then
                    descr = descr & vbNewLine & "Lotto: " & lista_delle_righe(i).codice_lotto
                End If
                If Not lista_delle_righe(i).descrizione_recipiente = "" Then
                    descr = descr & vbNewLine & "RECIPIENTE " & lista_delle_righe(i).descrizione_recipiente
                End If
                If Not lista_delle_righe(i).descrizione_imballo = "" Then
                    descr = descr & vbNewLine & "IMBALLO " & lista_delle_righe(i).descrizione_imballo
                End If
                If Not lista_delle_righe(i).annata = "" Then
                    descr = descr & vbNewLine & "Annata " & lista_delle_righe(i).annata
                End If
                ' The pallet text appears only when pedane is numeric and positive. The "X" count
                ' is added only when colli1 is positive. The pallet type is added even if its
                ' description is empty.
                If IsNumeric(lista_delle_righe(i).pedane) Then
                    If lista_delle_righe(i).pedane > 0 Then
                        descr = descr + vbNewLine & "N.° Pedane " & lista_delle_righe(i).pedane
                        If lista_delle_righe(i).colli1 > 0 Then
                            descr = descr + "X" & lista_delle_righe(i).colli1
                        End If
                        descr = descr & " Tipo " & lista_delle_righe(i).descrizione_pedana
                    End If
                End If
                riga("articolo") = descr
                riga("um") = lista_delle_righe(i).um
                riga("colli") = lista_delle_righe(i).colli
                ' Package counts are added to totcl only when numeric. The gross and net weights
                ' below are added to their totals for every line.
                If IsNumeric(lista_delle_righe(i).colli) Then
                    totcl = totcl + lista_delle_righe(i).colli
                End If
                riga("p_lordo") = lista_delle_righe(i).peso_lordo
                totlrd = totlrd + lista_delle_righe(i).peso_lordo
                riga("p_netto") = lista_delle_righe(i).peso_netto
                totnt = totnt + lista_delle_righe(i).peso_netto
                riga("prezzo") = lista_delle_righe(i).prezzo_netto
                riga("sc") = lista_delle_righe(i).sconto
                riga("importo") = lista_delle_righe(i).importo_netto
                riga("cod_iva") = lista_delle_righe(i).codice_iva

                dt.Rows.Add(riga)
            Next
            ' The company record is always the one with id_azienda 1. It supplies the letterhead
            ' text, the logo name and the decimal settings.
            Dim manager_azienda As New ixtelio.manager_tabella_azienda(stringa_di_connesione)
            Dim azienda As New ixtelio.tabella_azienda()
            azienda.id_azienda = 1
            azienda = manager_azienda.dettagli_record(azienda)
            Dim rptviewer As New ReportViewer()
            With rptviewer
                ' The number of copies comes from the document header, not from the company
                ' settings.
                .PrinterSettings.Copies = info_testata.copie
                .ProcessingMode = ProcessingMode.Local
                .LocalReport.DataSources.Clear()
                ' The report file is found in a "report" folder under the application's startup
                ' directory.
                .LocalReport.ReportPath = Application.StartupPath & "\report\conferma_partenza.rdlc"
                .LocalReport.EnableExternalImages = True
                ' "dtdetord" must match the dataset name declared inside the RDLC.
                .LocalReport.DataSources.Add(New ReportDataSource("dtdetord", dt))
                ' ReportParameter takes string values, so the Double totals built in the loop are
                ' converted to text here.
                Dim rptparam1 As New ReportParameter("totcl", totcl)
                .LocalReport.SetParameters(rptparam1)
                rptparam1 = Nothing
                rptparam1 = New ReportParameter("totlrd", totlrd)
                .LocalReport.SetParameters(rptparam1)
                rptparam1 = Nothing
                rptparam1 = New ReportParameter("totnt", totnt)
                .LocalReport.SetParameters(rptparam1)
                rptparam1 = Nothing

                ' The trailing space keeps each text parameter a non-empty string even when the
                ' header field is empty.
                rptparam1 = New ReportParameter("trasporto", info_testata.descrizione_trasporto & " ")
                .LocalReport.SetParameters(rptparam1)
                rptparam1 = Nothing

                rptparam1 = New ReportParameter("causale", info_testata.denominazione_causale & " ")
                .LocalReport.SetParameters(rptparam1)
                rptparam1 = Nothing

                rptparam1 = New ReportParameter("porto", info_testata.descrizione_porto & " ")
                .LocalReport.SetParameters(rptparam1)
                rptparam1 = Nothing

                ' totcolli and totpeso come from the stored header totals and are independent of
                ' totcl and totlrd computed from the lines.
                rptparam1 = New ReportParameter("totcolli", info_testata.totale_colli)
                .LocalReport.SetParameters(rptparam1)
                rptparam1 = Nothing


                rptparam1 = New ReportParameter("totpeso", info_testata.totale_peso)
                .LocalReport.SetParameters(rptparam1)
                rptparam1 = Nothing


                rptparam1 = New ReportParameter("aspetto", info_testata.descrizione_aspetto & " ")
                .LocalReport.SetParameters(rptparam1)
                rptparam1 = Nothing


                rptparam1 = New ReportParameter("dataora", info_testata.data_ora & " ")
                .LocalReport.SetParameters(rptparam1)
                rptparam1 = Nothing

                ' The report shows the document annotation and the customer-record annotation on
                ' two lines.
                rptparam1 = New ReportParameter("annotazione", info_testata.annotazione_documento & vbNewLine & info_testata.annotazione_anagrafica & " ")
                .LocalReport.SetParameters(rptparam1)
                rptparam1 = Nothing
                rptparam1 = New ReportParameter("anntpart", info_testata.annotazione_per_contratto)
                .LocalReport.SetParameters(rptparam1)
                rptparam1 = Nothing
                ' The quantity decimals fall back to 0 when not numeric. The price decimals
                ' (decimali) are passed as they are.
                If Not IsNumeric(azienda.decimali_qta) Then
                    azienda.decimali_qta = 0
                End If

                rptparam1 = New ReportParameter("decimali_qta", azienda.decimali_qta)
                .LocalReport.SetParameters(rptparam1)
                rptparam1 = Nothing
                rptparam1 = New ReportParameter("decimali_prezzo", azienda.decimali)
                .LocalReport.SetParameters(rptparam1)
                rptparam1 = Nothing
                ' The company header parameters are set only when carta_intestasta is False. With
                ' letterhead paper the report keeps its own defaults for intestazione1,
                ' intestazione2 and indirizzo.
                If Not azienda.carta_intestasta Then
                    rptparam1 = New ReportParameter("intestazione1", azienda.denominazione & " ")
                    .LocalReport.SetParameters(rptparam1)
                    rptparam1 = Nothing

                    rptparam1 = New ReportParameter("intestazione2", " ")
                    .LocalReport.SetParameters(rptparam1)
                    rptparam1 = Nothing
                    rptparam1 = New ReportParameter("indirizzo", azienda.indirizzo & vbNewLine & azienda.cap & " " & azienda.citta & " " &
                                                    azienda.prov & vbNewLine & azienda.telefono & " " & azienda.fax & vbNewLine & azienda.email & " " &
                                                    azienda.sito_web & vbNewLine & azienda.partita_iva & " " & azienda.codice_fiscale & vbNewLine &
                                                    azienda.bndo & vbNewLine & azienda.sottointestazione)
                    .LocalReport.SetParameters(rptparam1)
                    rptparam1 = Nothing
                End If

                rptparam1 = New ReportParameter("tipodoc", info_testata.descrizione_tipodoc & " ")
                .LocalReport.SetParameters(rptparam1)
                rptparam1 = Nothing
                ' The letter suffix is added only when present. For example, number "125" with
                ' letter "B" becomes "125/B", and dtnum reads "Rif. Ddt. N. 125/B del " followed
                ' by the document date.
                Dim num_doc As String = info_testata.numero_documento
                If Not info_testata.lettera = "" Then
                    num_doc = num_doc & "/" & info_testata.lettera
                End If
                rptparam1 = New ReportParameter("dtnum", "Rif. Ddt. N. " & num_doc & " del " &
                                                info_testata.data_documento & " ")
                .LocalReport.SetParameters(rptparam1)
                rptparam1 = Nothing
                rptparam1 = New ReportParameter("posz", "POSIZIONE N.° " & info_testata.posizione & " ")
                .LocalReport.SetParameters(rptparam1)
                rptparam1 = Nothing
                rptparam1 = New ReportParameter("destin", "DESTINAZIONE: " & info_testata.nazione_destinazione & " ")
                .LocalReport.SetParameters(rptparam1)
                rptparam1 = Nothing
                ' A non-empty transshipment code gets the document number appended, so "T-9"
                ' becomes "T-9/125/B". This changes only the local header copy and is not saved.
                If Not info_testata.trasbordo = "" Then
                    info_testata.trasbordo = info_testata.trasbordo & "/" & num_doc
                End If
                rptparam1 = New ReportParameter("notifica", info_testata.trasbordo & " ")
                .LocalReport.SetParameters(rptparam1)
                rptparam1 = Nothing
                rptparam1 = New ReportParameter("targa", info_testata.targa_rimorchio & " ")
                .LocalReport.SetParameters(rptparam1)
                rptparam1 = Nothing
                rptparam1 = New ReportParameter("agente", info_testata.denominazione_agente & " ")
                .LocalReport.SetParameters(rptparam1)
                rptparam1 = Nothing
                ' The customer block is built as one multi-line string: greeting, name, address,
                ' postcode, city and province, then the tax codes.
                rptparam1 = New ReportParameter("denominazione", "Spettabile " & vbNewLine & info_testata.denominazione & vbNewLine & info_testata.indirizzo &
                                                vbNewLine & info_testata.cap & " " & info_testata.citta & " " & info_testata.prov &
                                                          vbNewLine & "C.F/P.Iva: " & info_testata.codice_fiscale & " " & info_testata.partita_iva)
                .LocalReport.SetParameters(rptparam1)
                rptparam1 = Nothing


                rptparam1 = New ReportParameter("destinazione", "Luogo di destinazione" & vbNewLine & info_testata.denominazione_dest & vbNewLine & info_testata.indirizzo_dest & vbNewLine & info_testata.cap_dest & " " & info_testata.citta_dest & " " & info_testata.prov_dest)
                .LocalReport.SetParameters(rptparam1)
                rptparam1 = Nothing


                rptparam1 = New ReportParameter("dati_trasportatore", info_testata.dati_trasportatore & vbNewLine & "TARGA: " & info_testata.targa_motrice)
                .LocalReport.SetParameters(rptparam1)
                rptparam1 = Nothing


                ' The logo is passed only on plain paper and only when an image name is set. Its
                ' file-path value needs EnableExternalImages, which is set above.
                If Not azienda.carta_intestasta Then
                    If Not azienda.nome_immagine = "" Then
                        Dim rptparam(0) As ReportParameter
                        rptparam(0) = New ReportParameter("rptimg", "file:\C:\dratezo_basedati\logo\" & azienda.nome_immagine, True)
                        .LocalReport.SetParameters(New ReportParameter() {rptparam(0)})
                    Else
                        Dim rptparam(0) As ReportParameter
                        rptparam(0) = New ReportParameter("rptimg", " ", False)
                    End If
                End If

                ' The report is refreshed after all parameters are set, and the display options
                ' follow.
                .RefreshReport()
                .LocalReport.DisplayName = "Documento"

                .SetDisplayMode(DisplayMode.PrintLayout)
                .ZoomMode = ZoomMode.PageWidth

                ' Dock Fill lets the viewer fill the preview form it is added to below.
                .Dock = DockStyle.Fill
                .Visible = True
            End With

            ' In PDF mode nothing is shown. The report is rendered to bytes and written to a fixed
            ' path, and any earlier file at that path is deleted first. Each run replaces the
            ' previous PDF.
            If pdf Then
                Dim nome_file As String = ""
                nome_file = "C:\dratezo_basedati\documento.pdf"
                If System.IO.File.Exists(nome_file) Then
                    System.IO.File.Delete(nome_file)
                End If

                ' Render("PDF") produces the whole document in memory before anything is written
                ' to disk.
                Dim bytes As Byte() = rptviewer.LocalReport.Render("PDF")
                Dim Fs As New FileStream("C:\dratezo_basedati\documento.pdf", FileMode.Create)
                Fs.Write(bytes, 0, bytes.Length)
                Fs.Close()
                Fs.Dispose()
                ' The viewer is disposed here only in PDF mode. In preview mode it belongs to the
                ' form's control collection.
                rptviewer.Dispose()
            Else

                ' In preview mode the viewer is placed in the preview form, refreshed and shown
                ' maximized. ShowDialog blocks until the user closes the form, which is then
                ' disposed.
                Dim vista_report As New view_anteprima()
                vista_report.Controls.Add(rptviewer)
                rptviewer.RefreshReport()
                vista_report.WindowState = FormWindowState.Maximized
                vista_report.ShowDialog()
                vista_report.Dispose()

            End If
        Catch ex As Exception
            ' Errors are only shown as a critical message box and are not passed on to the caller.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore")
        End Try
    End Sub
End Module
