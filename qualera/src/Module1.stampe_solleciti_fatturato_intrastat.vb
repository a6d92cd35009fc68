' Turns lists of ixtelio records into local RDLC reports: payment reminders, turnover by month or
' by subject, an Intrastat summary, missing articles and containers. Each public Sub follows the
' same path. It builds an untyped DataTable whose column names match the fields the .rdlc file
' expects and copies one row per list item. It then binds the table to a ReportViewer in local
' mode under the data set name the report declares, sets the report parameters, and shows the
' viewer maximized in a modal view_anteprima form. The reminder print can instead render straight
' to a PDF file, and the reminder and container prints read the company record with id 1 through
' manager_tabella_azienda using the shared stringa_di_connesione. Nothing is kept between calls;
' every call builds its own table, viewer and window.
Imports Microsoft.Reporting.WinForms
Imports System.Data.Odbc
Imports System.IO
Imports System.Security.Cryptography
Imports System.Collections.Generic
Imports iTextSharp.text.pdf
Imports iTextSharp.text

Partial Module Module1

    ''' <summary>
    ''' Builds the payment reminder addressed to agente from the given documents; with pdf True it
    ''' writes the rendered report to a fixed file and shows nothing, otherwise it opens a modal
    ''' preview. An empty list still yields a report with its header parameters but no detail rows.
    ''' </summary>
    Public Sub stampa_documenti_sollecti_pagamenti(lst_documenti As List(Of ixtelio.tabella_testata_documenti), agente As String, pdf As Boolean)
        ' Column names and types form the contract with the data set dtsetdocumenti2 in
        ' solleciti_pagamenti.rdlc; renaming one here without changing the report breaks the
        ' binding of the matching report field.
        Dim tb_doct As DataTable = New DataTable
        Dim dc_tipodoc As DataColumn = New DataColumn("tipodoc", GetType(System.String))
        tb_doct.Columns.Add(dc_tipodoc)
        Dim dcdata As DataColumn = New DataColumn("data", GetType(System.DateTime))
        tb_doct.Columns.Add(dcdata)
        Dim dc_n As DataColumn = New DataColumn("n", GetType(System.String))
        tb_doct.Columns.Add(dc_n)
        Dim dc_lett As DataColumn = New DataColumn("lett", GetType(System.String))
        tb_doct.Columns.Add(dc_lett)
        Dim dc_denom As DataColumn = New DataColumn("denom", GetType(System.String))
        tb_doct.Columns.Add(dc_denom)
        Dim dc_importo As DataColumn = New DataColumn("importo", GetType(System.Double))
        tb_doct.Columns.Add(dc_importo)
        Dim dc_pagato As DataColumn = New DataColumn("pagato", GetType(System.String))
        tb_doct.Columns.Add(dc_pagato)
        Dim dc_evaso As DataColumn = New DataColumn("evaso", GetType(System.String))
        tb_doct.Columns.Add(dc_evaso)
        Dim dc_totdoc As DataColumn = New DataColumn("totdoc", GetType(System.Double))
        tb_doct.Columns.Add(dc_totdoc)
        Dim dc_utile As DataColumn = New DataColumn("utile", GetType(System.Double))
        tb_doct.Columns.Add(dc_utile)
        Dim dc_utile_perc As DataColumn = New DataColumn("utileperc", GetType(System.Double))
        tb_doct.Columns.Add(dc_utile_perc)
        Dim dc_targa As DataColumn = New DataColumn("targa", GetType(System.String))
        tb_doct.Columns.Add(dc_targa)
        Dim dc_posizione As DataColumn = New DataColumn("posizione", GetType(System.String))
        tb_doct.Columns.Add(dc_posizione)
        Dim dc_impdapag As DataColumn = New DataColumn("impdapag", GetType(System.Double))
        tb_doct.Columns.Add(dc_impdapag)
        ' One row per document, kept in list order; the table applies no sorting or filtering of
        ' its own.
        For i As Integer = 0 To lst_documenti.Count - 1
            Dim row As DataRow = tb_doct.NewRow()
            row.Item("tipodoc") = lst_documenti(i).descrizione_tipodoc
            row.Item("data") = lst_documenti(i).data_documento
            row.Item("n") = lst_documenti(i).numero_documento
            row.Item("lett") = lst_documenti(i).lettera
            row.Item("denom") = lst_documenti(i).denominazione
            ' importo takes totale_documento, while totdoc and impdapag below both take
            ' totale_dovuto, so those two columns always hold the same value.
            row.Item("importo") = lst_documenti(i).totale_documento
            row.Item("pagato") = lst_documenti(i).pagato
            ' The evaso column is filled from the allega property, not from a property of the same
            ' name.
            row.Item("evaso") = lst_documenti(i).allega
            row.Item("totdoc") = lst_documenti(i).totale_dovuto
            ' Both profit columns are always zero in this print.
            row.Item("utile") = 0
            row.Item("utileperc") = 0
            ' Both plates are joined with one space, trailer first: AB123 and CD456 give 'AB123
            ' CD456'; when both are empty the cell holds a single space.
            row.Item("targa") = lst_documenti(i).targa_rimorchio & " " & lst_documenti(i).targa_motrice
            row.Item("posizione") = lst_documenti(i).posizione
            row.Item("impdapag") = lst_documenti(i).totale_dovuto
            tb_doct.Rows.Add(row)
        Next

        ' The viewer is configured fully before it is placed in any window, so the same instance
        ' can either be rendered to PDF or be shown in the preview.
        Dim rptdoc As ReportViewer = New ReportViewer()

        With rptdoc
            .ProcessingMode = ProcessingMode.Local
            ' Clearing first leaves only the table built above bound. The report path is resolved
            ' from the executable's folder, so the report subfolder must sit next to it, and the
            ' data source name must equal the data set name inside the .rdlc.
            .LocalReport.DataSources.Clear()

            'stampo l'anteprima del documento
            .LocalReport.ReportPath = Application.StartupPath & "\report\solleciti_pagamenti.rdlc"

            'se devo inserire dei parametri li metto qui

            .LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("dtsetdocumenti2", tb_doct))

            ' Parameters are set after this call; later refreshes and the Render call use the
            ' values set by then.
            .RefreshReport()

            ' Sender details come from the company record with id 1, loaded through
            ' manager_tabella_azienda with the shared connection string; the record returned by
            ' dettagli_record replaces the request object.
            Dim az_t As New ixtelio.tabella_azienda
            az_t.id_azienda = 1
            Dim maz_t As New ixtelio.manager_tabella_azienda(stringa_di_connesione)
            az_t = maz_t.dettagli_record(az_t)

            Dim rptParameter_mittente As New Microsoft.Reporting.WinForms.ReportParameter("mittente", az_t.denominazione)
            .LocalReport.SetParameters(rptParameter_mittente)
            rptParameter_mittente = Nothing

            ' The labels Tel, Fax and Cel. always appear, even when the matching company field is
            ' empty.
            rptParameter_mittente = New Microsoft.Reporting.WinForms.ReportParameter("sottomittente", "Tel " & az_t.telefono & " Fax " & az_t.fax & " Cel. " & az_t.cellulare)
            .LocalReport.SetParameters(rptParameter_mittente)
            rptParameter_mittente = Nothing

            rptParameter_mittente = New Microsoft.Reporting.WinForms.ReportParameter("email", "Email " & az_t.email)
            .LocalReport.SetParameters(rptParameter_mittente)
            rptParameter_mittente = Nothing

            ' vbCrLf puts agente on its own line under the salutation in the recipient block.
            rptParameter_mittente = New Microsoft.Reporting.WinForms.ReportParameter("destinatario", "Spett.le " & vbCrLf & agente)
            .LocalReport.SetParameters(rptParameter_mittente)
            rptParameter_mittente = Nothing

            ' DisplayName is also the default file name offered when exporting from the viewer
            ' toolbar.
            .LocalReport.DisplayName = "Sollecito"

            ' Print layout with percent zoom shows the pages as they will print.
            .SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
            .ZoomMode = Microsoft.Reporting.WinForms.ZoomMode.Percent

            .Dock = DockStyle.Fill
            .Visible = True
        End With
        ' PDF branch: rendering needs no window, so the preview is skipped and the viewer is
        ' disposed once the bytes are written.
        If pdf = True Then
            Dim bytes As Byte()
            Dim strpath As String = ""

            ' The output always goes to the same fixed path, so each PDF print replaces the
            ' previous one; the folder must already exist, since FileStream does not create
            ' directories.
            strpath = "C:\dratezo_basedati\documento.pdf"

            If System.IO.File.Exists(strpath) Then
                System.IO.File.Delete(strpath)
            End If

            ' Render returns the whole document in memory as a byte array, which is then written
            ' in a single call.
            bytes = rptdoc.LocalReport.Render("PDF")
            Dim stream As System.IO.FileStream = New FileStream("C:\dratezo_basedati\documento.pdf", FileMode.Create)

            stream.Write(bytes, 0, bytes.Length)
            stream.Close()

            stream.Dispose()

            rptdoc.Dispose()
        Else
            ' Preview branch: once added, the viewer belongs to the form's Controls, so disposing
            ' the form after ShowDialog returns also releases the viewer.
            Dim wnd As New view_anteprima
            wnd.Controls.Add(rptdoc)
            rptdoc.RefreshReport()
            wnd.WindowState = FormWindowState.Maximized
            wnd.ShowDialog()
            wnd.Dispose()
        End If

    End Sub


    ''' <summary>
    ''' Shows turnover for a year. analisiper chooses each row's label: mese takes the month field,
    ''' soggetto takes denominazione. With any other value the mese column stays null in every row,
    ''' leaving the labels empty while amounts are still filled.
    ''' </summary>
    Public Sub stampa_fatturato_testata(lst_documenti As List(Of ixtelio.tabella_testata_documenti), anno As Integer, analisiper As String)

        Dim tb_fatturato As DataTable = New DataTable
        Dim dc_mese As DataColumn = New DataColumn("mese", GetType(System.String))
        tb_fatturato.Columns.Add(dc_mese)
        Dim dc_fatturato As DataColumn = New DataColumn("fatturato", GetType(System.Double))
        tb_fatturato.Columns.Add(dc_fatturato)

        For i As Integer = 0 To lst_documenti.Count - 1
            Dim row As DataRow = tb_fatturato.NewRow()
            If analisiper = "mese" Then
                row.Item("mese") = lst_documenti(i).mese
            End If

            If analisiper = "soggetto" Then
                row.Item("mese") = lst_documenti(i).denominazione
            End If

            row.Item("fatturato") = lst_documenti(i).fatturato

            tb_fatturato.Rows.Add(row)

        Next

        Dim rptdoc As ReportViewer = New ReportViewer()

        With rptdoc
            .ProcessingMode = ProcessingMode.Local
            .LocalReport.DataSources.Clear()

            'stampo l'anteprima del documento
            .LocalReport.ReportPath = Application.StartupPath & "\report\rptfatturato.rdlc"

            'se devo inserire dei parametri li metto qui

            .LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("dtsetfatt", tb_fatturato))

            .RefreshReport()


            Dim rptParameter_mittente As New Microsoft.Reporting.WinForms.ReportParameter("rpanno", "Anno " & anno)
            .LocalReport.SetParameters(rptParameter_mittente)
            rptParameter_mittente = Nothing


            ' Refreshes again now that rpanno is set, so the processed report carries the year
            ' text, which is 'Anno ' followed by the digits of anno.
            .RefreshReport()

            .LocalReport.DisplayName = "Fatturato"

            .SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
            .ZoomMode = Microsoft.Reporting.WinForms.ZoomMode.Percent

            .Dock = DockStyle.Fill
            .Visible = True
        End With

        ' The window is modal, so this Sub returns only after the user closes the preview.
        Dim wnd As New view_anteprima
        wnd.Controls.Add(rptdoc)

        ' Refreshing after the viewer joins the form makes it render inside its host with Dock
        ' Fill applied.
        rptdoc.RefreshReport()

        wnd.WindowState = FormWindowState.Maximized
        wnd.ShowDialog()
    End Sub

    ''' <summary>
    ''' Variant of the turnover print that always labels rows by month and adds a totale parameter.
    ''' It reuses rptfatturato.rdlc and the dtsetfatt name, so both turnover Subs depend on the same
    ''' columns mese and fatturato.
    ''' </summary>
    Public Sub stampa_fatturato_righe(lst_documenti As List(Of ixtelio.tabella_testata_documenti), anno As Integer, totale As String)

        Dim tb_fatturato As DataTable = New DataTable
        Dim dc_mese As DataColumn = New DataColumn("mese", GetType(System.String))
        tb_fatturato.Columns.Add(dc_mese)
        Dim dc_fatturato As DataColumn = New DataColumn("fatturato", GetType(System.Double))
        tb_fatturato.Columns.Add(dc_fatturato)

        For i As Integer = 0 To lst_documenti.Count - 1
            Dim row As DataRow = tb_fatturato.NewRow()
            row.Item("mese") = lst_documenti(i).mese
            row.Item("fatturato") = lst_documenti(i).fatturato

            tb_fatturato.Rows.Add(row)

        Next

        Dim rptdoc As ReportViewer = New ReportViewer()

        With rptdoc
            .ProcessingMode = ProcessingMode.Local
            .LocalReport.DataSources.Clear()

            'stampo l'anteprima del documento
            .LocalReport.ReportPath = Application.StartupPath & "\report\rptfatturato.rdlc"

            'se devo inserire dei parametri li metto qui

            .LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("dtsetfatt", tb_fatturato))

            .RefreshReport()


            Dim rptParameter_mittente As New Microsoft.Reporting.WinForms.ReportParameter("rpanno", "Anno " & anno)
            .LocalReport.SetParameters(rptParameter_mittente)
            rptParameter_mittente = Nothing

            ' totale is passed through as the caller's string, so any number formatting must be
            ' done before the call.
            rptParameter_mittente = New Microsoft.Reporting.WinForms.ReportParameter("totale", totale)
            .LocalReport.SetParameters(rptParameter_mittente)
            rptParameter_mittente = Nothing


            .RefreshReport()

            .LocalReport.DisplayName = "Fatturato"

            .SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
            .ZoomMode = Microsoft.Reporting.WinForms.ZoomMode.Percent

            .Dock = DockStyle.Fill
            .Visible = True
        End With

        Dim wnd As New view_anteprima
        wnd.Controls.Add(rptdoc)

        rptdoc.RefreshReport()

        wnd.WindowState = FormWindowState.Maximized
        wnd.ShowDialog()
    End Sub

    ''' <summary>
    ''' Lists document lines for the Intrastat summary over the period described by dalal, which
    ''' reaches the report as plain text without any date parsing.
    ''' </summary>
    Public Sub stampa_riepilogo_intrastat(lst_rec As List(Of ixtelio.tabella_righe_documenti), ByVal dalal As String)
        Dim tb_rec As DataTable = New DataTable
        Dim tb_doc As DataColumn = New DataColumn("doc", GetType(System.String))
        tb_rec.Columns.Add(tb_doc)
        Dim tb_piva As DataColumn = New DataColumn("piva", GetType(System.String))
        tb_rec.Columns.Add(tb_piva)
        Dim tb_soggetto As DataColumn = New DataColumn("soggetto", GetType(System.String))
        tb_rec.Columns.Add(tb_soggetto)
        Dim tb_articolo As DataColumn = New DataColumn("articolo", GetType(System.String))
        tb_rec.Columns.Add(tb_articolo)
        Dim tb_nom As DataColumn = New DataColumn("nomeclatura", GetType(System.String))
        tb_rec.Columns.Add(tb_nom)
        ' qta is filled from peso_netto below, so the quantity column holds each line's net
        ' weight.
        Dim tb_qta As DataColumn = New DataColumn("qta", GetType(System.Double))
        tb_rec.Columns.Add(tb_qta)
        Dim tb_totale As DataColumn = New DataColumn("totale", GetType(System.Double))
        tb_rec.Columns.Add(tb_totale)

        For i As Integer = 0 To lst_rec.Count - 1
            Dim row As DataRow = tb_rec.NewRow()
            row.Item("doc") = lst_rec(i).tipo_documento
            row.Item("piva") = lst_rec(i).partita_iva
            row.Item("soggetto") = lst_rec(i).descrizione_anagrafica
            row.Item("articolo") = lst_rec(i).descrizione_articolo
            ' codice_nomeclatore fills the column named nomeclatura, the name the report binds to.
            row.Item("nomeclatura") = lst_rec(i).codice_nomeclatore
            row.Item("qta") = lst_rec(i).peso_netto
            ' totale takes the line's net amount, importo_netto.
            row.Item("totale") = lst_rec(i).importo_netto
            tb_rec.Rows.Add(row)
        Next

        Dim rptdoc As ReportViewer = New ReportViewer()

        With rptdoc
            .ProcessingMode = ProcessingMode.Local
            .LocalReport.DataSources.Clear()

            'stampo l'anteprima del documento
            .LocalReport.ReportPath = Application.StartupPath & "\report\rptintrastat.rdlc"

            'se devo inserire dei parametri li metto qui

            .LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("dtsetintra", tb_rec))

            .RefreshReport()

            ' dalal is forwarded unchanged as the report parameter of the same name.
            Dim rptParameter_mittente As New Microsoft.Reporting.WinForms.ReportParameter("dalal", dalal)
            .LocalReport.SetParameters(rptParameter_mittente)
            rptParameter_mittente = Nothing

            .RefreshReport()

            .LocalReport.DisplayName = "Riepilogo Intrastat"

            .SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
            .ZoomMode = Microsoft.Reporting.WinForms.ZoomMode.Percent

            .Dock = DockStyle.Fill
            .Visible = True
        End With

        Dim wnd As New view_anteprima
        wnd.Controls.Add(rptdoc)

        rptdoc.RefreshReport()

        wnd.WindowState = FormWindowState.Maximized
        wnd.ShowDialog()
    End Sub

    ''' <summary>
    ''' Prints code and description of each missing article for one document, whose reference
    ''' reaches the report through the prmrfdc parameter exactly as given.
    ''' </summary>
    Public Sub stampa_articoli_mancanti_1(lst_documenti As List(Of ixtelio.tabella_articoli_mancanti), documento As String)

        Dim tb_doct As DataTable = New DataTable
        Dim dc_codice As DataColumn = New DataColumn("codice", GetType(System.String))
        tb_doct.Columns.Add(dc_codice)
        Dim dc_descrizione As DataColumn = New DataColumn("descrizione", GetType(System.String))
        tb_doct.Columns.Add(dc_descrizione)

        For i As Integer = 0 To lst_documenti.Count - 1
            Dim row As DataRow = tb_doct.NewRow()
            row.Item("codice") = lst_documenti(i).codice
            row.Item("descrizione") = lst_documenti(i).descrizione

            tb_doct.Rows.Add(row)

        Next

        Dim rptdoc As ReportViewer = New ReportViewer()

        With rptdoc
            .ProcessingMode = ProcessingMode.Local
            .LocalReport.DataSources.Clear()

            'stampo l'anteprima del documento
            .LocalReport.ReportPath = Application.StartupPath & "\report\rptartmancanti.rdlc"

            'se devo inserire dei parametri li metto qui

            .LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("dtsetartmanc", tb_doct))

            .RefreshReport()


            ' prmrfdc is the parameter name the report declares; the value is the documento string
            ' from the caller.
            Dim rptParameter_mittente As New Microsoft.Reporting.WinForms.ReportParameter("prmrfdc", documento)
            .LocalReport.SetParameters(rptParameter_mittente)
            rptParameter_mittente = Nothing

            .RefreshReport()

            .LocalReport.DisplayName = "Articoli mancanti"

            .SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
            .ZoomMode = Microsoft.Reporting.WinForms.ZoomMode.Percent

            .Dock = DockStyle.Fill
            .Visible = True
        End With

        Dim wnd As New view_anteprima
        wnd.Controls.Add(rptdoc)

        rptdoc.RefreshReport()

        wnd.WindowState = FormWindowState.Maximized
        wnd.ShowDialog()
    End Sub

    Public Sub stampa_recipienti(lst_rec As List(Of ixtelio.tabella_recipienti), magazzino As String, giacenza As String)
        ' Unlike the other prints, all work runs inside Try. A failure while filling the table,
        ' reading the company record or processing the report shows its message in a critical box.
        ' The Sub then returns without a preview.
        Try
            Dim tb_rec As DataTable = New DataTable
            Dim tb_codrec As DataColumn = New DataColumn("recipiente", GetType(System.String))
            tb_rec.Columns.Add(tb_codrec)
            Dim tb_articolo As DataColumn = New DataColumn("articolo", GetType(System.String))
            tb_rec.Columns.Add(tb_articolo)
            Dim tb_origine As DataColumn = New DataColumn("origine", GetType(System.String))
            tb_rec.Columns.Add(tb_origine)
            Dim tb_tipologia As DataColumn = New DataColumn("tipologia", GetType(System.String))
            tb_rec.Columns.Add(tb_tipologia)
            Dim tb_annata As DataColumn = New DataColumn("annata", GetType(System.String))
            tb_rec.Columns.Add(tb_annata)
            Dim tb_capacita As DataColumn = New DataColumn("capacita", GetType(System.Double))
            tb_rec.Columns.Add(tb_capacita)
            Dim tb_disponibilita As DataColumn = New DataColumn("disponibilita", GetType(System.Double))
            tb_rec.Columns.Add(tb_disponibilita)
            Dim tb_dtuop As DataColumn = New DataColumn("dtuop", GetType(System.DateTime))
            tb_rec.Columns.Add(tb_dtuop)
            Dim tb_giac As DataColumn = New DataColumn("giac", GetType(System.Double))
            tb_rec.Columns.Add(tb_giac)
            Dim tb_um As DataColumn = New DataColumn("um", GetType(System.String))
            tb_rec.Columns.Add(tb_um)
            Dim tb_errore As DataColumn = New DataColumn("errore", GetType(System.String))
            tb_rec.Columns.Add(tb_errore)

            For i As Integer = 0 To lst_rec.Count - 1
                Dim row As DataRow = tb_rec.NewRow()
                row.Item("recipiente") = lst_rec(i).codice_recipiente
                row.Item("articolo") = lst_rec(i).descrizione_articolo
                ' origine is always an empty string in this print.
                row.Item("origine") = ""
                row.Item("tipologia") = lst_rec(i).descrizione_cultivar
                row.Item("annata") = lst_rec(i).annata
                row.Item("capacita") = lst_rec(i).capacita
                ' The property is named disponibilità with the accented letter, while the column
                ' it fills is disponibilita.
                row.Item("disponibilita") = lst_rec(i).disponibilità
                ' The last-operation date is copied only when IsDate accepts it; otherwise the
                ' cell stays DBNull, which the DateTime column allows, instead of failing on a
                ' value it cannot convert.
                If IsDate(lst_rec(i).data_ultima_operazione) = True Then
                    row.Item("dtuop") = lst_rec(i).data_ultima_operazione
                End If
                ' giac takes the container's giacenza, while capacita and disponibilita above
                ' carry its capacity figures.
                row.Item("giac") = lst_rec(i).giacenza
                row.Item("um") = lst_rec(i).um
                row.Item("errore") = lst_rec(i).tipo_errore
                tb_rec.Rows.Add(row)

            Next

            Dim rptdoc As ReportViewer = New ReportViewer()

            With rptdoc
                .ProcessingMode = ProcessingMode.Local
                .LocalReport.DataSources.Clear()

                'stampo l'anteprima del documento
                .LocalReport.ReportPath = Application.StartupPath & "\report\recipienti.rdlc"

                'se devo inserire dei parametri li metto qui

                .LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("dtsetrec", tb_rec))

                .RefreshReport()

                ' One header string joins warehouse and stock date: magazzino M1 and giacenza X
                ' give 'Magazzino: M1 - Giacenza al: X'.
                Dim rptPar As New Microsoft.Reporting.WinForms.ReportParameter("giacenzaal", "Magazzino: " & magazzino & " - Giacenza al: " & giacenza)
                .LocalReport.SetParameters(rptPar)
                rptPar = Nothing

                ' Same company lookup as the reminder print, id 1 through manager_tabella_azienda,
                ' here used only for decimali_qta.
                Dim maz As New ixtelio.manager_tabella_azienda(stringa_di_connesione)
                Dim taz As New ixtelio.tabella_azienda
                taz.id_azienda = 1
                taz = maz.dettagli_record(taz)

                ' decimali_qta falls back to 0 when it is not numeric, so the report always
                ' receives a digit string for this parameter; a stored 3 is passed as '3'.
                If IsNumeric(taz.decimali_qta) = False Then
                    taz.decimali_qta = 0
                End If

                rptPar = New Microsoft.Reporting.WinForms.ReportParameter("decimali_qta", CStr(taz.decimali_qta))
                .LocalReport.SetParameters(rptPar)
                rptPar = Nothing

                ' The final refresh before display processes the report with both parameters in
                ' place.
                .RefreshReport()

                .LocalReport.DisplayName = "Recipienti"

                .SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
                .ZoomMode = Microsoft.Reporting.WinForms.ZoomMode.Percent

                .Dock = DockStyle.Fill
                .Visible = True
            End With

            ' Modal preview: the Sub returns only after the user closes the window.
            Dim wnd As New view_anteprima
            wnd.Controls.Add(rptdoc)

            rptdoc.RefreshReport()

            wnd.WindowState = FormWindowState.Maximized
            wnd.ShowDialog()
        Catch ex As Exception
            ' Only the message text is shown and the exception is not rethrown, so the caller
            ' continues normally after the box is closed.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

End Module
