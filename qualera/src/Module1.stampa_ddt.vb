' Prints a delivery document, either as an on-screen preview or as a PDF file. The single routine
' loads the document's line records by header id and year and reshapes them into an in-memory
' table that a local RDLC report binds to. It then loads the company record and turns it, together
' with the module-level info_testata header object, into report parameters. The caller must fill
' info_testata before the call, and may set path_destination_file to choose the PDF folder. That
' path is cleared again on both the success and the failure path.
Imports Microsoft.Reporting.WinForms
Imports iTextSharp.text.pdf.PdfStructTreeController
Imports Newtonsoft.Json
Imports System.IO


Partial Module Module1

    Private WithEvents ctlReportViewer As ReportViewer

#Region "STAMPA DDT"

    ''' <summary>
    ''' Builds and shows or saves the report for the document whose lines match fk_testata = id and
    ''' anno = anno. When pdf is True the output goes to a PDF file and nothing is shown; otherwise
    ''' a modal preview window opens. Header-level values come from info_testata, not from id, so
    ''' the two must refer to the same document.
    ''' </summary>
    Private Sub stampa_ddt(id As Integer, anno As Integer, pdf As Boolean)
        ' Every failure inside, including a missing report file, a bad date in note_ddt or a
        ' locked PDF file, ends in the Catch below as a message box, so callers get no error back.
        Try
            'prendo le righe articolo
            Dim TabellaInMemoria As New DataTable
            '1)Creo la colonna carrello
            Dim T1 As New DataColumn("codice", GetType(String))
            TabellaInMemoria.Columns.Add(T1)
            Dim t2 As New DataColumn("lotto", GetType(String))
            TabellaInMemoria.Columns.Add(t2)
            Dim t3 As New DataColumn("articolo", GetType(String))
            TabellaInMemoria.Columns.Add(t3)
            Dim t4 As New DataColumn("imballo", GetType(String))
            TabellaInMemoria.Columns.Add(t4)
            Dim t5 As New DataColumn("um", GetType(String))
            TabellaInMemoria.Columns.Add(t5)
            Dim t6 As New DataColumn("colli", GetType(Double))
            TabellaInMemoria.Columns.Add(t6)
            Dim t7 As New DataColumn("p_lordo", GetType(Double))
            TabellaInMemoria.Columns.Add(t7)
            Dim t8 As New DataColumn("p_netto", GetType(Double))
            TabellaInMemoria.Columns.Add(t8)
            Dim t9 As New DataColumn("prezzo", GetType(Double))
            TabellaInMemoria.Columns.Add(t9)
            Dim t10 As New DataColumn("sc", GetType(String))
            TabellaInMemoria.Columns.Add(t10)
            Dim t11 As New DataColumn("importo", GetType(String))
            TabellaInMemoria.Columns.Add(t11)
            Dim t12 As New DataColumn("cod_iva", GetType(String))
            TabellaInMemoria.Columns.Add(t12)
            Dim rowInMemoria As DataRow
            ' Line records are fetched by example: a blank line record carries only the header key
            ' and year, and elenco_record returns the matching lines.
            Dim manager_documenti As New ixtelio.manager_tabella_righe_documenti(stringa_di_connesione)
            Dim elenco_righe As New List(Of ixtelio.tabella_righe_documenti)
            Dim item_rif As New ixtelio.tabella_righe_documenti
            item_rif.fk_testata = id
            item_rif.anno = anno
            elenco_righe = manager_documenti.elenco_record(item_rif)
            ' Each source line becomes exactly one report row; with no matching lines the report
            ' renders an empty body.
            For i As Integer = 0 To elenco_righe.Count - 1
                rowInMemoria = TabellaInMemoria.NewRow
                rowInMemoria.Item("codice") = elenco_righe(i).codice_articolo
                ' The lot column is always blank because the lot code is folded into the
                ' description text instead.
                rowInMemoria.Item("lotto") = ""
                'descrizione + eventualmente 
                Dim descrizione_finale As String = elenco_righe(i).descrizione_articolo
                ' The header flags no_stampa_lotti and no_stampa_imballi suppress the lot and
                ' packaging lines for the whole document, while container and vintage lines depend
                ' only on the line's own data.
                If Not info_testata.no_stampa_lotti Then
                    If Not elenco_righe(i).codice_lotto = "" Then
                        descrizione_finale = descrizione_finale & vbCrLf & "Lotto: " & elenco_righe(i).codice_lotto
                    End If
                End If
                If Not elenco_righe(i).descrizione_recipiente = "" Then
                    descrizione_finale = descrizione_finale & vbCrLf & "RECIPIENTE " & elenco_righe(i).descrizione_recipiente
                End If
                If Not info_testata.no_stampa_imballi Then
                    If Not elenco_righe(i).descrizione_imballo = "" Then
                        descrizione_finale = descrizione_finale & vbCrLf & "IMBALLO " & elenco_righe(i).descrizione_imballo
                    End If
                End If
                If Not elenco_righe(i).annata = "" Then
                    descrizione_finale = descrizione_finale & vbCrLf & "Annata " & elenco_righe(i).annata
                End If
                'pedane
                If IsNumeric(elenco_righe(i).pedane) Then
                    If elenco_righe(i).pedane > 0 Then
                        descrizione_finale = descrizione_finale & vbCrLf & "N.° Pedane " & elenco_righe(i).pedane
                        If elenco_righe(i).colli1 > 0 Then
                            descrizione_finale = descrizione_finale & "X" & elenco_righe(i).colli1
                        End If
                        If Not elenco_righe(i).descrizione_pedana = "" Then
                            descrizione_finale = descrizione_finale & " Tipo " & elenco_righe(i).descrizione_pedana
                        End If
                    End If
                End If


                ' The line note is appended in parentheses to the end of the last description
                ' line, not on a new line.
                If Not elenco_righe(i).note_rigo = "" Then descrizione_finale = descrizione_finale & " (" & elenco_righe(i).note_rigo & ")"
                rowInMemoria.Item("articolo") = descrizione_finale
                rowInMemoria.Item("um") = elenco_righe(i).um
                rowInMemoria.Item("colli") = elenco_righe(i).colli
                rowInMemoria.Item("p_lordo") = elenco_righe(i).peso_lordo
                rowInMemoria.Item("p_netto") = elenco_righe(i).peso_netto
                rowInMemoria.Item("prezzo") = elenco_righe(i).prezzo_netto
                rowInMemoria.Item("sc") = elenco_righe(i).sconto
                rowInMemoria.Item("importo") = elenco_righe(i).importo_netto
                rowInMemoria.Item("cod_iva") = elenco_righe(i).codice_iva
                TabellaInMemoria.Rows.Add(rowInMemoria)
            Next
            Dim manager_azienda As New ixtelio.manager_tabella_azienda(stringa_di_connesione)
            Dim info_azienda As New ixtelio.tabella_azienda
            ' Company data is always read from the record with id 1.
            info_azienda.id_azienda = 1
            info_azienda = manager_azienda.dettagli_record(info_azienda)
            'qua lavorazione standard che ho sempre
            Dim mio_report As New ReportViewer
            With mio_report
                ' The copy count for printing comes from the document header.
                .PrinterSettings.Copies = info_testata.copie
                .ProcessingMode = ProcessingMode.Local
                .LocalReport.DataSources.Clear()
                ' The report definition is loaded from the "report" folder beside the executable,
                ' named by the header's reportfile plus ".rdlc".
                .LocalReport.ReportPath = Application.StartupPath & "\report\" & info_testata.reportfile & ".rdlc"
                ' Must stay enabled because the logo parameter further down points to a file on
                ' disk, which the report can only load as an external image.
                .LocalReport.EnableExternalImages = True
                .LocalReport.DataSources.Add(New ReportDataSource("dtsetdocumenti", TabellaInMemoria))
                ' The array has 26 slots, and each parameter is set on its own as soon as it is
                ' built. Parameters skipped by the conditions below (company header, carrier,
                ' second carrier, logo) are therefore never sent and stay as the report definition
                ' supplies them.
                Dim parametri_stampa(25) As ReportParameter    'parametri destinati alla stampa
                ' The trailing space keeps the value from ever being an empty string, even when
                ' the header field is blank.
                parametri_stampa(0) = New ReportParameter("trasporto", info_testata.descrizione_trasporto & " ")
                .LocalReport.SetParameters(parametri_stampa(0))
                parametri_stampa(1) = New ReportParameter("causale", info_testata.denominazione_causale & " ")
                .LocalReport.SetParameters(parametri_stampa(1))
                parametri_stampa(2) = New ReportParameter("porto", info_testata.descrizione_porto & " ")
                .LocalReport.SetParameters(parametri_stampa(2))
                parametri_stampa(3) = New ReportParameter("totcolli", info_testata.totale_colli)
                .LocalReport.SetParameters(parametri_stampa(3))
                parametri_stampa(4) = New ReportParameter("totpeso", info_testata.totale_peso)
                .LocalReport.SetParameters(parametri_stampa(4))
                parametri_stampa(5) = New ReportParameter("aspetto", info_testata.descrizione_aspetto & " ")
                .LocalReport.SetParameters(parametri_stampa(5))
                parametri_stampa(6) = New ReportParameter("dataora", info_testata.data_ora & " ")
                .LocalReport.SetParameters(parametri_stampa(6))
                'lavorazione sul campo
                parametri_stampa(7) = New ReportParameter("contattitel", "CONTATTI/ANNOTAZIONI" & vbCrLf & info_testata.contatti_telefonici)
                .LocalReport.SetParameters(parametri_stampa(7))
                parametri_stampa(8) = New ReportParameter("agente", "AGENTE " & info_testata.denominazione_agente)
                .LocalReport.SetParameters(parametri_stampa(8))
                'ANNOTAZIONE-PROTOCOLLO-TRAS. POSIZIONE N.
                parametri_stampa(9) = New ReportParameter("annotazione", info_testata.annotazione_documento)
                .LocalReport.SetParameters(parametri_stampa(9))
                'ANNOTAZIONI di
                Dim annota_di As String = ""
                ' note_ddt holds referenced documents separated by "}", each as number "]" date.
                ' For example, "12]<date1>}15]<date2>" produces "Rif.ddt 12 del <date1> - 15 del
                ' <date2>", with each date reformatted as yyyy-MM-dd.
                If info_testata.stampa_riferimenti_ddt Then
                    If Not info_testata.note_ddt = "" Then
                        Dim ddt_split() As String = info_testata.note_ddt.Split("}")
                        If ddt_split.Count > 0 Then
                            annota_di = "Rif.ddt "
                            Dim t_ind As Integer = 0
                            For Each elem In ddt_split
                                Dim pre_ddt() As String = elem.Split("]")
                                If t_ind = 0 Then
                                    annota_di = annota_di & pre_ddt(0)
                                Else
                                    annota_di = annota_di & " - " & pre_ddt(0)
                                End If
                                ' The date text is converted with the current culture, so it must
                                ' be in a form that culture accepts, or the whole print fails.
                                Dim pre_ddt_data As Date = pre_ddt(1)
                                annota_di = annota_di & " del " & pre_ddt_data.ToString("yyyy-MM-dd")
                                t_ind += 1
                            Next
                        End If
                    End If
                End If
                ' The registry annotation goes on its own line only when some reference text
                ' already exists, so the block never starts with a blank line from this step.
                If info_testata.usa_di Then
                    If annota_di = "" Then
                        annota_di = info_testata.annotazione_anagrafica
                    Else
                        annota_di = annota_di & vbCrLf & info_testata.annotazione_anagrafica
                    End If
                End If
                ' The protocol line is always preceded by a line break, even when nothing came
                ' before it.
                If IsDate(info_testata.data_protocollo) Then
                    annota_di = annota_di & vbCrLf & "Protocollo " & info_testata.data_protocollo & " N. " & info_testata.id_protocollo
                End If

                parametri_stampa(10) = New ReportParameter("annotadi", annota_di)
                .LocalReport.SetParameters(parametri_stampa(10))
                'decimali da stampare
                If Not IsNumeric(info_azienda.decimali_qta) Then info_azienda.decimali_qta = 0
                parametri_stampa(11) = New ReportParameter("decimali_qta", info_azienda.decimali_qta)
                .LocalReport.SetParameters(parametri_stampa(11))
                Dim indirizzo As String
                Dim intestazione1 As String
                Dim c_info As String
                ' The company block is built from up to three optional lines: phone/fax,
                ' e-mail/website and VAT/tax code. Each line appears only if at least one of its
                ' fields is filled. For example, phone "123" and an empty fax give "Tel. 123".
                intestazione1 = info_azienda.denominazione & " "
                indirizzo = info_azienda.indirizzo & vbCrLf & info_azienda.cap & " " & info_azienda.citta & " " & info_azienda.prov
                c_info = ""
                If Not info_azienda.telefono = "" Then
                    c_info = c_info & "Tel. " & info_azienda.telefono
                End If
                If Not info_azienda.fax = "" Then
                    c_info = c_info & " Fax. " & info_azienda.fax
                End If
                If Not c_info = "" Then
                    indirizzo = indirizzo & vbCrLf & c_info
                End If
                c_info = ""
                If Not info_azienda.email = "" Then
                    c_info = c_info & "E-Mail. " & info_azienda.email
                End If
                If Not info_azienda.sito_web = "" Then
                    c_info = c_info & " Home. " & info_azienda.sito_web
                End If
                If Not c_info = "" Then
                    indirizzo = indirizzo & vbCrLf & c_info
                End If
                c_info = ""
                If Not info_azienda.partita_iva = "" Then
                    c_info = c_info & "P.Iva " & info_azienda.partita_iva
                End If
                If Not info_azienda.codice_fiscale = "" Then
                    c_info = c_info & " Cod.Fisc. " & info_azienda.codice_fiscale
                End If
                If Not c_info = "" Then
                    indirizzo = indirizzo & vbCrLf & c_info
                End If
                ' The unique-code line and the two trailing lines are always added, even when
                ' their fields are empty.
                indirizzo = indirizzo & vbCrLf & "Cod.Univoco: " & info_azienda.mio_codice_univoco
                indirizzo = indirizzo & vbCrLf & info_azienda.bndo & vbCrLf & info_azienda.sottointestazione
                ' In logo-only mode both text blocks are cleared, so only the image identifies the
                ' company.
                If info_azienda.usa_solo_logo = True Then
                    intestazione1 = ""
                    indirizzo = ""
                End If

                'Intestasta fisica se impostata su NO #############################################################################
                If info_azienda.carta_intestasta = False Then
                    parametri_stampa(12) = New ReportParameter("intestazione1", intestazione1 & " ")
                    .LocalReport.SetParameters(parametri_stampa(12))
                    parametri_stampa(13) = New ReportParameter("intestazione2", " ")
                    .LocalReport.SetParameters(parametri_stampa(13))
                    parametri_stampa(14) = New ReportParameter("indirizzo", indirizzo & " ")
                    .LocalReport.SetParameters(parametri_stampa(14))
                End If
                parametri_stampa(15) = New ReportParameter("tipodoc", info_testata.descrizione_tipodoc & " ")
                .LocalReport.SetParameters(parametri_stampa(15))
                Dim dt_num As String
                ' A letter suffix turns number 15 with letter "B" into "15/B". That shorter form
                ' is kept in ritorno_numero before " del " and the date are added for the "dtnum"
                ' parameter.
                dt_num = info_testata.numero_documento
                If Not info_testata.lettera = "" Then
                    dt_num = dt_num & "/" & info_testata.lettera
                End If
                Dim ritorno_numero As String = dt_num
                dt_num = dt_num & " del " & info_testata.data_documento
                parametri_stampa(16) = New ReportParameter("dtnum", "N.° " & dt_num & " ")
                .LocalReport.SetParameters(parametri_stampa(16))
                parametri_stampa(17) = New ReportParameter("posz", "POSIZIONE N.° " & info_testata.posizione & " ")
                .LocalReport.SetParameters(parametri_stampa(17))
                parametri_stampa(18) = New ReportParameter("destin", "DESTINAZIONE: " & info_testata.nazione_destinazione & " ")
                .LocalReport.SetParameters(parametri_stampa(18))
                'trasbordo mi arriva già con la posizione ora do il numero
                If Not info_testata.trasbordo = "" Then
                    ' This changes the shared header object in place by appending "/" and the
                    ' document number, for example "P3" becomes "P3/15/B".
                    info_testata.trasbordo = info_testata.trasbordo & "/" & ritorno_numero
                End If
                parametri_stampa(19) = New ReportParameter("notifica", info_testata.trasbordo & " ")
                .LocalReport.SetParameters(parametri_stampa(19))
                parametri_stampa(20) = New ReportParameter("denominazione", "Spettabile " & vbCrLf & info_testata.denominazione & vbCrLf & info_testata.indirizzo & vbCrLf & info_testata.cap & " " & info_testata.citta & " " & info_testata.prov & vbCrLf & "C.F/P.Iva: " & info_testata.codice_fiscale & " " & info_testata.partita_iva)
                .LocalReport.SetParameters(parametri_stampa(20))
                parametri_stampa(21) = New ReportParameter("destinazione", "Luogo di destinazione" & vbCrLf & info_testata.denominazione_dest & vbCrLf & info_testata.indirizzo_dest & vbCrLf & info_testata.cap_dest & " " & info_testata.citta_dest & " " & info_testata.prov_dest)
                .LocalReport.SetParameters(parametri_stampa(21))
                '@@@@@@@@@ dati trasportatore
                If Not info_testata.dati_trasportatore = "" Then
                    info_testata.dati_trasportatore = info_testata.dati_trasportatore & vbCrLf
                    If info_testata.pedane_date > 0 Then
                        info_testata.dati_trasportatore = info_testata.dati_trasportatore & "Pedane date: " & info_testata.pedane_date & " "
                    End If
                    If info_testata.pedane_rese > 0 Then
                        info_testata.dati_trasportatore = info_testata.dati_trasportatore & "Pedane rese: " & info_testata.pedane_rese
                    End If

                    parametri_stampa(22) = New ReportParameter("dati_trasportatore", "Vettore:" & vbCrLf & info_testata.dati_trasportatore)
                    .LocalReport.SetParameters(parametri_stampa(22))
                End If
                If Not info_testata.trasportatore2 = "" Then
                    parametri_stampa(23) = New ReportParameter("trasp2", "Secondo Vettore:" & vbCrLf & info_testata.trasportatore2)
                    .LocalReport.SetParameters(parametri_stampa(23))
                End If
                ' The plate line is always sent, trailer plate first and then tractor plate, even
                ' when both are empty.
                parametri_stampa(24) = New ReportParameter("targa", "TARGA MEZZO: " & info_testata.targa_rimorchio & " " & info_testata.targa_motrice)
                .LocalReport.SetParameters(parametri_stampa(24))
                'Intestasta fisica se impostata su NO #############################################################################
                If info_azienda.carta_intestasta = False Then
                    ' With a configured image name, the logo is read from a fixed folder on drive
                    ' C. The third argument marks the parameter as visible.
                    If Not info_azienda.nome_immagine = "" Then
                        Dim parametri_stampaimg(0) As ReportParameter    'parametri destinati alla stampa
                        parametri_stampaimg(0) = New ReportParameter("rptimg", "file:\C:\dratezo_basedati\logo\" & info_azienda.nome_immagine, True)
                        .LocalReport.SetParameters(parametri_stampaimg)
                    Else
                        Dim parametri_stampaimg(0) As ReportParameter    'parametri destinati alla stampa
                        parametri_stampaimg(0) = New ReportParameter("rptimg", " ", False)
                    End If
                End If
                ' The report is refreshed only after all parameters and the data source are in
                ' place, so it renders with the final values.
                .RefreshReport()
                .LocalReport.DisplayName = "Documento"
                .SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
                .ZoomMode = Microsoft.Reporting.WinForms.ZoomMode.PageWidth
                .Dock = DockStyle.Fill
                .Visible = True
            End With
            If pdf = True Then
                Dim file_destinazione As String = ""
                ' Without a destination folder the PDF always goes to the fixed default file.
                ' Otherwise the name is folder/tipodoc_numero.pdf, for example "D:\out", "DDT" and
                ' 15 give "D:\out/DDT_15.pdf".
                If path_destination_file = "" Then
                    file_destinazione = "C:\dratezo_basedati\documento.pdf"
                Else
                    file_destinazione = path_destination_file
                    file_destinazione = file_destinazione & "/" & info_testata.descrizione_tipodoc & "_" & info_testata.numero_documento & ".pdf"
                End If
                ' Any existing file at the target is removed before rendering. FileMode.Create
                ' would also overwrite it.
                If File.Exists(file_destinazione) Then
                    File.Delete(file_destinazione)
                End If
                ' Rendering to "PDF" returns the whole document as a byte array in memory, which
                ' is then written in a single call.
                Dim bytes As Byte() = mio_report.LocalReport.Render("PDF")
                Try
                    Using file_pdf As New System.IO.FileStream(file_destinazione, System.IO.FileMode.Create)
                        file_pdf.Write(bytes, 0, bytes.Length)
                    End Using
                Finally
                    ' The viewer is disposed in the Finally block so it is released even if
                    ' writing the file fails. In the preview branch, disposing the form takes care
                    ' of it instead.
                    mio_report.Dispose()
                End Try
            Else
                ' The viewer is added to the preview form, which opens maximized and modal. The
                ' call blocks until the user closes the preview, and Using then disposes the form
                ' along with its child controls.
                Using v2 As New view_anteprima
                    v2.Controls.Add(mio_report)
                    mio_report.RefreshReport()
                    v2.WindowState = FormWindowState.Maximized
                    v2.ShowDialog()
                End Using
            End If
            ' Clearing the shared destination folder means the next PDF falls back to the default
            ' file unless the caller sets the folder again.
            path_destination_file = ""
            'Fine lavorazione standard
        Catch ex As Exception
            path_destination_file = ""
            ' The error is shown to the user and swallowed. Because the folder is cleared just
            ' above, a failed export does not leak its destination into the next call.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")

        End Try
    End Sub

#End Region

End Module
