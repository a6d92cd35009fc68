Imports System.IO
Imports Microsoft.Reporting.WinForms
Partial Module Module1

    ''' <summary>
    ''' Prints the invoice that travels with the goods (fattura accompagnatoria) from the
    ''' module-level info_testata, which avvia_stampa_documento has loaded for id and anno. The
    ''' layout is the one named by the document's reportfile, as for the transport documents; the
    ''' lines are listed as in the DDT, and the report gets both the transport data of the DDT and
    ''' the VAT summary and totals of the invoice. With pdf the report is written to a file,
    ''' otherwise it is shown in a modal, maximised preview.
    ''' </summary>
    Public Sub stampa_fattura_accompagnatoria(ByVal id As Integer, ByVal anno As Integer, ByVal pdf As Boolean)
        Try
            ' tb is the report's only data source, registered below as dtsetdocumenti, so its
            ' column names and types are the fields the rdlc layout reads for each line.
            Dim tb As New DataTable
            tb.Columns.Add(New DataColumn("codice", GetType(String)))
            tb.Columns.Add(New DataColumn("lotto", GetType(String)))
            tb.Columns.Add(New DataColumn("articolo", GetType(String)))
            tb.Columns.Add(New DataColumn("imballo", GetType(String)))
            tb.Columns.Add(New DataColumn("um", GetType(String)))
            ' colli, the weights, price and amount are Double while the rest are text; lotto stays
            ' in the table but is filled with an empty string, because the lot is printed inside
            ' the description instead.
            tb.Columns.Add(New DataColumn("colli", GetType(Double)))
            tb.Columns.Add(New DataColumn("p_lordo", GetType(Double)))
            tb.Columns.Add(New DataColumn("p_netto", GetType(Double)))
            tb.Columns.Add(New DataColumn("prezzo", GetType(Double)))
            tb.Columns.Add(New DataColumn("sc", GetType(String)))
            tb.Columns.Add(New DataColumn("importo", GetType(Double)))
            tb.Columns.Add(New DataColumn("cod_iva", GetType(String)))

            ' Lines are selected by the pair fk_testata and anno, the same key used below for the
            ' VAT summary.
            Dim manager_righe As New ixtelio.manager_tabella_righe_documenti(stringa_di_connesione)
            Dim cerca_righe As New ixtelio.tabella_righe_documenti
            cerca_righe.fk_testata = id
            cerca_righe.anno = anno
            Dim elenco_righe As List(Of ixtelio.tabella_righe_documenti) = manager_righe.elenco_record(cerca_righe)
            manager_righe = Nothing
            ' A Nothing list leaves tb with no rows, and the code still goes on to print the
            ' header, transport data and totals.
            If Not IsNothing(elenco_righe) Then
                For i As Integer = 0 To elenco_righe.Count - 1
                    With elenco_righe(i)
                        Dim riga As DataRow = tb.NewRow
                        ' The description grows one line at a time with vbCrLf: article "Vino"
                        ' with lot "L12" and container "Bottiglia" gives "Vino", "Lotto: L12",
                        ' "RECIPIENTE Bottiglia".
                        Dim descrizione As String = .descrizione_articolo
                        ' Lot and packaging lines depend on the header switches no_stampa_lotti
                        ' and no_stampa_imballi, while the container and vintage lines are added
                        ' whenever they have a value.
                        If info_testata.no_stampa_lotti = False And .codice_lotto <> "" Then descrizione = descrizione & vbCrLf & "Lotto: " & .codice_lotto
                        If .descrizione_recipiente <> "" Then descrizione = descrizione & vbCrLf & "RECIPIENTE " & .descrizione_recipiente
                        If info_testata.no_stampa_imballi = False And .descrizione_imballo <> "" Then descrizione = descrizione & vbCrLf & "IMBALLO " & .descrizione_imballo
                        If .annata <> "" Then descrizione = descrizione & vbCrLf & "Annata " & .annata
                        ' The pallet line is built only for a numeric count above zero: pedane 2,
                        ' colli1 30 and pallet type "EPAL" give "N.° Pedane 2X30 Tipo EPAL".
                        If IsNumeric(.pedane) AndAlso .pedane > 0 Then
                            descrizione = descrizione & vbCrLf & "N.° Pedane " & .pedane
                            If .colli1 > 0 Then descrizione = descrizione & "X" & .colli1
                            If .descrizione_pedana <> "" Then descrizione = descrizione & " Tipo " & .descrizione_pedana
                        End If
                        ' The line note goes in parentheses at the end of the last line built so
                        ' far, not on a line of its own.
                        If .note_rigo <> "" Then descrizione = descrizione & " (" & .note_rigo & ")"
                        riga("codice") = .codice_articolo
                        riga("lotto") = ""
                        riga("articolo") = descrizione
                        riga("um") = .um
                        riga("colli") = .colli
                        riga("p_lordo") = .peso_lordo
                        riga("p_netto") = .peso_netto
                        ' The report is given the net price and net amount of each line.
                        riga("prezzo") = .prezzo_netto
                        riga("sc") = .sconto
                        riga("importo") = .importo_netto
                        riga("cod_iva") = .codice_iva
                        tb.Rows.Add(riga)
                    End With
                Next
            End If

            ' Company data always comes from record id_azienda 1 and supplies the decimal settings
            ' and, when plain paper is used, the heading.
            Dim info_azienda As New ixtelio.tabella_azienda
            Dim manager_azienda As New ixtelio.manager_tabella_azienda(stringa_di_connesione)
            info_azienda.id_azienda = 1
            info_azienda = manager_azienda.dettagli_record(info_azienda)
            manager_azienda = Nothing

            Dim mio_report As New ReportViewer
            ' parametro sets one text parameter per call, so numeric arguments passed to it below
            ' are converted to String by implicit conversion.
            Dim parametro = Sub(nome As String, valore As String) mio_report.LocalReport.SetParameters(New ReportParameter(nome, valore))
            With mio_report
                ' The header's copy count applies when printing from the preview.
                .PrinterSettings.Copies = info_testata.copie
                .ProcessingMode = ProcessingMode.Local
                .LocalReport.DataSources.Clear()
                ' The layout is picked per document from the report folder under the start path:
                ' reportfile "fattura" loads report\fattura.rdlc.
                .LocalReport.ReportPath = Application.StartupPath & "\report\" & info_testata.reportfile & ".rdlc"
                .LocalReport.EnableExternalImages = True
                ' DataSources was cleared before, so tb is the only source bound to the layout.
                .LocalReport.DataSources.Add(New ReportDataSource("dtsetdocumenti", tb))
            End With

            ' VAT summary, one numbered set of parameters per rate, and the invoice totals.
            Dim manager_iva As New ixtelio.manager_tabella_riepilogo_iva_documenti(stringa_di_connesione)
            Dim cerca_iva As New ixtelio.tabella_riepilogo_iva_documenti
            cerca_iva.fk_testata = id
            cerca_iva.anno = anno
            Dim lista_iva As List(Of ixtelio.tabella_riepilogo_iva_documenti) = manager_iva.elenco_record(cerca_iva)
            manager_iva = Nothing
            If Not IsNothing(lista_iva) Then
                ' Each VAT rate gets its own numbered set of parameters starting at 1, so the
                ' second rate fills codiva2, impb2 and impst2.
                For i As Integer = 0 To lista_iva.Count - 1
                    parametro("codiva" & (i + 1), lista_iva(i).codice_iva & ": " & lista_iva(i).descrizione_iva & "")
                    parametro("impb" & (i + 1), lista_iva(i).totale_imponibile)
                    parametro("impst" & (i + 1), lista_iva(i).totale_imposta)
                Next
            End If
            parametro("decimali", info_azienda.decimali)
            parametro("decimali_qta", info_azienda.decimali_qta)
            parametro("totimponibile", info_testata.totale_imponibile)
            ' Only the discount is formatted here, with two decimals; the other totals are passed
            ' through the implicit conversion.
            parametro("scfatt", info_testata.totale_sconto.ToString("N2"))
            parametro("totale", info_testata.totale)
            parametro("totimposta", info_testata.totale_iva)
            parametro("totapagare", info_testata.totale_documento)
            parametro("pagamento", "Pagamento: " & info_testata.descrizione_tipo_pagamento & " ")
            Dim banca_p As New ixtelio.tabella_banche
            Dim manager_banca As New ixtelio.manager_tabella_banca(stringa_di_connesione)
            banca_p.id_banca = info_testata.fk_banca
            banca_p = manager_banca.dettagli_record(banca_p)
            manager_banca = Nothing
            ' Without a bank record the banca parameter still receives its label, so it is set on
            ' both paths.
            If Not IsNothing(banca_p) Then
                Dim mt_banca As String = banca_p.iban
                ' The BIC is added after the IBAN only when it is not empty.
                If banca_p.bic <> "" Then mt_banca = mt_banca & " BIC: " & banca_p.bic
                parametro("banca", "Banca: " & banca_p.descrizione_banca & vbCrLf & "IBAN: " & mt_banca)
            Else
                parametro("banca", "Banca: ")
            End If

            ' Transport data, as on the DDT.
            parametro("trasporto", info_testata.descrizione_trasporto & " ")
            parametro("causale", info_testata.denominazione_causale & " ")
            parametro("porto", info_testata.descrizione_porto & " ")
            parametro("totcolli", info_testata.totale_colli)
            parametro("totpeso", info_testata.totale_peso)
            parametro("aspetto", info_testata.descrizione_aspetto & " ")
            parametro("dataora", info_testata.data_ora & " ")
            parametro("agente", "AGENTE " & info_testata.denominazione_agente)
            parametro("annotazione", info_testata.annotazione_documento & " ")
            ' The destination is sent as one block: label, name, address, then postcode, city and
            ' province on a single line.
            parametro("destinazione", "Luogo di destinazione" & vbCrLf & info_testata.denominazione_dest & vbCrLf & info_testata.indirizzo_dest & vbCrLf & info_testata.cap_dest & " " & info_testata.citta_dest & " " & info_testata.prov_dest)
            parametro("dati_trasportatore", "Vettore:" & vbCrLf & info_testata.dati_trasportatore)
            ' Trailer plate comes before the tractor plate in the printed text.
            parametro("targa", "TARGA MEZZO: " & info_testata.targa_rimorchio & " " & info_testata.targa_motrice)

            ' Company heading, document and customer.
            If info_azienda.carta_intestasta = False Then
                Dim intestazione_2 As String = info_azienda.indirizzo & vbCrLf & info_azienda.cap & " " & info_azienda.citta & " " & info_azienda.prov & vbCrLf & "P.Iva: " & info_azienda.partita_iva & " Cod.Fisc.: " & info_azienda.codice_fiscale
                parametro("intestazione1", info_azienda.denominazione & " ")
                parametro("intestazione2", " ")
                parametro("indirizzo", intestazione_2)
                If info_azienda.nome_immagine <> "" Then
                    ' The logo is passed as a file path, which is why EnableExternalImages was
                    ' turned on above.
                    mio_report.LocalReport.SetParameters(New ReportParameter("rptimg", "file:\C:\dratezo_basedati\logo\" & info_azienda.nome_immagine, True))
                End If
            End If
            parametro("tipodoc", info_testata.descrizione_tipodoc & " ")
            Dim dt_num As String = CStr(info_testata.numero_documento)
            ' Number 15 with letter "A" becomes "15/A", and then " del " and the document date are
            ' appended.
            If info_testata.lettera <> "" Then dt_num = dt_num & "/" & info_testata.lettera
            dt_num = dt_num & " del " & CStr(info_testata.data_documento)
            parametro("dtnum", "N.° " & dt_num & " ")
            parametro("denominazione", "Spettabile" & vbCrLf & info_testata.denominazione & vbCrLf & info_testata.indirizzo & vbCrLf & info_testata.cap & " " & info_testata.citta & " " & info_testata.prov & vbCrLf & "C.F/P.Iva: " & info_testata.codice_fiscale & " " & info_testata.partita_iva)

            With mio_report
                ' These display settings are applied before the branch, so the viewer is
                ' configured the same way whether it is rendered to PDF or shown.
                .RefreshReport()
                .LocalReport.DisplayName = "Documento"
                .SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
                .ZoomMode = Microsoft.Reporting.WinForms.ZoomMode.PageWidth
                .Dock = DockStyle.Fill
                .Visible = True
            End With

            If pdf = True Then
                Dim file_destinazione As String
                ' Without a folder set by the caller, the same fixed file is overwritten every
                ' time; with one, the name is tipo documento, underscore, number, ".pdf".
                If path_destination_file = "" Then
                    file_destinazione = "C:\dratezo_basedati\documento.pdf"
                Else
                    file_destinazione = path_destination_file & "/" & info_testata.descrizione_tipodoc & "_" & info_testata.numero_documento & ".pdf"
                End If
                ' Any previous file is deleted before writing; FileMode.Create would truncate it
                ' in any case.
                If File.Exists(file_destinazione) Then File.Delete(file_destinazione)
                ' The whole PDF is rendered into memory first and then written in one call.
                Dim bytes As Byte() = mio_report.LocalReport.Render("PDF")
                Dim file_pdf As New FileStream(file_destinazione, FileMode.Create)
                file_pdf.Write(bytes, 0, bytes.Length)
                file_pdf.Close()
                file_pdf.Dispose()
                ' The viewer is disposed only on the PDF path; in the preview it is added to the
                ' form's controls.
                mio_report.Dispose()
            Else
                Dim anteprima As New view_anteprima
                anteprima.Controls.Add(mio_report)
                ' The report is refreshed again once the viewer sits inside the preview form.
                mio_report.RefreshReport()
                anteprima.WindowState = FormWindowState.Maximized
                ' ShowDialog blocks until the preview is closed, so the reset below runs only
                ' afterwards.
                anteprima.ShowDialog()
            End If
            ' path_destination_file holds for one print only: it is cleared on success here and on
            ' failure in the Catch, so the next PDF falls back to the fixed file unless the caller
            ' sets it again.
            path_destination_file = ""
        Catch ex As Exception
            path_destination_file = ""
            ' Any error in reading data, rendering or writing the file ends here as a message box,
            ' and the caller receives no exception.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

End Module
