' Produces three printouts. stampa_cmr loads a document header, its rows and company record 1. It
' writes them into fixed cells of the first sheet of the cmr.xls template through late-bound Excel
' automation, saves the template, and then opens it in Excel for the user. stampa_pagamenti and
' stampa_documenti each copy a list of records into a DataTable whose column names and types must
' match the dataset their RDLC file expects, set report parameters, and show a ReportViewer docked
' in a maximized modal view_anteprima form. The subs share only the connection string, plus
' info_testata, which stampa_cmr overwrites.
Imports System.Windows.Forms
Imports Microsoft.Reporting.WinForms
Imports ixtelio

Partial Module Module1


    Public Sub stampa_cmr(id As Integer, anno As Integer)
        Dim man_doc As New manager_tabella_testata_documenti(stringa_di_connesione)
        info_testata = New tabella_testata_documenti
        info_testata.id_testata = id
        info_testata.anno = anno
        ' dettagli_record returns the loaded record, and the result replaces the key-only object.
        ' info_testata therefore holds the full header for the rest of this sub and after it
        ' returns, since it is assigned here and not declared as a local.
        info_testata = man_doc.dettagli_record(info_testata)


        Dim str_modello As String   'percorso del file excel da usare come modello

        ' The template path is relative to the executable's folder. The same file is saved and
        ' reopened at the end, so it keeps the content of the last CMR printed.
        str_modello = Application.StartupPath + "\report\cmr.xls"
        Dim ObjExcel
        Dim ObjWorkBook
        Dim objWorkSheet

        ' ObjExcel, ObjWorkBook and objWorkSheet are untyped, so every member call is resolved at
        ' run time. A wrong cell or method name only fails when that line executes.
        ObjExcel = CreateObject("Excel.Application")


        ObjWorkBook = ObjExcel.Workbooks.Open(str_modello)
        objWorkSheet = ObjWorkBook.WorkSheets(1)

        With objWorkSheet

            'stampa il numero del documento
            If info_testata.lettera <> "" Then
                ' Number 15 with letter "A" prints "15/A"; with an empty letter only "15" is
                ' printed.
                .cells(10, 20) = info_testata.numero_documento & "/" & info_testata.lettera

            Else
                .cells(10, 20) = info_testata.numero_documento
            End If
            'Stampa i dati relativi all'azienda che emette il documento
            Dim dati_fiscali_azienda As String
            Dim man_aziende As New manager_tabella_azienda(stringa_di_connesione)
            Dim info_a_azienda As New tabella_azienda
            ' The company data always comes from record 1. It is reused below for the start place,
            ' the footer place and the block printed again at row 83.
            info_a_azienda.id_azienda = 1
            info_a_azienda = man_aziende.dettagli_record(info_a_azienda)
            'codice dati fiscali
            dati_fiscali_azienda = info_a_azienda.denominazione & Chr(13) & Chr(10) & info_a_azienda.indirizzo & Chr(13) & Chr(10) & info_a_azienda.cap & " " & info_a_azienda.citta & " " & info_a_azienda.prov & Chr(13) & Chr(10) &
            "Tel: " & info_a_azienda.telefono & " Fax: " & info_a_azienda.fax & Chr(13) & Chr(10) & "Email: " & info_a_azienda.email & " web: " & info_a_azienda.sito_web & Chr(13) & Chr(10) &
            "C.F/P.Iva: " & info_a_azienda.codice_fiscale & " " & info_a_azienda.partita_iva
            ' The parts are separated by CR LF (Chr(13) & Chr(10)), so the address, contacts and
            ' tax codes sit on separate lines inside one cell.
            .cells(9, 5) = dati_fiscali_azienda

            'stampo il nome e i dati fiscali del mittente
            Dim dati_fiscali_mittente As String
            dati_fiscali_mittente = info_testata.denominazione & Chr(13) & Chr(10) & info_testata.indirizzo & Chr(13) & Chr(10) & info_testata.cap & " " & info_testata.citta & " " & info_testata.prov & Chr(13) & Chr(10) &
            "C.F/P.Iva: " & info_testata.codice_fiscale & " " & info_testata.partita_iva
            .cells(19, 5) = dati_fiscali_mittente

            'stampo il nome e i dati fiscali del destinatario
            Dim dati_fiscali_destinatario As String
            dati_fiscali_destinatario = info_testata.denominazione_dest & Chr(13) & Chr(10) & info_testata.indirizzo_dest & Chr(13) & Chr(10) & info_testata.cap_dest & " " & info_testata.citta_dest & " " & info_testata.prov_dest
            ' A non-empty destination nation replaces the whole consignee block in cell (29,5). In
            ' that case the address built above is not printed.
            If info_testata.nazione_destinazione <> "" Then
                .cells(29, 5) = info_testata.nazione_destinazione
            Else
                .cells(29, 5) = dati_fiscali_destinatario
            End If


            'stampo il luogo di partenza e data del documento
            If info_testata.luogo_di_partenza = "" Then
                If info_a_azienda.luogo_di_partenza = "" Then
                    .cells(35, 5) = info_a_azienda.citta & " " & info_a_azienda.prov & ",ITALIA - " & info_testata.data_documento
                Else
                    .cells(35, 5) = info_a_azienda.luogo_di_partenza & " " & info_testata.data_documento
                End If

            Else
                .cells(35, 5) = info_testata.luogo_di_partenza & " " & info_testata.data_documento
            End If

            'stampo la descrizione del viaggio del corriere
            Dim descrizione_destinazione As String
            descrizione_destinazione = info_testata.descrizione_cmr
            ' Pallet counts are appended only when positive, each on its own line. For example,
            ' description "X" with pedane_date 3 and pedane_rese 0 gives "X", CR LF, "Ped.Date 3".
            If info_testata.pedane_date > 0 Then
                descrizione_destinazione = descrizione_destinazione & Chr(13) & Chr(10) & "Ped.Date " & info_testata.pedane_date
            End If
            If info_testata.pedane_rese > 0 Then
                descrizione_destinazione = descrizione_destinazione & Chr(13) & Chr(10) & "Ped.Rese " & info_testata.pedane_rese
            End If

            .cells(60, 7) = "I"
            .cells(65, 5) = descrizione_destinazione


            'stampa in calce il luogo e la data
            If info_a_azienda.luogo_di_partenza = "" Then
                ' The footer place falls back to the company city alone, without province or
                ' country, unlike the start place in cell (35,5).
                .cells(77, 7) = info_a_azienda.citta
            Else
                .cells(77, 7) = info_a_azienda.luogo_di_partenza
            End If
            .cells(77, 10) = info_testata.data_documento

            'stampa il tipo documento e numero in alto
            Dim n_lettera As String
            ' This uses the same number/letter rule as cell (10,20), here for the line at (43,5).
            ' It reads as type description, " n. 15/A del ", then the date.
            If info_testata.lettera = "" Then
                n_lettera = info_testata.numero_documento
            Else
                n_lettera = info_testata.numero_documento & "/" & info_testata.lettera
            End If
            .cells(43, 5) = info_testata.descrizione_tipodoc & " n. " & n_lettera & " del " & info_testata.data_documento


            'Stampo le righe del documento
            Dim righe_documento As List(Of tabella_righe_documenti)
            Dim man_righe As New manager_tabella_righe_documenti(stringa_di_connesione)
            'creo il nuovo oggetto di ricerca e valorizzo chiave ricerca
            Dim info_ricerca As New tabella_righe_documenti
            Dim item As Integer
            righe_documento = New List(Of tabella_righe_documenti)
            ' The rows are looked up by header id and year, the same pair of keys used to load the
            ' header.
            info_ricerca.fk_testata = info_testata.id_testata
            info_ricerca.anno = info_testata.anno
            righe_documento = man_righe.elenco_record(info_ricerca)

            Dim riga_excel As Integer = 50
            ' Rows 50 to 59 are blanked in the six goods columns so values from the previously
            ' saved print do not remain. k only counts the ten passes, while riga_excel addresses
            ' the row. Column 21 is cleared here but not written below.
            For k As Integer = 50 To 59
                .cells(riga_excel, 5) = ""
                .cells(riga_excel, 7) = ""
                .cells(riga_excel, 9) = ""
                .cells(riga_excel, 11) = ""
                .cells(riga_excel, 19) = ""
                .cells(riga_excel, 21) = ""

                riga_excel = riga_excel + 1
            Next

            If Not IsNumeric(info_a_azienda.decimali_qta) Then
                info_a_azienda.decimali_qta = 0
            End If

            If Not IsNothing(righe_documento) Then
                Dim riga_prodotto As Integer = 50
                For item = 0 To righe_documento.Count - 1
                    'stampo le righe relative al prodotto
                    If righe_documento(item).fk_articolo > 0 AndAlso riga_prodotto <= 59 Then
                        .cells(riga_prodotto, 5) = righe_documento(item).codice_lotto
                        If righe_documento(item).pedane > 0 Then
                            ' With pallets, the quantity cell shows pallets, per-pallet count and
                            ' total. For example, pedane 2, colli1 30 and colli 60 gives "2
                            ' X30=60"; otherwise only colli is shown.
                            .cells(riga_prodotto, 7) = righe_documento(item).pedane & " X" & righe_documento(item).colli1 & "=" & righe_documento(item).colli
                        Else
                            .cells(riga_prodotto, 7) = righe_documento(item).colli
                        End If

                        .cells(riga_prodotto, 9) = righe_documento(item).descrizione_imballo

                        Dim info_prodotto As New tabella_articoli
                        Dim info_man_prodotto As New manager_tabella_articoli(stringa_di_connesione)

                        info_prodotto.id_prodotto = righe_documento(item).fk_articolo
                        ' Each printed row gets its own article lookup, with a new manager, to
                        ' fetch the article's CMR description for column 11.
                        info_prodotto = info_man_prodotto.dettagli_record(info_prodotto)

                        .cells(riga_prodotto, 11) = info_prodotto.descrizione_cmr

                        info_prodotto = Nothing
                        info_man_prodotto = Nothing
                        .cells(riga_prodotto, 19) = righe_documento(item).peso_lordo

                        riga_prodotto = riga_prodotto + 1
                    End If
                Next
            End If

            .cells(75, 5) = info_testata.descrizione_porto
            .cells(83, 5) = dati_fiscali_azienda

            'stampo i dati del trasportatore
            .cells(20, 13) = info_testata.dati_trasportatore
            'secondo trasportatore
            .cells(29, 13) = info_testata.trasportatore2
            'stampo le targhe

            .cells(85, 15) = info_testata.targa_motrice
            .cells(89, 15) = info_testata.targa_rimorchio

        End With


        ' close(True) saves the filled sheet into the template file itself. quit then ends the
        ' automation instance before Excel is started again on that path.
        ObjWorkBook.close(True)   'chiude la cartella salvando le modifiche

        ObjExcel.quit()


        ObjExcel = Nothing
        ObjWorkBook = Nothing
        objWorkSheet = Nothing


        ' The path is wrapped in double quotes so a startup folder containing spaces reaches Excel
        ' as a single argument.
        System.Diagnostics.Process.Start("EXCEL.EXE", """" & str_modello & """")
    End Sub
    ''' <summary>
    ''' Builds a table for dataset "dtsetpagamenti" of pagamenti.rdlc from the payment summary list.
    ''' saldo and descrizione are passed only as report parameters.
    ''' </summary>
    Public Sub stampa_pagamenti(lst_pagamenti As List(Of tabella_riepilogo_scadenza_pagamenti_documenti), saldo As String, descrizione As String)
        Dim table As New DataTable

        ' Column names and types must match the fields of the RDLC dataset. scadenza is DateTime,
        ' entrate and uscite are Double, and the rest are String.
        Dim column As DataColumn = New DataColumn("scadenza")
        column.DataType = System.Type.GetType("System.DateTime")
        table.Columns.Add(column)

        column = New DataColumn("inc", GetType(String))
        table.Columns.Add(column)

        column = New DataColumn("soggetto", GetType(String))
        table.Columns.Add(column)

        column = New DataColumn("descrizione", GetType(String))
        table.Columns.Add(column)

        column = New DataColumn("commento", GetType(String))
        table.Columns.Add(column)

        column = New DataColumn("entrate", GetType(Double))
        table.Columns.Add(column)

        column = New DataColumn("uscite", GetType(Double))
        table.Columns.Add(column)

        column = New DataColumn("salda", GetType(String))
        table.Columns.Add(column)

        column = New DataColumn("banca", GetType(String))
        table.Columns.Add(column)

        column = New DataColumn("risorsa", GetType(String))
        table.Columns.Add(column)

        For item As Integer = 0 To lst_pagamenti.Count - 1

            Dim row As DataRow = table.NewRow
            row.Item("scadenza") = lst_pagamenti(item).scadenza
            ' inc is a string column. A value that parses as a date is formatted as two-digit
            ' day/month/year; anything else leaves the cell empty.
            If IsDate(lst_pagamenti(item).data_incasso) Then
                Dim data_i = CDate(lst_pagamenti(item).data_incasso)
                row.Item("inc") = data_i.ToString("dd/MM/yy")
            Else
                row.Item("inc") = ""
            End If
            row.Item("soggetto") = lst_pagamenti(item).soggetto
            row.Item("descrizione") = lst_pagamenti(item).causale_pagamento
            row.Item("commento") = lst_pagamenti(item).annotazione
            row.Item("entrate") = lst_pagamenti(item).entrate
            row.Item("uscite") = lst_pagamenti(item).uscite
            row.Item("salda") = lst_pagamenti(item).saldata
            row.Item("banca") = lst_pagamenti(item).descrizione_banca
            row.Item("risorsa") = lst_pagamenti(item).risorsa


            table.Rows.Add(row)
        Next

        Dim rwDocumenti As New ReportViewer
        ' dichiarazione dell'origine dati
        With rwDocumenti
            .ProcessingMode = ProcessingMode.Local
            .LocalReport.DataSources.Clear()
            .LocalReport.ReportPath = Application.StartupPath + "\report\pagamenti.rdlc"

            ' The data source name has to equal the dataset name used inside the RDLC, or the
            ' report binds no rows.
            .LocalReport.DataSources.Add(New ReportDataSource("dtsetpagamenti", table))
            .RefreshReport()

            'passo parametro formula
            Dim rptPH As ReportParameter
            ' Each parameter is set with its own SetParameters call, and each name must be
            ' declared in the RDLC. They are set after the first RefreshReport, and the refresh
            ' after the viewer is added to the form renders with them.
            rptPH = New ReportParameter("totalesaldo", saldo)
            .LocalReport.SetParameters(rptPH)
            rptPH = Nothing

            'passo la ragione sociale dell'azienda
            Dim info_azienda As New tabella_azienda
            ' Company record 1 supplies the name passed as dsazienda.
            info_azienda.id_azienda = 1
            Dim info_man_azienda As New manager_tabella_azienda(stringa_di_connesione)

            info_azienda = info_man_azienda.dettagli_record(info_azienda)
            info_man_azienda = Nothing

            rptPH = New ReportParameter("dsazienda", info_azienda.denominazione)
            .LocalReport.SetParameters(rptPH)
            rptPH = Nothing
            info_azienda = Nothing


            'passo la descrizione del tipo di stampa
            rptPH = New ReportParameter("dsstampa", descrizione)
            .LocalReport.SetParameters(rptPH)
            rptPH = Nothing

            .LocalReport.DisplayName = "Pagamenti"

            .SetDisplayMode(DisplayMode.PrintLayout)
            .ZoomMode = ZoomMode.FullPage

            .Dock = DockStyle.Fill
            .Visible = True
        End With
        Dim rptview As New view_anteprima
        rptview.Controls.Add(rwDocumenti)
        rwDocumenti.RefreshReport()
        rptview.WindowState = FormWindowState.Maximized
        ' ShowDialog blocks until the preview is closed. Disposing the form then also disposes the
        ' viewer it contains.
        rptview.ShowDialog()
        rptview.Dispose()
    End Sub
    ''' <summary>
    ''' Follows the same steps as stampa_pagamenti, with documenti.rdlc and dataset
    ''' "dtsetdocumenti". stampa_utile decides whether margin values reach the report, and dsutile
    ''' is passed as its only parameter.
    ''' </summary>
    Public Sub stampa_documenti(lst_documenti As List(Of tabella_testata_documenti), stampa_utile As Boolean, dsutile As String)
        Dim table As New DataTable

        Dim column As DataColumn = New DataColumn("tipodoc", GetType(String))
        table.Columns.Add(column)

        column = New DataColumn("data")
        column.DataType = System.Type.GetType("System.DateTime")
        table.Columns.Add(column)

        column = New DataColumn("n", GetType(String))
        table.Columns.Add(column)

        column = New DataColumn("lett", GetType(String))
        table.Columns.Add(column)

        column = New DataColumn("denom", GetType(String))
        table.Columns.Add(column)

        column = New DataColumn("importo", GetType(Double))
        table.Columns.Add(column)

        column = New DataColumn("pagato", GetType(String))
        table.Columns.Add(column)

        column = New DataColumn("evaso", GetType(String))
        table.Columns.Add(column)

        column = New DataColumn("totdoc", GetType(Double))
        table.Columns.Add(column)

        column = New DataColumn("utile", GetType(Double))
        table.Columns.Add(column)

        column = New DataColumn("utileperc", GetType(Double))
        table.Columns.Add(column)

        column = New DataColumn("targa", GetType(String))
        table.Columns.Add(column)

        column = New DataColumn("posizione", GetType(String))
        table.Columns.Add(column)

        column = New DataColumn("impdapag", GetType(Double))
        table.Columns.Add(column)

        For item As Integer = 0 To lst_documenti.Count - 1
            Dim row As DataRow = table.NewRow
            row.Item("tipodoc") = lst_documenti(item).descrizione_tipodoc
            row.Item("data") = lst_documenti(item).data_documento
            row.Item("n") = lst_documenti(item).numero_documento
            row.Item("lett") = lst_documenti(item).lettera
            row.Item("denom") = lst_documenti(item).denominazione
            row.Item("importo") = lst_documenti(item).totale_documento
            row.Item("pagato") = lst_documenti(item).pagato
            ' The evaso column is filled from the header's allega field.
            row.Item("evaso") = lst_documenti(item).allega
            row.Item("totdoc") = lst_documenti(item).totale_dovuto


            ' When stampa_utile is False, both margin columns get 0 instead of being left null, so
            ' they still hold Double values.
            If stampa_utile = True Then
                row.Item("utile") = lst_documenti(item).utile
                row.Item("utileperc") = lst_documenti(item).utile_in_percentuale
            Else
                row.Item("utile") = 0
                row.Item("utileperc") = 0

            End If

            ' Tractor and trailer plates are joined by one space, so two empty plates give a
            ' single space.
            row.Item("targa") = lst_documenti(item).targa_motrice & " " & lst_documenti(item).targa_rimorchio

            row.Item("posizione") = lst_documenti(item).posizione

            ' impdapag is always 0 for every row built here.
            row.Item("impdapag") = 0

            table.Rows.Add(row)
        Next
        Dim rwDocumenti As New ReportViewer
        ' dichiarazione dell'origine dati
        With rwDocumenti
            .ProcessingMode = ProcessingMode.Local
            .LocalReport.DataSources.Clear()
            .LocalReport.ReportPath = Application.StartupPath + "\report\documenti.rdlc"

            .LocalReport.DataSources.Add(New ReportDataSource("dtsetdocumenti", table))
            .RefreshReport()


            'passo parametro formula
            Dim rptPH As ReportParameter

            'passo la descrizione del tipo di stampa
            rptPH = New ReportParameter("dsutile", dsutile)
            .LocalReport.SetParameters(rptPH)
            rptPH = Nothing

            .LocalReport.DisplayName = "Documenti"

            .SetDisplayMode(DisplayMode.PrintLayout)
            .ZoomMode = ZoomMode.FullPage

            .Dock = DockStyle.Fill
            .Visible = True
        End With
        Dim rptview As New view_anteprima
        rptview.Controls.Add(rwDocumenti)
        rwDocumenti.RefreshReport()
        rptview.WindowState = FormWindowState.Maximized
        rptview.ShowDialog()
        rptview.Dispose()
    End Sub


End Module
