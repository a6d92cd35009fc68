' Opens print previews for packaging stock, composition, fund, warehouse and packaging-by-position
' summaries. Each public Sub copies its input, either a typed list or the cells of a DataGridView,
' into a new DataTable whose column names are the fields that a local RDLC file expects. It binds
' that table under a fixed data source name, sometimes sets one string report parameter, and docks
' the ReportViewer inside a maximized view_anteprima shown modally. The Subs share no state, and
' each one creates and disposes its own viewer and form.
Imports ixtelio
Imports ixtelio.Module1
Imports System.Data.OleDb
Imports Newtonsoft.Json

Partial Module Module1
    ''' <summary>
    ''' Builds the packaging stock report, one row per list element in list order. An empty list
    ''' still opens the preview, with no detail rows, and a Nothing list fails at Count.
    ''' </summary>
    Public Sub stampa_imballi(ByVal lst_documenti As List(Of tabella_imballi))
        Dim dt As New DataTable
        Dim dtcol0 As New DataColumn("denominazione", GetType(String))
        dt.Columns.Add(dtcol0)
        Dim dtcol1 As New DataColumn("giacenza", GetType(Double))
        dt.Columns.Add(dtcol1)
        Dim dtcol2 As New DataColumn("scorta", GetType(Double))
        dt.Columns.Add(dtcol2)
        Dim dtcol3 As New DataColumn("fornitore", GetType(String))
        dt.Columns.Add(dtcol3)
        For i As Integer = 0 To lst_documenti.Count - 1 Step 1
            Dim dr As DataRow = dt.NewRow
            ' Values are written by column name, and the report binds by those names, not by
            ' column position, so renaming a column here breaks the matching field in
            ' rpt_imballi.rdlc.
            dr.Item("denominazione") = lst_documenti(i).descrizione_imballo
            dr.Item("giacenza") = lst_documenti(i).giacenza
            dr.Item("scorta") = lst_documenti(i).scorta_minima
            dr.Item("fornitore") = lst_documenti(i).descrizione_fornitore
            dt.Rows.Add(dr)
        Next
        Dim rpt As New Microsoft.Reporting.WinForms.ReportViewer()
        With rpt
            .ProcessingMode = Microsoft.Reporting.WinForms.ProcessingMode.Local
            .LocalReport.DataSources.Clear()
            ' The report file is resolved relative to the executable's folder, so the report
            ' subfolder must be deployed next to the program.
            .LocalReport.ReportPath = Application.StartupPath & "\report\rpt_imballi.rdlc"
            ' The name "dtsetimballi" must equal the dataset name declared in the RDLC, or the
            ' viewer has no data to bind that dataset to.
            .LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("dtsetimballi", dt))
            .RefreshReport()
            .RefreshReport()
            .LocalReport.DisplayName = "Imballi"
            .SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
            .ZoomMode = Microsoft.Reporting.WinForms.ZoomMode.PageWidth
            .Dock = DockStyle.Fill
            .Visible = True
        End With
        ' ShowDialog blocks until the user closes the preview. Disposing the form afterwards also
        ' disposes the ReportViewer, because it was added to the form's Controls.
        Dim vis As view_anteprima = New view_anteprima()
        vis.Controls.Add(rpt)
        rpt.RefreshReport()
        vis.WindowState = FormWindowState.Maximized
        vis.ShowDialog()
        vis.Dispose()
    End Sub
    ''' <summary>
    ''' Copies a grid shown on screen by cell position: the first five columns must hold, in order,
    ''' subject, document, item, quantity and percentage. The free text in dati reaches the report
    ''' only through the parameter "dettagliop".
    ''' </summary>
    Public Sub stampa_composizione(ByVal dtgr As DataGridView, ByVal dati As String)
        Dim dt As New DataTable
        Dim dtcol0 As New DataColumn("soggetto", GetType(String))
        dt.Columns.Add(dtcol0)
        Dim dtcol1 As New DataColumn("doc", GetType(String))
        dt.Columns.Add(dtcol1)
        Dim dtcol2 As New DataColumn("articolo", GetType(String))
        dt.Columns.Add(dtcol2)
        Dim dtcol3 As New DataColumn("qta", GetType(Double))
        dt.Columns.Add(dtcol3)
        Dim dtcol4 As New DataColumn("perc", GetType(Double))
        dt.Columns.Add(dtcol4)
        ' RowCount includes the empty new-row placeholder when the grid allows adding rows, so
        ' that row is copied as well.
        For i As Integer = 0 To dtgr.RowCount - 1 Step 1
            Dim dr As DataRow = dt.NewRow
            dr.Item("soggetto") = dtgr(0, i).Value
            dr.Item("doc") = dtgr(1, i).Value
            dr.Item("articolo") = dtgr(2, i).Value
            ' The qta and perc columns are typed Double, so the DataRow converts the cell value
            ' here. Text that cannot be converted to a number raises an exception before any
            ' preview opens.
            dr.Item("qta") = dtgr(3, i).Value
            dr.Item("perc") = dtgr(4, i).Value
            dt.Rows.Add(dr)
        Next
        Dim rpt As New Microsoft.Reporting.WinForms.ReportViewer()
        With rpt
            .ProcessingMode = Microsoft.Reporting.WinForms.ProcessingMode.Local
            .LocalReport.DataSources.Clear()
            .LocalReport.ReportPath = Application.StartupPath & "\report\rpt_composizione.rdlc"
            .LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("dtsetcomp", dt))
            .RefreshReport()
            ' The parameter is set after the data source is bound. Its name must be a parameter
            ' declared in rpt_composizione.rdlc, otherwise SetParameters raises an error.
            Dim parameters As Microsoft.Reporting.WinForms.ReportParameter = New Microsoft.Reporting.WinForms.ReportParameter("dettagliop", dati)
            .LocalReport.SetParameters(parameters)
            .RefreshReport()
            .LocalReport.DisplayName = "Composizione"
            .SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
            .ZoomMode = Microsoft.Reporting.WinForms.ZoomMode.PageWidth
            .Dock = DockStyle.Fill
            .Visible = True
        End With
        Dim vis As view_anteprima = New view_anteprima()
        vis.Controls.Add(rpt)
        rpt.RefreshReport()
        vis.WindowState = FormWindowState.Maximized
        vis.ShowDialog()
        vis.Dispose()
    End Sub
    ''' <summary>
    ''' Builds the fund summary from tabella_righe_fondi rows. Each record becomes one row with fund
    ''' code, document date, number, letter, crate count and quantity, and the preview is titled
    ''' "Riepilogo squadre".
    ''' </summary>
    Public Sub stampa_riepilogo_fondi(ByVal lst_documenti As List(Of tabella_righe_fondi))
        Dim dt As New DataTable
        Dim dtcol0 As New DataColumn("fondo", GetType(String))
        dt.Columns.Add(dtcol0)
        ' "dt" here is only a column name and is unrelated to the local DataTable variable of the
        ' same name.
        Dim dtcol1 As New DataColumn("dt", GetType(Date))
        dt.Columns.Add(dtcol1)
        ' The column is Integer, so numero_documento is converted on assignment. For example, 12
        ' stays 12, while a value outside the Int32 range raises an error.
        Dim dtcol3 As New DataColumn("n", GetType(Integer))
        dt.Columns.Add(dtcol3)
        Dim dtcol4 As New DataColumn("l", GetType(String))
        dt.Columns.Add(dtcol4)
        Dim dtcol5 As New DataColumn("cas", GetType(Double))
        dt.Columns.Add(dtcol5)
        ' Columns are added in the order fondo, dt, n, l, cas, qta. The dtcol suffixes do not
        ' follow that order, which has no effect because the report reads fields by name.
        Dim dtcol2 As New DataColumn("qta", GetType(Double))
        dt.Columns.Add(dtcol2)
        For i As Integer = 0 To lst_documenti.Count - 1 Step 1
            Dim dr As DataRow = dt.NewRow
            dr.Item("fondo") = lst_documenti(i).codice_fondo
            dr.Item("dt") = lst_documenti(i).data_documento
            dr.Item("n") = lst_documenti(i).numero_documento
            dr.Item("l") = lst_documenti(i).lettera
            dr.Item("cas") = lst_documenti(i).casse
            dr.Item("qta") = lst_documenti(i).qta
            dt.Rows.Add(dr)
        Next
        Dim rpt As New Microsoft.Reporting.WinForms.ReportViewer()
        With rpt
            .ProcessingMode = Microsoft.Reporting.WinForms.ProcessingMode.Local
            .LocalReport.DataSources.Clear()
            .LocalReport.ReportPath = Application.StartupPath & "\report\riep_fondi.rdlc"
            .LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("dtsetrpfd", dt))
            .RefreshReport()
            .LocalReport.DisplayName = "Riepilogo squadre"
            .SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
            .ZoomMode = Microsoft.Reporting.WinForms.ZoomMode.PageWidth
            .Dock = DockStyle.Fill
            .Visible = True
        End With
        Dim vis As view_anteprima = New view_anteprima()
        vis.Controls.Add(rpt)
        rpt.RefreshReport()
        vis.WindowState = FormWindowState.Maximized
        vis.ShowDialog()
        vis.Dispose()
    End Sub
    ''' <summary>
    ''' Builds the warehouse movement summary with load and unload totals per subject. dalal is
    ''' passed unchanged to the report parameter "dalal", and imb selects which description fills
    ''' the art column.
    ''' </summary>
    Public Sub stampa_riepilogo_magazzino(ByVal lst_documenti As List(Of tabella_movimenti_magazzino), ByVal dalal As String, ByVal imb As Boolean)
        Dim dt As New DataTable
        Dim dtcol1 As New DataColumn("sogg", GetType(String))
        dt.Columns.Add(dtcol1)
        Dim dtcol2 As New DataColumn("art", GetType(String))
        dt.Columns.Add(dtcol2)
        Dim dtcol5 As New DataColumn("tip", GetType(String))
        dt.Columns.Add(dtcol5)
        Dim dtcol3 As New DataColumn("carico", GetType(Double))
        dt.Columns.Add(dtcol3)
        Dim dtcol4 As New DataColumn("scarico", GetType(Double))
        dt.Columns.Add(dtcol4)
        For i As Integer = 0 To lst_documenti.Count - 1 Step 1
            Dim dr As DataRow = dt.NewRow
            dr.Item("sogg") = lst_documenti(i).denominazione_anagrafica
            ' When imb is False the row shows the article description. When it is True it shows
            ' the packaging description, so the same report layout serves both articles and
            ' packaging.
            If imb = False Then
                dr.Item("art") = lst_documenti(i).descrizione_articolo
            Else
                dr.Item("art") = lst_documenti(i).descrizione_imballo
            End If
            ' The tip column always takes the cultivar description, whichever branch filled art.
            dr.Item("tip") = lst_documenti(i).descrizione_cultivar
            dr.Item("carico") = lst_documenti(i).carico
            dr.Item("scarico") = lst_documenti(i).scarico
            dt.Rows.Add(dr)
        Next
        Dim rpt As New Microsoft.Reporting.WinForms.ReportViewer()
        With rpt
            .ProcessingMode = Microsoft.Reporting.WinForms.ProcessingMode.Local
            .LocalReport.DataSources.Clear()
            .LocalReport.ReportPath = Application.StartupPath & "\report\riep_mag.rdlc"
            .LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("dtsetriepmag", dt))
            ' Here the parameter is set before the single RefreshReport, so the first render
            ' already carries the dalal text.
            Dim parameters As Microsoft.Reporting.WinForms.ReportParameter = New Microsoft.Reporting.WinForms.ReportParameter("dalal", dalal)
            .LocalReport.SetParameters(parameters)
            .RefreshReport()
            .LocalReport.DisplayName = "Riepilogo magazzino"
            .SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
            .ZoomMode = Microsoft.Reporting.WinForms.ZoomMode.PageWidth
            .Dock = DockStyle.Fill
            .Visible = True
        End With
        Dim vis As view_anteprima = New view_anteprima()
        vis.Controls.Add(rpt)
        rpt.RefreshReport()
        vis.WindowState = FormWindowState.Maximized
        vis.ShowDialog()
        vis.Dispose()
    End Sub
    ''' <summary>
    ''' Builds the packaging movements listed by storage position, one row per document line with
    ''' date, number, letter, subject, plate, article, type, packaging, pallets, packages and
    ''' position. dalal is shown through the report parameter "dalal".
    ''' </summary>
    Public Sub stampa_movimenti_imballaggi_per_posizione(ByVal lst_documenti As List(Of tabella_righe_documenti), ByVal dalal As String)
        Dim dt As New DataTable
        Dim dtcol0 As New DataColumn("data", GetType(Date))
        dt.Columns.Add(dtcol0)
        ' The "n" column is created here but added after "causale", so the table's column order is
        ' data, causale, n, lett and so on. That order does not matter to the report, which binds
        ' by name.
        Dim dtcol6 As New DataColumn("n", GetType(Integer))
        Dim dtcol1 As New DataColumn("causale", GetType(String))
        dt.Columns.Add(dtcol1)
        dt.Columns.Add(dtcol6)
        Dim dtcol7 As New DataColumn("lett", GetType(String))
        dt.Columns.Add(dtcol7)
        Dim dtcol2 As New DataColumn("sogg", GetType(String))
        dt.Columns.Add(dtcol2)
        Dim dtcol8 As New DataColumn("targa", GetType(String))
        dt.Columns.Add(dtcol8)
        Dim dtcol4 As New DataColumn("art", GetType(String))
        dt.Columns.Add(dtcol4)
        Dim dtcol5 As New DataColumn("tip", GetType(String))
        dt.Columns.Add(dtcol5)
        Dim dtcol9 As New DataColumn("imb", GetType(String))
        dt.Columns.Add(dtcol9)
        ' Pallets are typed Integer, while "col" is typed String, so the colli value is stored as
        ' its text form.
        Dim dtcol11 As New DataColumn("ped", GetType(Integer))
        dt.Columns.Add(dtcol11)
        Dim dtcol3 As New DataColumn("col", GetType(String))
        dt.Columns.Add(dtcol3)
        Dim dtcol10 As New DataColumn("pos", GetType(String))
        dt.Columns.Add(dtcol10)
        For i As Integer = 0 To lst_documenti.Count - 1 Step 1
            Dim dr As DataRow = dt.NewRow
            dr.Item("data") = lst_documenti(i).data
            dr.Item("n") = lst_documenti(i).numero
            dr.Item("lett") = lst_documenti(i).lettera
            dr.Item("sogg") = lst_documenti(i).descrizione_anagrafica
            dr.Item("targa") = lst_documenti(i).targa
            dr.Item("art") = lst_documenti(i).descrizione_articolo
            dr.Item("tip") = lst_documenti(i).tipologia
            dr.Item("imb") = lst_documenti(i).descrizione_imballo
            dr.Item("ped") = lst_documenti(i).pedane
            dr.Item("col") = lst_documenti(i).colli
            dr.Item("pos") = lst_documenti(i).posizione
            dt.Rows.Add(dr)
        Next
        Dim rpt As New Microsoft.Reporting.WinForms.ReportViewer()
        With rpt
            .ProcessingMode = Microsoft.Reporting.WinForms.ProcessingMode.Local
            .LocalReport.DataSources.Clear()
            .LocalReport.ReportPath = Application.StartupPath & "\report\riep_imb_pos.rdlc"
            ' "dtsetrieppos" must match the dataset name in riep_imb_pos.rdlc, just as each other
            ' Sub pairs its own dataset name with its own report file.
            .LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("dtsetrieppos", dt))
            Dim parameters As Microsoft.Reporting.WinForms.ReportParameter = New Microsoft.Reporting.WinForms.ReportParameter("dalal", dalal)
            .LocalReport.SetParameters(parameters)
            .RefreshReport()
            .LocalReport.DisplayName = "Riepilogo imballi per posizione"
            .SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
            .ZoomMode = Microsoft.Reporting.WinForms.ZoomMode.PageWidth
            .Dock = DockStyle.Fill
            .Visible = True
        End With
        ' The same modal preview pattern as the other Subs applies: control returns to the caller
        ' only after the window is closed, and the form and viewer are released at that point.
        Dim vis As view_anteprima = New view_anteprima()
        vis.Controls.Add(rpt)
        rpt.RefreshReport()
        vis.WindowState = FormWindowState.Maximized
        vis.ShowDialog()
        vis.Dispose()
    End Sub
End Module
