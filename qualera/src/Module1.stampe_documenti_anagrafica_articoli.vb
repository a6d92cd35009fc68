' Turns lists of business records into printed reports: each public method builds an in-memory
' DataTable, copies one row per list item, binds the table to a named data source of an .rdlc file
' under the report folder beside the executable, and runs it through a local-mode ReportViewer. In
' most cases the viewer is docked into a view_anteprima form shown maximized and modal, so the
' call returns only after the user closes the preview. stampa_listino also loads picture files
' through GetByteArray and passes a report parameter. stampa_documenti_sollecti reads the company
' record with id 1 to fill header parameters and, on request, renders straight to a PDF file
' instead of showing a preview.
Imports System.Reflection
Imports Microsoft.Reporting.WinForms
Imports System.Data.OleDb
Imports System.IO
Imports System.Drawing.Drawing2D
Imports Ionic.Zip

Partial Module Module1
    ''' <summary>
    ''' Prints the document statistics report. Rows follow the list order, and an empty list still
    ''' opens the report with no rows. The column names are the fields the report reads by name, so
    ''' renaming one here without changing rptdocstatistiche.rdlc leaves that field empty or fails
    ''' report processing.
    ''' </summary>
    Public Sub stampa_situazione_documenti(ByVal lst_documenti As List(Of ixtelio.tabella_testata_documenti))
        Dim dtset As New System.Data.DataTable
        Dim tipodoc As DataColumn = New DataColumn("tipodoc", GetType(System.String))
        dtset.Columns.Add(tipodoc)
        Dim dt As DataColumn = New DataColumn("data", GetType(System.DateTime))
        dtset.Columns.Add(dt)
        Dim n As DataColumn = New DataColumn("n", GetType(System.String))
        dtset.Columns.Add(n)
        Dim lett As DataColumn = New DataColumn("lett", GetType(System.String))
        dtset.Columns.Add(lett)
        Dim denominazione As DataColumn = New DataColumn("denominazione", GetType(System.String))
        dtset.Columns.Add(denominazione)
        Dim imponibile As DataColumn = New DataColumn("imponibile", GetType(System.Double))
        dtset.Columns.Add(imponibile)
        Dim imponibilenoiva As DataColumn = New DataColumn("imponibilenoiva", GetType(System.Double))
        dtset.Columns.Add(imponibilenoiva)
        Dim imposta As DataColumn = New DataColumn("imposta", GetType(System.Double))
        dtset.Columns.Add(imposta)
        Dim totale As DataColumn = New DataColumn("totale", GetType(System.Double))
        dtset.Columns.Add(totale)
        Dim ritenuta As DataColumn = New DataColumn("ritenuta", GetType(System.Double))
        dtset.Columns.Add(ritenuta)
        Dim netto As DataColumn = New DataColumn("netto", GetType(System.Double))
        dtset.Columns.Add(netto)
        Dim ann As DataColumn = New DataColumn("annotazione", GetType(System.String))
        dtset.Columns.Add(ann)
        Dim ritpag As DataColumn = New DataColumn("ritpag", GetType(System.Boolean))
        dtset.Columns.Add(ritpag)
        For i As Integer = 0 To lst_documenti.Count - 1
            Dim row As DataRow = dtset.NewRow()
            row.Item("tipodoc") = lst_documenti(i).descrizione_tipodoc
            ' data and the amount columns are typed DateTime and Double, so the DataRow converts
            ' each assigned value to that type; a value that cannot be converted throws while the
            ' table is being filled, before any report is shown.
            row.Item("data") = lst_documenti(i).data_documento
            row.Item("n") = lst_documenti(i).numero_documento
            row.Item("lett") = lst_documenti(i).lettera
            row.Item("denominazione") = lst_documenti(i).denominazione
            row.Item("imponibile") = lst_documenti(i).totale_imponibile
            ' imponibilenoiva takes totale_imposta_zero, and netto takes totale_documento rather
            ' than totale, which goes to the totale column.
            row.Item("imponibilenoiva") = lst_documenti(i).totale_imposta_zero
            row.Item("imposta") = lst_documenti(i).totale_iva
            row.Item("totale") = lst_documenti(i).totale
            row.Item("ritenuta") = lst_documenti(i).totale_ritenuta_acconto
            row.Item("netto") = lst_documenti(i).totale_documento
            row.Item("annotazione") = lst_documenti(i).annotazione_documento
            row.Item("ritpag") = lst_documenti(i).ritenuta_pagata
            dtset.Rows.Add(row)
        Next
        ' Local processing renders the .rdlc in-process from the DataTable. The ReportDataSource
        ' name "dtsetrepstatdoc" has to equal the dataset name declared inside the report for the
        ' rows to reach it.
        Dim rpt_view As New Microsoft.Reporting.WinForms.ReportViewer
        With rpt_view
            .ProcessingMode = ProcessingMode.Local
            .LocalReport.DataSources.Clear()
            ' The path is built from Application.StartupPath, so the report file is looked up in
            ' the report subfolder next to the running executable, whatever the current directory
            ' is.
            .LocalReport.ReportPath = Application.StartupPath & "\report\rptdocstatistiche.rdlc"
            .LocalReport.DataSources.Add(New ReportDataSource("dtsetrepstatdoc", dtset))
            .RefreshReport()
            .LocalReport.DisplayName = "Documenti"
            .SetDisplayMode(DisplayMode.PrintLayout)
            .ZoomMode = ZoomMode.Percent
            .Dock = DockStyle.Fill
            .Visible = True
        End With
        ' The viewer becomes a child control of the preview form. ShowDialog blocks until the form
        ' is closed, and disposing the form afterwards also disposes the controls it hosts,
        ' including the viewer.
        Dim form_rpt As New view_anteprima
        form_rpt.Controls.Add(rpt_view)
        ' This second refresh runs after the viewer has been added to the form, so the report is
        ' processed again with the viewer already hosted and docked.
        rpt_view.RefreshReport()
        form_rpt.WindowState = FormWindowState.Maximized
        form_rpt.ShowDialog()
        form_rpt.Dispose()
    End Sub
    ''' <summary>
    ''' Prints the customer and supplier registry with one row per tabella_anagrafica record,
    ''' despite the parameter name. cu is filled from codice_fattureelettronica and nazione from
    ''' descrizione_nazione.
    ''' </summary>
    Public Sub stampa_anagrafica(ByVal lst_documenti As List(Of ixtelio.tabella_anagrafica))
        Dim dtset As New System.Data.DataTable
        Dim codice As DataColumn = New DataColumn("codice", GetType(System.String))
        dtset.Columns.Add(codice)
        Dim denominazione As DataColumn = New DataColumn("denominazione", GetType(System.String))
        dtset.Columns.Add(denominazione)
        Dim indirizzo As DataColumn = New DataColumn("indirizzo", GetType(System.String))
        dtset.Columns.Add(indirizzo)
        Dim cap As DataColumn = New DataColumn("cap", GetType(System.String))
        dtset.Columns.Add(cap)
        Dim citta As DataColumn = New DataColumn("citta", GetType(System.String))
        dtset.Columns.Add(citta)
        Dim prov As DataColumn = New DataColumn("prov", GetType(System.String))
        dtset.Columns.Add(prov)
        Dim piva As DataColumn = New DataColumn("piva", GetType(System.String))
        dtset.Columns.Add(piva)
        Dim cf As DataColumn = New DataColumn("cf", GetType(System.String))
        dtset.Columns.Add(cf)
        Dim cu As DataColumn = New DataColumn("cu", GetType(System.String))
        dtset.Columns.Add(cu)
        Dim nazione As DataColumn = New DataColumn("nazione", GetType(System.String))
        dtset.Columns.Add(nazione)
        For i As Integer = 0 To lst_documenti.Count - 1
            Dim row As DataRow = dtset.NewRow()
            row.Item("codice") = lst_documenti(i).codice
            row.Item("denominazione") = lst_documenti(i).denominazione
            row.Item("indirizzo") = lst_documenti(i).indirizzo
            row.Item("cap") = lst_documenti(i).cap
            row.Item("citta") = lst_documenti(i).citta
            row.Item("prov") = lst_documenti(i).prov
            row.Item("piva") = lst_documenti(i).partita_iva
            row.Item("cf") = lst_documenti(i).codice_fiscale
            row.Item("cu") = lst_documenti(i).codice_fattureelettronica
            row.Item("nazione") = lst_documenti(i).descrizione_nazione
            dtset.Rows.Add(row)
        Next
        Dim rpt_view As New Microsoft.Reporting.WinForms.ReportViewer
        With rpt_view
            .ProcessingMode = ProcessingMode.Local
            .LocalReport.DataSources.Clear()
            .LocalReport.ReportPath = Application.StartupPath & "\report\rptanagrafica.rdlc"
            ' "dtsetanagrafica" must match the dataset name used inside rptanagrafica.rdlc.
            .LocalReport.DataSources.Add(New ReportDataSource("dtsetanagrafica", dtset))
            .RefreshReport()
            .LocalReport.DisplayName = "Anagrafica"
            .SetDisplayMode(DisplayMode.PrintLayout)
            .ZoomMode = ZoomMode.Percent
            .Dock = DockStyle.Fill
            .Visible = True
        End With
        Dim form_rpt As New view_anteprima
        form_rpt.Controls.Add(rpt_view)
        rpt_view.RefreshReport()
        form_rpt.WindowState = FormWindowState.Maximized
        ' The call blocks here until the user closes the maximized preview.
        form_rpt.ShowDialog()
    End Sub
    ''' <summary>
    ''' Prints a price list through rptlistino_vendita.rdlc. Each row carries the picture file's
    ''' bytes, so large image files increase memory use for the whole list. dettagli is passed to
    ''' the report as the "dettagli" parameter. listino 1 to 9 prints that list's price (prezzo1 to
    ''' prezzo9); any other value prints prezzo1.
    ''' </summary>
    Public Sub stampa_listino(ByVal lst_documenti As List(Of ixtelio.tabella_articoli), ByVal dettagli As String, ByVal listino As Integer)
        Dim dtset As New System.Data.DataTable
        Dim denominazione As DataColumn = New DataColumn("denominazione", GetType(System.String))
        ' The column holds the image file's raw bytes, not its path, so the report can show the
        ' picture embedded in each row.
        Dim path_immagine As DataColumn = New DataColumn("immagine", GetType(System.Byte()))
        Dim codice As DataColumn = New DataColumn("codice", GetType(System.String))
        Dim barcode As DataColumn = New DataColumn("barcode", GetType(System.String))
        Dim prezzo As DataColumn = New DataColumn("prezzo", GetType(System.Double))
        Dim iva As DataColumn = New DataColumn("iva", GetType(System.Double))
        Dim categoria As DataColumn = New DataColumn("categoria", GetType(System.String))
        dtset.Columns.Add(denominazione)
        dtset.Columns.Add(path_immagine)
        dtset.Columns.Add(codice)
        dtset.Columns.Add(barcode)
        dtset.Columns.Add(prezzo)
        dtset.Columns.Add(iva)
        dtset.Columns.Add(categoria)
        For i As Integer = 0 To lst_documenti.Count - 1
            Dim row As DataRow = dtset.NewRow()
            row.Item("denominazione") = lst_documenti(i).descrizione
            ' An image is loaded only when the path is non-empty and the file exists. Otherwise
            ' immagine stays DBNull and that row prints without a picture. A file that exists but
            ' cannot be opened throws from GetByteArray and stops the whole print.
            If lst_documenti(i).path_articolo <> "" Then
                If File.Exists(lst_documenti(i).path_articolo) Then
                    row.Item("immagine") = GetByteArray(lst_documenti(i).path_articolo)
                End If
            End If
            row.Item("codice") = lst_documenti(i).codice
            row.Item("barcode") = lst_documenti(i).barcode
            ' For listinos 1 to 9 the price is read by late binding, as a property named "prezzo"
            ' followed by the number, e.g. listino 4 reads prezzo4. A renamed or missing prezzoN
            ' property therefore fails only at run time, when this line is reached.
            row.Item("prezzo") = If(listino >= 1 And listino <= 9, CallByName(lst_documenti(i), "prezzo" & listino, CallType.Get), lst_documenti(i).prezzo1)
            row.Item("iva") = lst_documenti(i).iva
            ' categoria comes from descrizione_categoria_sian.
            row.Item("categoria") = lst_documenti(i).descrizione_categoria_sian
            dtset.Rows.Add(row)
        Next
        Dim rpt_view As New Microsoft.Reporting.WinForms.ReportViewer
        With rpt_view
            .ProcessingMode = ProcessingMode.Local
            .LocalReport.DataSources.Clear()
            .LocalReport.ReportPath = Application.StartupPath & "\report\rptlistino_vendita.rdlc"
            .LocalReport.DataSources.Add(New ReportDataSource("dtsetlistinovendita", dtset))
            ' The parameter is set before RefreshReport, so the first rendering already has it.
            ' rptlistino_vendita.rdlc has to declare a parameter named "dettagli" for
            ' SetParameters to accept it.
            Dim parametro As New ReportParameter("dettagli", dettagli)
            .LocalReport.SetParameters(parametro)
            parametro = Nothing
            .RefreshReport()
            .LocalReport.DisplayName = "Listino prezzi"
            .SetDisplayMode(DisplayMode.PrintLayout)
            .ZoomMode = ZoomMode.Percent
            .Dock = DockStyle.Fill
            .Visible = True
        End With
        Dim form_rpt As New view_anteprima
        form_rpt.Controls.Add(rpt_view)
        rpt_view.RefreshReport()
        form_rpt.WindowState = FormWindowState.Maximized
        form_rpt.ShowDialog()
    End Sub
    ''' <summary>
    ''' Reads a whole file into memory. The stream is opened read-only with FileMode.Open, so a
    ''' missing file throws. The caller checks File.Exists first.
    ''' </summary>
    Private Function GetByteArray(ByVal strFileName As String) As Byte()
        Dim FS As New FileStream(strFileName, FileMode.Open, FileAccess.Read)
        Dim readr As New System.IO.BinaryReader(FS)
        ' In VB the bound is the upper index, so this allocates FS.Length + 1 elements; for a
        ' 100-byte file that is 101. The array is then replaced by the one ReadBytes returns, so
        ' the result has exactly the file's length, here 100.
        Dim abyt(CInt(FS.Length + 1 - 1)) As Byte
        ' Convert.ToInt32 throws OverflowException for a file longer than Int32.MaxValue bytes, so
        ' such a file cannot be read here.
        abyt = readr.ReadBytes(Convert.ToInt32(FS.Length))
        readr.Close()
        FS.Close()
        Return abyt
    End Function
    ''' <summary>
    ''' Prints the article and stock list. tipologia is filled from descrizione_cultivar, scorta
    ''' from scorta_minima and anagrafica from the linked party's name. giacenza and scorta are
    ''' Double columns, so fractional quantities print as they are.
    ''' </summary>
    Public Sub stampa_articoli(ByVal lst_documenti As List(Of ixtelio.tabella_articoli))
        Dim dtset As New System.Data.DataTable
        Dim codice As DataColumn = New DataColumn("codice", GetType(System.String))
        dtset.Columns.Add(codice)
        Dim descrizione As DataColumn = New DataColumn("descrizione", GetType(System.String))
        dtset.Columns.Add(descrizione)
        Dim um As DataColumn = New DataColumn("um", GetType(System.String))
        dtset.Columns.Add(um)
        Dim tipologia As DataColumn = New DataColumn("tipologia", GetType(System.String))
        dtset.Columns.Add(tipologia)
        Dim giacenza As DataColumn = New DataColumn("giacenza", GetType(System.Double))
        dtset.Columns.Add(giacenza)
        Dim scorta As DataColumn = New DataColumn("scorta", GetType(System.Double))
        dtset.Columns.Add(scorta)
        Dim anagrafica As DataColumn = New DataColumn("anagrafica", GetType(System.String))
        dtset.Columns.Add(anagrafica)
        For i As Integer = 0 To lst_documenti.Count - 1
            Dim row As DataRow = dtset.NewRow()
            row.Item("codice") = lst_documenti(i).codice
            row.Item("descrizione") = lst_documenti(i).descrizione
            row.Item("um") = lst_documenti(i).descrizione_um
            row.Item("tipologia") = lst_documenti(i).descrizione_cultivar
            row.Item("giacenza") = lst_documenti(i).giacenza
            row.Item("scorta") = lst_documenti(i).scorta_minima
            row.Item("anagrafica") = lst_documenti(i).denominazione_anagrafica
            dtset.Rows.Add(row)
        Next
        Dim rpt_view As New Microsoft.Reporting.WinForms.ReportViewer
        With rpt_view
            .ProcessingMode = ProcessingMode.Local
            .LocalReport.DataSources.Clear()
            .LocalReport.ReportPath = Application.StartupPath & "\report\rptarticoli.rdlc"
            ' "dtsetarticoli" must equal the dataset name in rptarticoli.rdlc.
            .LocalReport.DataSources.Add(New ReportDataSource("dtsetarticoli", dtset))
            .RefreshReport()
            .LocalReport.DisplayName = "Articoli"
            .SetDisplayMode(DisplayMode.PrintLayout)
            .ZoomMode = ZoomMode.Percent
            .Dock = DockStyle.Fill
            .Visible = True
        End With
        Dim form_rpt As New view_anteprima
        form_rpt.Controls.Add(rpt_view)
        rpt_view.RefreshReport()
        form_rpt.WindowState = FormWindowState.Maximized
        form_rpt.ShowDialog()
    End Sub
    ''' <summary>
    ''' Prints documents with pallet and transport data through pedane_documenti.rdlc. Rows follow
    ''' the list order.
    ''' </summary>
    Public Sub stampa_documenti_pedane(ByVal lst_documenti As List(Of ixtelio.tabella_testata_documenti))
        Dim dtset As New System.Data.DataTable
        Dim tipodoc As DataColumn = New DataColumn("tipodoc", GetType(System.String))
        dtset.Columns.Add(tipodoc)
        Dim dt As DataColumn = New DataColumn("data", GetType(System.DateTime))
        dtset.Columns.Add(dt)
        Dim n As DataColumn = New DataColumn("n", GetType(System.String))
        dtset.Columns.Add(n)
        Dim lett As DataColumn = New DataColumn("lett", GetType(System.String))
        dtset.Columns.Add(lett)
        Dim denom As DataColumn = New DataColumn("denom", GetType(System.String))
        dtset.Columns.Add(denom)
        Dim importo As DataColumn = New DataColumn("importo", GetType(System.Double))
        dtset.Columns.Add(importo)
        Dim targa As DataColumn = New DataColumn("targa", GetType(System.String))
        dtset.Columns.Add(targa)
        Dim totdoc As DataColumn = New DataColumn("totdoc", GetType(System.Double))
        dtset.Columns.Add(totdoc)
        Dim posizione As DataColumn = New DataColumn("posizione", GetType(System.String))
        dtset.Columns.Add(posizione)
        Dim pedane As DataColumn = New DataColumn("pedane", GetType(System.Double))
        dtset.Columns.Add(pedane)
        For i As Integer = 0 To lst_documenti.Count - 1
            Dim row As DataRow = dtset.NewRow()
            row.Item("tipodoc") = lst_documenti(i).descrizione_tipodoc
            row.Item("data") = lst_documenti(i).data_documento
            row.Item("n") = lst_documenti(i).numero_documento
            row.Item("lett") = lst_documenti(i).lettera
            Dim testo_denominazione As String
            testo_denominazione = lst_documenti(i).denominazione
            ' A carrier line is appended only when a carrier name is present. For a denominazione
            ' "X" and a carrier "Y", denom becomes "X", a line break, then " TRASPORTATORE: Y";
            ' with no carrier it is just "X".
            If lst_documenti(i).denominazione_trasportatore <> "" Then
                testo_denominazione &= vbNewLine & " TRASPORTATORE: " & lst_documenti(i).denominazione_trasportatore
            End If
            row.Item("denom") = testo_denominazione
            row.Item("importo") = lst_documenti(i).totale_documento
            ' Tractor plate first, then trailer plate, joined by one space, so two empty plates
            ' still give the single string " ".
            row.Item("targa") = lst_documenti(i).targa_motrice & " " & lst_documenti(i).targa_rimorchio
            row.Item("posizione") = lst_documenti(i).posizione
            ' pedane takes totale_pedane into a Double column, so a fractional pallet count is
            ' kept.
            row.Item("pedane") = lst_documenti(i).totale_pedane
            dtset.Rows.Add(row)
        Next
        Dim rpt_view As New Microsoft.Reporting.WinForms.ReportViewer
        With rpt_view
            .ProcessingMode = ProcessingMode.Local
            .LocalReport.DataSources.Clear()
            .LocalReport.ReportPath = Application.StartupPath & "\report\pedane_documenti.rdlc"
            .LocalReport.DataSources.Add(New ReportDataSource("dtsetdocumenti", dtset))
            .RefreshReport()
            .LocalReport.DisplayName = "Documenti"
            .SetDisplayMode(DisplayMode.PrintLayout)
            .ZoomMode = ZoomMode.Percent
            .Dock = DockStyle.Fill
            .Visible = True
        End With
        Dim form_rpt As New view_anteprima
        form_rpt.Controls.Add(rpt_view)
        rpt_view.RefreshReport()
        form_rpt.WindowState = FormWindowState.Maximized
        form_rpt.ShowDialog()
    End Sub
    ''' <summary>
    ''' Prints a payment reminder for the given documents, addressed to agente. With pdf False it
    ''' opens the usual preview; with pdf True it writes a PDF file without showing anything.
    ''' </summary>
    Public Sub stampa_documenti_sollecti(ByVal lst_documenti As List(Of ixtelio.tabella_testata_documenti), ByVal agente As String, ByVal pdf As Boolean)
        Dim dtset As New System.Data.DataTable
        Dim tipodoc As DataColumn = New DataColumn("tipodoc", GetType(System.String))
        dtset.Columns.Add(tipodoc)
        Dim dt As DataColumn = New DataColumn("data", GetType(System.DateTime))
        dtset.Columns.Add(dt)
        Dim n As DataColumn = New DataColumn("n", GetType(System.String))
        dtset.Columns.Add(n)
        Dim lett As DataColumn = New DataColumn("lett", GetType(System.String))
        dtset.Columns.Add(lett)
        Dim denom As DataColumn = New DataColumn("denom", GetType(System.String))
        dtset.Columns.Add(denom)
        Dim importo As DataColumn = New DataColumn("importo", GetType(System.Double))
        dtset.Columns.Add(importo)
        Dim pagato As DataColumn = New DataColumn("pagato", GetType(System.String))
        dtset.Columns.Add(pagato)
        Dim evaso As DataColumn = New DataColumn("evaso", GetType(System.String))
        dtset.Columns.Add(evaso)
        Dim totdoc As DataColumn = New DataColumn("totdoc", GetType(System.Double))
        dtset.Columns.Add(totdoc)
        Dim utile As DataColumn = New DataColumn("utile", GetType(System.Double))
        dtset.Columns.Add(utile)
        Dim utileperc As DataColumn = New DataColumn("utileperc", GetType(System.Double))
        dtset.Columns.Add(utileperc)
        Dim targa As DataColumn = New DataColumn("targa", GetType(System.String))
        dtset.Columns.Add(targa)
        Dim posizione As DataColumn = New DataColumn("posizione", GetType(System.String))
        dtset.Columns.Add(posizione)
        Dim impdapag As DataColumn = New DataColumn("impdapag", GetType(System.Double))
        dtset.Columns.Add(impdapag)
        For i As Integer = 0 To lst_documenti.Count - 1
            Dim row As DataRow = dtset.NewRow()
            row.Item("tipodoc") = lst_documenti(i).descrizione_tipodoc
            row.Item("data") = lst_documenti(i).data_documento
            row.Item("n") = lst_documenti(i).numero_documento
            row.Item("lett") = lst_documenti(i).lettera
            row.Item("denom") = lst_documenti(i).denominazione
            row.Item("importo") = lst_documenti(i).totale_documento
            ' pagato and evaso are String columns, so the values of pagato and allega are stored
            ' as their string form. evaso is filled from allega.
            row.Item("pagato") = lst_documenti(i).pagato
            row.Item("evaso") = lst_documenti(i).allega
            ' totdoc takes totale_dovuto, while importo above takes totale_documento.
            row.Item("totdoc") = lst_documenti(i).totale_dovuto
            ' utile, utileperc and impdapag are always 0 for every row, whatever the document
            ' holds.
            row.Item("utile") = 0
            row.Item("utileperc") = 0
            ' Here the trailer plate comes before the tractor plate, the reverse of
            ' stampa_documenti_pedane.
            row.Item("targa") = lst_documenti(i).targa_rimorchio & " " & lst_documenti(i).targa_motrice
            row.Item("posizione") = lst_documenti(i).posizione
            row.Item("impdapag") = 0
            dtset.Rows.Add(row)
        Next
        Dim rpt_view As New Microsoft.Reporting.WinForms.ReportViewer
        With rpt_view
            .ProcessingMode = ProcessingMode.Local
            .LocalReport.DataSources.Clear()
            .LocalReport.ReportPath = Application.StartupPath & "\report\solleciti_documenti.rdlc"
            .LocalReport.DataSources.Add(New ReportDataSource("dtsetdocumenti1", dtset))
            .RefreshReport()
            ' The sender data always come from the company record with id_azienda 1, read from the
            ' database through stringa_di_connesione each time a reminder is printed.
            Dim azienda As New ixtelio.tabella_azienda
            azienda.id_azienda = 1
            Dim manager_azienda As New ixtelio.manager_tabella_azienda(stringa_di_connesione)
            azienda = manager_azienda.dettagli_record(azienda)
            ' Each ReportParameter is passed to the report on its own, and every name used here
            ' has to be declared in solleciti_documenti.rdlc. They are set after the first
            ' RefreshReport; the later refresh in the preview, or Render in the PDF branch,
            ' processes the report with them.
            Dim parametro As ReportParameter = New ReportParameter("mittente", azienda.denominazione)
            .LocalReport.SetParameters(parametro)
            parametro = Nothing
            ' Contact line with fixed labels, e.g. telefono 1, fax 2 and cellulare 3 give "Tel 1
            ' Fax 2 Cel. 3". An empty field leaves its label with nothing after it.
            parametro = New ReportParameter("sottomittente", "Tel " & azienda.telefono & " Fax " & azienda.fax & " Cel. " & azienda.cellulare)
            .LocalReport.SetParameters(parametro)
            parametro = Nothing
            parametro = New ReportParameter("email", "Email " & azienda.email)
            .LocalReport.SetParameters(parametro)
            parametro = Nothing
            ' The recipient prints as "Spett.le" with agente on the next line.
            parametro = New ReportParameter("destinatario", "Spett.le " & vbNewLine & agente)
            .LocalReport.SetParameters(parametro)
            parametro = Nothing
            .LocalReport.DisplayName = "Sollecito"
            .SetDisplayMode(DisplayMode.PrintLayout)
            .ZoomMode = ZoomMode.Percent
            .Dock = DockStyle.Fill
            .Visible = True
        End With
        ' The preview branch hosts the viewer on a modal maximized form. The other branch never
        ' shows the viewer and only uses its LocalReport to render.
        If pdf = False Then
            Dim form_rpt As New view_anteprima
            form_rpt.Controls.Add(rpt_view)
            rpt_view.RefreshReport()
            form_rpt.WindowState = FormWindowState.Maximized
            form_rpt.ShowDialog()
        Else
            Dim pdfFile As String = ""
            ' Every PDF call writes to this one fixed file, so each reminder replaces the previous
            ' one. The folder must already exist, or creating the FileStream throws.
            pdfFile = "C:\dratezo_basedati\documento.pdf"
            ''Render Report To PDF - Save To Physical Disk
            If File.Exists(pdfFile) Then File.Delete(pdfFile)
            ' Render("PDF") produces the whole document as a single byte array in memory before
            ' anything is written to disk.
            Dim bytes() As Byte = rpt_view.LocalReport.Render("PDF")
            Dim fs As New FileStream("C:\dratezo_basedati\documento.pdf", FileMode.Create)
            fs.Write(bytes, 0, bytes.Length)
            ' The stream is closed and the viewer disposed here, since in this branch the viewer
            ' was never added to a form that would dispose it.
            fs.Close() : fs.Dispose() : rpt_view.Dispose()
        End If
    End Sub
End Module
