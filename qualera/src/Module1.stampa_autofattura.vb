' Builds the printed layout of a stored document and outputs it either as a PDF file or in a modal
' preview window. The document rows, its IVA summary, the company record and the bank record feed
' the local RDLC report. The rows go into an in-memory DataTable bound to the report, and the
' header and totals go in as named report parameters. Header values come from the module-level
' info_testata, which must already hold the document that id and anno identify before the call.
' The module-level path_destination_file picks the PDF folder and is cleared at the end of every
' call, whether or not it succeeded.
Imports System.Data.SqlClient
Imports System.Collections
Imports ixtelio
Imports ixtelio.component_email
Imports ixtelio.component_tabelle_database
Imports ixtelio.manager_tabelle_database
Imports Microsoft.Reporting.WinForms
Imports System.IO
Imports System.Net.Mail
Imports System.Windows.Forms
Imports System.Windows.Forms.Form
Imports System.Security.Cryptography
Imports System.Web
Imports System.Deployment.Application
Imports Newtonsoft.Json
Imports System.Linq
Imports Ionic.Zip.ZipFile
Partial Module Module1
    ''' <summary>
    ''' id and anno together select the document and are copied into both the row filter and the
    ''' IVA-summary filter. When pdf is True nothing is shown on screen; otherwise the report opens
    ''' in view_anteprima. Any exception from data access, date parsing or rendering ends the print
    ''' and appears only in a message box, so callers get no error back.
    ''' </summary>
    Private Sub stampa_autofattura(id As Integer, anno As Integer, pdf As Boolean)
        Try
            ' Column names and types must match the fields the report expects from the dataset
            ' named dtsetdocumenti10. The numeric columns are Double so the report can format them
            ' with the decimali parameters.
            Dim tabella As New DataTable

            Dim col_codice As DataColumn = New DataColumn("codice", GetType(System.String))
            tabella.Columns.Add(col_codice)
            Dim col_lotto As DataColumn = New DataColumn("lotto", GetType(System.String))
            tabella.Columns.Add(col_lotto)
            Dim col_articolo As DataColumn = New DataColumn("articolo", GetType(System.String))
            tabella.Columns.Add(col_articolo)
            Dim col_imballo As DataColumn = New DataColumn("imballo", GetType(System.String))
            tabella.Columns.Add(col_imballo)
            Dim col_um As DataColumn = New DataColumn("um", GetType(System.String))
            tabella.Columns.Add(col_um)
            Dim col_colli As DataColumn = New DataColumn("colli", GetType(System.Double))
            tabella.Columns.Add(col_colli)
            Dim col_p_lordo As DataColumn = New DataColumn("p_lordo", GetType(System.Double))
            tabella.Columns.Add(col_p_lordo)
            Dim col_p_netto As DataColumn = New DataColumn("p_netto", GetType(System.Double))
            tabella.Columns.Add(col_p_netto)
            Dim col_prezzo As DataColumn = New DataColumn("prezzo", GetType(System.Double))
            tabella.Columns.Add(col_prezzo)
            Dim col_sc As DataColumn = New DataColumn("sc", GetType(System.String))
            tabella.Columns.Add(col_sc)
            Dim col_importo As DataColumn = New DataColumn("importo", GetType(System.Double))
            tabella.Columns.Add(col_importo)
            Dim col_cod_iva As DataColumn = New DataColumn("cod_iva", GetType(System.String))
            tabella.Columns.Add(col_cod_iva)

            Dim manager_ As ixtelio.manager_tabella_righe_documenti
            manager_ = New ixtelio.manager_tabella_righe_documenti(stringa_di_connesione)
            Dim elenco_righe As System.Collections.Generic.List(Of ixtelio.tabella_righe_documenti)
            elenco_righe = New System.Collections.Generic.List(Of ixtelio.tabella_righe_documenti)
            Dim info_riga As ixtelio.tabella_righe_documenti
            info_riga = New tabella_righe_documenti
            ' Only fk_testata and anno are set on the filter object, so the manager is asked for
            ' the rows of this single document.
            info_riga.fk_testata = id
            info_riga.anno = anno
            elenco_righe = manager_.elenco_record(info_riga)
            Dim w As Integer = 0
            ' Rows are added in the order the manager returns them, and that is the order they
            ' print.
            While w <= elenco_righe.Count - 1
                Dim riga As DataRow = tabella.NewRow
                riga("codice") = elenco_righe(w).codice_articolo
                ' lotto stays empty because the lot code, when printed, goes into the description
                ' text instead.
                riga("lotto") = ""
                ' descrizione_estesa starts with the article text and gains one extra line per
                ' optional detail, each added only when its value is non-empty. The header flags
                ' no_stampa_lotti and no_stampa_imballi suppress the lot and packaging lines.
                Dim descrizione_estesa As String = elenco_righe(w).descrizione_articolo
                If info_testata.no_stampa_lotti = False Then
                    If elenco_righe(w).codice_lotto <> "" Then descrizione_estesa = descrizione_estesa & vbCrLf & "Lotto: " & elenco_righe(w).codice_lotto
                End If
                If elenco_righe(w).descrizione_recipiente <> "" Then descrizione_estesa = descrizione_estesa & vbCrLf & "RECIPIENTE " & elenco_righe(w).descrizione_recipiente
                If info_testata.no_stampa_imballi = False Then
                    If elenco_righe(w).descrizione_imballo <> "" Then descrizione_estesa = descrizione_estesa & vbCrLf & "IMBALLO " & elenco_righe(w).descrizione_imballo
                End If
                If elenco_righe(w).annata <> "" Then descrizione_estesa = descrizione_estesa & vbCrLf & "Annata " & elenco_righe(w).annata
                ' The pallet line needs a numeric pedane greater than zero. For example, pedane 2,
                ' colli1 40 and pallet description A give "N.° Pedane 2X40 Tipo A"; with colli1 at
                ' 0 the "X" part is skipped.
                If IsNumeric(elenco_righe(w).pedane) = True Then
                    If elenco_righe(w).pedane > 0 Then
                        descrizione_estesa = descrizione_estesa & vbCrLf & "N.° Pedane " & elenco_righe(w).pedane
                        If elenco_righe(w).colli1 > 0 Then descrizione_estesa = descrizione_estesa & "X" & elenco_righe(w).colli1
                        If elenco_righe(w).descrizione_pedana <> "" Then descrizione_estesa = descrizione_estesa & " Tipo " & elenco_righe(w).descrizione_pedana
                    End If
                End If
                ' Row notes are appended in parentheses on the same line as the last detail, not
                ' on a new line.
                If elenco_righe(w).note_rigo <> "" Then descrizione_estesa = descrizione_estesa & " (" & elenco_righe(w).note_rigo & ")"
                riga("articolo") = descrizione_estesa
                riga("um") = elenco_righe(w).um
                riga("colli") = elenco_righe(w).colli
                riga("p_lordo") = elenco_righe(w).peso_lordo
                riga("p_netto") = elenco_righe(w).peso_netto
                riga("prezzo") = elenco_righe(w).prezzo_netto
                riga("sc") = elenco_righe(w).sconto
                riga("importo") = elenco_righe(w).importo_netto
                riga("cod_iva") = elenco_righe(w).codice_iva
                tabella.Rows.Add(riga)
                w = w + 1
            End While
            Dim manager_azienda As ixtelio.manager_tabella_azienda
            manager_azienda = New ixtelio.manager_tabella_azienda(stringa_di_connesione)
            Dim azienda As ixtelio.tabella_azienda
            azienda = New tabella_azienda
            ' The company record is always read with id 1, so the header, decimals and logo come
            ' from that one record whatever the document.
            azienda.id_azienda = 1
            azienda = manager_azienda.dettagli_record(azienda)
            Dim viewer1 As New ReportViewer
            With viewer1
                ' The number of copies set here applies when the user prints from the preview
                ' window; rendering to PDF does not use it.
                .PrinterSettings.Copies = info_testata.copie
                .ProcessingMode = ProcessingMode.Local 'Specifichiamo che lavoriamo in Local
                ' Clearing first leaves only the single data source added below bound to the
                ' report.
                .LocalReport.DataSources.Clear() 'Svuoto le eventuali sorgenti Dati presenti
                .LocalReport.ReportPath = Application.StartupPath & "\report\autofattura.rdlc"
                ' The logo is passed as a file URI in rptimg, and the local report loads external
                ' images only when this is enabled.
                .LocalReport.EnableExternalImages = True
                .LocalReport.DataSources.Add(New ReportDataSource("dtsetdocumenti10", tabella))

                '@@@@@@@     RIEPILOGO IVA   '  '  '  '  '  '  '  '  '  '  '  
                Dim indice_iva As Integer
                Dim elenco_righe_iva As System.Collections.Generic.List(Of ixtelio.tabella_riepilogo_iva_documenti)
                elenco_righe_iva = New System.Collections.Generic.List(Of ixtelio.tabella_riepilogo_iva_documenti)
                Dim manager_iva As ixtelio.manager_tabella_riepilogo_iva_documenti
                manager_iva = New ixtelio.manager_tabella_riepilogo_iva_documenti(stringa_di_connesione)
                Dim info_iva As New ixtelio.tabella_riepilogo_iva_documenti
                info_iva.fk_testata = id
                info_iva.anno = anno
                ' The IVA summary uses the same id and anno filter. When the manager returns
                ' Nothing, no codiva, impb or impst parameters are set at all.
                elenco_righe_iva = manager_iva.elenco_record(info_iva)
                If IsNothing(elenco_righe_iva) = False Then
                    Dim e As Integer = 0
                    While e <= elenco_righe_iva.Count - 1
                        ' indice_iva starts at zero, so the first summary entry fills codiva1,
                        ' impb1 and impst1, the second fills codiva2, impb2 and impst2, and so on.
                        ' Every generated name must exist as a parameter in the report definition.
                        indice_iva = indice_iva + 1
                        Dim miacellaiva = New ReportParameter("codiva" & indice_iva, elenco_righe_iva(e).codice_iva & ": " & elenco_righe_iva(e).descrizione_iva)
                        .LocalReport.SetParameters(miacellaiva)
                        miacellaiva = Nothing
                        miacellaiva = New ReportParameter("impb" & indice_iva, elenco_righe_iva(e).totale_imponibile)
                        .LocalReport.SetParameters(miacellaiva)
                        miacellaiva = Nothing
                        miacellaiva = New ReportParameter("impst" & indice_iva, elenco_righe_iva(e).totale_imposta)
                        .LocalReport.SetParameters(miacellaiva)
                        miacellaiva = Nothing
                        e = e + 1
                    End While
                End If
                ' Non-numeric settings fall back to 2 decimals for amounts and 0 for quantities
                ' before being passed to the report.
                If IsNumeric(azienda.decimali) = False Then azienda.decimali = 2
                Dim myPara7 = New ReportParameter("decimali", azienda.decimali)
                .LocalReport.SetParameters(myPara7)
                myPara7 = Nothing
                If IsNumeric(azienda.decimali_qta) = False Then azienda.decimali_qta = 0
                Dim myPara7qta = New ReportParameter("decimali_qta", azienda.decimali_qta)
                .LocalReport.SetParameters(myPara7qta)
                myPara7qta = Nothing

                Dim myPara8 = New ReportParameter("totimponibile", info_testata.totale_imponibile)
                .LocalReport.SetParameters(myPara8)
                myPara8 = Nothing
                If IsNumeric(info_testata.abbuono) = False Then
                    Dim myPara9 = New ReportParameter("sct", "Sconto " & info_testata.abbuono)
                    .LocalReport.SetParameters(myPara9)
                    myPara9 = Nothing
                Else
                    Dim myPara9 = New ReportParameter("sct", "Sconto ")
                    .LocalReport.SetParameters(myPara9)
                    myPara9 = Nothing
                End If
                ' Values turned to text with ToString("N2") are fixed to two decimals in the
                ' current culture, unlike the raw values passed for totale, totimposta and
                ' totapagare.
                Dim myPara9b = New ReportParameter("scfatt", info_testata.totale_sconto.ToString("N2"))
                .LocalReport.SetParameters(myPara9b)
                myPara9b = Nothing

                ' The withholding parameters are set only when the rate is positive; otherwise
                ' ritacc and valritacc keep whatever default the report defines. The Enasarco pair
                ' below follows the same rule.
                If info_testata.ritenuta_acconto > 0 Then
                    Dim myPara9c = New ReportParameter("ritacc", "Rit.Acc. " & info_testata.ritenuta_acconto & "%")
                    .LocalReport.SetParameters(myPara9c)
                    myPara9c = Nothing
                    Dim myPara9d = New ReportParameter("valritacc", info_testata.totale_ritenuta_acconto.ToString("N2"))
                    .LocalReport.SetParameters(myPara9d)
                    myPara9d = Nothing
                End If
                If info_testata.ritenuta_enasarco > 0 Then
                    Dim myPara9e = New ReportParameter("ritena", "Enasarco ")
                    .LocalReport.SetParameters(myPara9e)
                    myPara9e = Nothing
                    Dim myPara9f = New ReportParameter("valritena", info_testata.ritenuta_enasarco.ToString("N2"))
                    .LocalReport.SetParameters(myPara9f)
                    myPara9f = Nothing
                End If
                
                Dim myPara10 = New ReportParameter("totale", info_testata.totale)
                .LocalReport.SetParameters(myPara10)
                myPara10 = Nothing
                Dim myPara11 = New ReportParameter("totimposta", info_testata.totale_iva)
                .LocalReport.SetParameters(myPara11)
                myPara11 = Nothing
                Dim myPara12 = New ReportParameter("totapagare", info_testata.totale_documento)
                .LocalReport.SetParameters(myPara12)
                myPara12 = Nothing
                
                ' The trailing space keeps the value non-empty even when the document has no
                ' annotation.
                Dim myPara14 = New ReportParameter("annotazione", info_testata.annotazione_documento & " ")
                .LocalReport.SetParameters(myPara14)
                myPara14 = Nothing

                ' dicituradi gathers the DDT references, the customer annotation, the protocol
                ' line and the virtual stamp into the single annotadi parameter, separated by line
                ' breaks.
                Dim dicituradi As String = ""

                If info_testata.stampa_riferimenti_ddt = True Then
                    If info_testata.note_ddt <> "" Then
                        ' note_ddt holds entries separated by "}", and each entry holds a number
                        ' and a date separated by "]". For example, "12]<date>}15]<date>" becomes
                        ' "Rif.ddt 12 del <yyyy-MM-dd> - 15 del <yyyy-MM-dd>". A piece with no
                        ' "]", such as the empty piece after a trailing "}", has no dati(1), and
                        ' the resulting exception ends the whole print in the Catch block.
                        Dim parole() As String = info_testata.note_ddt.Split(New [Char]() {"}"c})
                        Dim wrd_parola As String
                        If parole.Count > 0 Then
                            dicituradi = "Rif.ddt "
                            Dim numero_do As Integer = 0
                            For Each wrd_parola In parole
                                Dim dati() As String = wrd_parola.Split(New [Char]() {"]"c})
                                If numero_do = 0 Then
                                    dicituradi = dicituradi & dati(0)
                                Else
                                    dicituradi = dicituradi & " - " & dati(0)
                                End If
                                Dim data_dex As Date
                                ' CDate parses with the current culture, and the date is then
                                ' rewritten in year-month-day order whatever format it was stored
                                ' in.
                                data_dex = CDate(dati(1))
                                dicituradi = dicituradi & " del " & data_dex.ToString("yyyy-MM-dd")
                                numero_do = numero_do + 1
                            Next
                        End If
                    End If
                End If

                If info_testata.usa_di = True Then
                    If dicituradi = "" Then
                        ' When there is no DDT text, the annotation starts the field, so it does
                        ' not begin with a blank line.
                        dicituradi = info_testata.annotazione_anagrafica
                    Else
                        dicituradi = dicituradi & vbCrLf & info_testata.annotazione_anagrafica
                    End If
                End If
                ' The protocol line is added only when data_protocollo parses as a date.
                If IsDate(info_testata.data_protocollo) = True Then
                    dicituradi = dicituradi & vbCrLf & "Protocollo " & info_testata.data_protocollo & " N. " & info_testata.id_protocollo
                End If
                If info_testata.bolli > 0 Then
                    dicituradi = dicituradi & vbCrLf & "Bollo virtuale: " & info_testata.bolli.ToString("N2")
                End If
                Dim myPara15 = New ReportParameter("annotadi", dicituradi)
                .LocalReport.SetParameters(myPara15)
                myPara15 = Nothing
                ' The agent label is always printed, even when denominazione_agente is empty.
                Dim myPara16 = New ReportParameter("agente", "Agente" & vbCrLf & info_testata.denominazione_agente)
                .LocalReport.SetParameters(myPara16)
                myPara16 = Nothing

                ' Any fk_tipodoc other than 1 builds the full company header with its contact and
                ' tax lines. The value 1 uses a shorter fixed header with the tax data and the
                ' unique code.
                If info_testata.fk_tipodoc <> 1 Then
                    '@@@@ FATTURA '  '  '  '  '  '  '  '  '  '  '  '  '  '  '  '
                    Dim intestazione1 As String = azienda.denominazione & " "
                    Dim intestazione2 As String = azienda.indirizzo & vbCrLf & azienda.cap & " " & azienda.citta & " " & azienda.prov
                    Dim riga_succ As String = ""

                    ' Telephone and fax share one line, then email and website, then VAT number
                    ' and tax code. Each line is added only if at least one of its parts is
                    ' non-empty.
                    If azienda.telefono <> "" Then riga_succ = riga_succ & "Tel. " & azienda.telefono
                    If azienda.fax <> "" Then riga_succ = riga_succ & " Fax. " & azienda.fax
                    If riga_succ <> "" Then
                        intestazione2 = intestazione2 & vbCrLf & riga_succ
                    End If

                    riga_succ = ""
                    If azienda.email <> "" Then riga_succ = riga_succ & "E-Mail. " & azienda.email
                    If azienda.sito_web <> "" Then riga_succ = riga_succ & " Home. " & azienda.sito_web
                    If riga_succ <> "" Then
                        intestazione2 = intestazione2 & vbCrLf & riga_succ
                    End If
                    riga_succ = ""
                    If azienda.partita_iva <> "" Then riga_succ = riga_succ & "P.Iva " & azienda.partita_iva
                    If azienda.codice_fiscale <> "" Then riga_succ = riga_succ & " Cod.Fisc. " & azienda.codice_fiscale
                    If riga_succ <> "" Then
                        intestazione2 = intestazione2 & vbCrLf & riga_succ
                    End If
                    intestazione2 = intestazione2 & vbCrLf & "Cod.Univoco: " & azienda.mio_codice_univoco
                    intestazione2 = intestazione2 & vbCrLf & azienda.bndo & vbCrLf & azienda.sottointestazione
                    ' With usa_solo_logo the text header is blanked, so only the image identifies
                    ' the company.
                    If azienda.usa_solo_logo = True Then
                        intestazione1 = ""
                        intestazione2 = ""
                    End If

                    ' When carta_intestasta is True, none of the header parameters are set and the
                    ' report defaults stay in place. intestazione2 is always sent as a blank, and
                    ' the full address text goes to indirizzo.
                    If azienda.carta_intestasta = False Then
                        Dim myPara1 = New ReportParameter("intestazione1", intestazione1 & " ")
                        .LocalReport.SetParameters(myPara1)
                        myPara1 = Nothing
                        Dim myPara2 = New ReportParameter("intestazione2", " ")
                        .LocalReport.SetParameters(myPara2)
                        myPara2 = Nothing
                        Dim myrportp = New ReportParameter("indirizzo", intestazione2)
                        .LocalReport.SetParameters(myrportp)
                        myrportp = Nothing
                    End If
                Else
                    Dim intestazione1 As String = azienda.denominazione & " "
                    Dim intestazione2 As String = azienda.indirizzo & vbCrLf & azienda.cap & " " & azienda.citta & " " & azienda.prov & vbCrLf & "P.Iva: " & azienda.partita_iva & " Cod.Fisc.: " & azienda.codice_fiscale & vbCrLf & "Cod.Univoco: " & azienda.mio_codice_univoco
                    Dim myParaa1 = New ReportParameter("intestazione1", intestazione1 & " ")
                    .LocalReport.SetParameters(myParaa1)
                    myParaa1 = Nothing
                    Dim myParaa2 = New ReportParameter("intestazione2", " ")
                    .LocalReport.SetParameters(myParaa2)
                    myParaa2 = Nothing
                    Dim myrportp = New ReportParameter("indirizzo", intestazione2)
                    .LocalReport.SetParameters(myrportp)
                    myrportp = Nothing
                End If

                ' The trailing space keeps tipodoc non-empty even when the description is missing.
                Dim myPara25 = New ReportParameter("tipodoc", info_testata.descrizione_tipodoc & " ")
                .LocalReport.SetParameters(myPara25)
                myPara25 = Nothing
                ' For example, number 25, lettera B and the document date give "N.° 25/B del
                ' <date> ".
                Dim testa As String = info_testata.numero_documento
                If info_testata.lettera <> "" Then testa = testa & "/" & info_testata.lettera
                testa = testa & " del " & info_testata.data_documento
                Dim myPara13 = New ReportParameter("dtnum", "N.° " & testa & " ")
                .LocalReport.SetParameters(myPara13)
                myPara13 = Nothing
                'Intestazione cliente/fornitore
                If info_testata.fk_tipodoc <> 1 Then
                    ' For fk_tipodoc other than 1, the counterpart block is always set and
                    ' prefixed with "Spettabile". For 1, it is set only when there is no
                    ' letterhead, and it has no prefix.
                    Dim myPara19 = New ReportParameter("denominazione", "Spettabile" & vbCrLf & info_testata.denominazione & vbCrLf & info_testata.indirizzo & vbCrLf & info_testata.cap & " " & info_testata.citta & " " & info_testata.prov & vbCrLf & "C.F/P.Iva: " & info_testata.codice_fiscale & " " & info_testata.partita_iva)
                    .LocalReport.SetParameters(myPara19)
                    myPara19 = Nothing
                Else
                    If azienda.carta_intestasta = False Then
                        Dim myParax2 = New ReportParameter("denominazione", info_testata.denominazione & vbCrLf & info_testata.indirizzo & vbCrLf & info_testata.cap & " " & info_testata.citta & " " & info_testata.prov & vbCrLf & "C.F/P.Iva: " & info_testata.codice_fiscale & " " & info_testata.partita_iva)
                        .LocalReport.SetParameters(myParax2)
                        myParax2 = Nothing
                    End If
                End If

                Dim myPara19p = New ReportParameter("pagamento", "Pagamento: " & info_testata.descrizione_tipo_pagamento & " ")
                .LocalReport.SetParameters(myPara19p)
                myPara19p = Nothing

                Dim manager2 As ixtelio.manager_tabella_banca
                Dim banca As ixtelio.tabella_banche
                banca = New ixtelio.tabella_banche
                manager2 = New ixtelio.manager_tabella_banca(stringa_di_connesione)
                banca.id_banca = info_testata.fk_banca
                ' fk_banca from the header selects the bank. When the lookup gives Nothing, only
                ' the "Banca: " label is printed.
                banca = manager2.dettagli_record(banca)
                
                If IsNothing(banca) = False Then
                    Dim coordinate As String = banca.iban
                    ' The BIC is appended after the IBAN on the same line only when present.
                    If banca.bic <> "" Then coordinate = coordinate & " BIC: " & banca.bic
                    Dim myrportb = New ReportParameter("banca", "Banca: " & banca.descrizione_banca & vbCrLf & "IBAN: " & coordinate)
                    .LocalReport.SetParameters(myrportb)
                    myrportb = Nothing
                Else
                    Dim myrportb2 = New ReportParameter("banca", "Banca: ")
                    .LocalReport.SetParameters(myrportb2)
                    myrportb2 = Nothing
                End If
                If azienda.carta_intestasta = False Then
                    If azienda.nome_immagine <> "" Then
                        Dim localParameters(0) As ReportParameter
                        ' The third argument marks the parameter visible. The path joins a fixed
                        ' logo folder with the company image file name, which EnableExternalImages
                        ' above lets the report load.
                        localParameters(0) = New ReportParameter("rptimg", "file:\C:\dratezo_basedati\logo\" & azienda.nome_immagine, True)
                        .LocalReport.SetParameters(localParameters)
                    Else
                        Dim localParameters1(0) As ReportParameter
                        localParameters1(0) = New ReportParameter("rptimg", " ", False)
                    End If
                End If
                ' This runs after all parameters are set, so the viewer processes the report with
                ' their final values.
                .RefreshReport()
                .LocalReport.DisplayName = "Documento"
                .SetDisplayMode(DisplayMode.PrintLayout)
                .ZoomMode = ZoomMode.FullPage
                .Dock = DockStyle.Fill
                .Visible = True
            End With
            ' The PDF branch never shows the viewer; it renders straight from LocalReport and then
            ' disposes the viewer.
            If pdf = True Then
                Dim filename As String = ""
                ' With no destination folder set, every PDF goes to the same fixed file name,
                ' replacing the previous one. Otherwise the name joins the document type
                ' description and the number, for example "<descrizione_tipodoc>_25.pdf".
                If path_destination_file = "" Then
                    filename = "C:\dratezo_basedati\documento.pdf"
                Else
                    filename = path_destination_file & "/" & info_testata.descrizione_tipodoc & "_" & info_testata.numero_documento & ".pdf"
                End If
                ' The existing file is deleted before writing, although FileMode.Create would also
                ' truncate it.
                If File.Exists(filename) = True Then
                    File.Delete(filename)
                End If
                ' Render builds the whole PDF in memory before anything is written, so a rendering
                ' failure writes no file, but by then any older file has already been deleted.
                Dim bytes As Byte() = viewer1.LocalReport.Render("PDF")
                Dim fileStream As New FileStream(filename, FileMode.Create)
                fileStream.Write(bytes, 0, bytes.Length)
                fileStream.Close()
                fileStream.Dispose()
                viewer1.Dispose()
            Else
                ' The viewer is docked full-size inside the preview form, and ShowDialog blocks
                ' until the user closes it.
                Dim view As New view_anteprima
                view.Controls.Add(viewer1)
                viewer1.RefreshReport()
                view.WindowState = FormWindowState.Maximized
                view.ShowDialog()
                view.Dispose()
            End If
            ' Because the shared folder is cleared here and in the Catch block, a caller wanting a
            ' non-default PDF location must set path_destination_file again right before each
            ' call.
            path_destination_file = ""
        Catch ex As Exception
            path_destination_file = ""
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub
End Module
