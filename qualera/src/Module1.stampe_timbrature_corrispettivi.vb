' Builds print previews for attendance punches, receipts, document-line statistics and packaging
' balances. Each public routine copies a list of records into a DataTable whose column names match
' the fields of an RDLC report. It then points a local-mode ReportViewer at that report file in
' the application's report folder, binds the table under the dataset name the report expects, and
' passes at most one text parameter. The viewer is shown docked in a maximized modal
' view_anteprima form. The routines share no state: each call creates and disposes its own table,
' viewer and form, and returns only when the user closes the preview.
Imports Microsoft.Reporting.WinForms
Imports System.Data.OleDb
Imports System.Deployment.Application
Imports ixtelio

Imports iTextSharp.text
Imports iTextSharp.text.pdf

Imports System.Drawing.Printing


Imports System.Xml.Serialization
Imports System.Data.SqlClient

Partial Module Module1
    ''' <summary>
    ''' Shows the summary punch report. There is one row per record, with up to four entry/exit
    ''' pairs and the employee name, and infm goes into the report parameter "info" of
    ''' Copy_rpttimbrature.rdlc.
    ''' </summary>
    Public Sub stampa_timbrature_riepilogo(ByVal lst_documenti As List(Of tabella_timbratura_dipendenti), ByVal infm As String)
        ' The column names and types must match the fields of the report dataset "dtsettimb". All
        ' punch columns are typed Date, so each cell holds a date/time value or stays DBNull.
        Dim dt_schede As New DataTable
        Dim dc_data As New DataColumn("data", GetType(Date))
        dt_schede.Columns.Add(dc_data)
        Dim dc_entrata1 As New DataColumn("e1", GetType(Date))
        dt_schede.Columns.Add(dc_entrata1)
        Dim dc_uscita1 As New DataColumn("u1", GetType(Date))
        dt_schede.Columns.Add(dc_uscita1)
        Dim dc_uscita2 As New DataColumn("e2", GetType(Date))
        dt_schede.Columns.Add(dc_uscita2)
        Dim dc_uscita22 As New DataColumn("u2", GetType(Date))
        dt_schede.Columns.Add(dc_uscita22)
        Dim dc_uscita3 As New DataColumn("e3", GetType(Date))
        dt_schede.Columns.Add(dc_uscita3)
        Dim dc_uscita33 As New DataColumn("u3", GetType(Date))
        dt_schede.Columns.Add(dc_uscita33)
        Dim dc_uscita4 As New DataColumn("e4", GetType(Date))
        dt_schede.Columns.Add(dc_uscita4)
        Dim dc_uscita44 As New DataColumn("u4", GetType(Date))
        dt_schede.Columns.Add(dc_uscita44)
        Dim dc_dip As New DataColumn("dip", GetType(String))
        dt_schede.Columns.Add(dc_dip)

        ' w is fixed at 0, so the loop covers the whole list. An empty list adds no rows, but the
        ' preview still opens showing an empty report.
        Dim w As Integer = 0
        For i = w To lst_documenti.Count - 1
            Dim dr_scheda As DataRow = dt_schede.NewRow
            ' The day is copied without the IsDate check used for the punches, so data must
            ' already convert to Date or the typed column throws.
            dr_scheda("data") = lst_documenti(i).data

            ' IsDate accepts Date values and strings that parse as a date or time. Anything else,
            ' such as an empty string, skips the assignment and leaves e1 as DBNull, which the
            ' report shows as a blank cell.
            If IsDate(lst_documenti(i).entrata_1) = True Then
                dr_scheda("e1") = lst_documenti(i).entrata_1
            End If

            If IsDate(lst_documenti(i).uscita_1) = True Then
                dr_scheda("u1") = lst_documenti(i).uscita_1
            End If

            If IsDate(lst_documenti(i).entrata_2) = True Then
                ' From the second pair on, the value is assigned as its ToString text, and the
                ' Date-typed column converts that text back to a Date when it is stored.
                dr_scheda("e2") = lst_documenti(i).entrata_2.ToString()
            End If

            If IsDate(lst_documenti(i).uscita_2) = True Then
                dr_scheda("u2") = lst_documenti(i).uscita_2.ToString()
            End If

            If IsDate(lst_documenti(i).entrata_3) = True Then
                dr_scheda("e3") = lst_documenti(i).entrata_3.ToString()
            End If

            If IsDate(lst_documenti(i).uscita_3) = True Then
                dr_scheda("u3") = lst_documenti(i).uscita_3.ToString()
            End If

            If IsDate(lst_documenti(i).entrata_4) = True Then
                dr_scheda("e4") = lst_documenti(i).entrata_4.ToString()
            End If

            If IsDate(lst_documenti(i).uscita_4) = True Then
                dr_scheda("u4") = lst_documenti(i).uscita_4.ToString()
            End If

            ' dip is the only String column. It is the only column this routine has that
            ' stampa_timbrature does not.
            dr_scheda("dip") = lst_documenti(i).denominazione_dipendente

            ' NewRow only creates a detached row that has the table's schema. Without Rows.Add,
            ' the row would never reach the report.
            dt_schede.Rows.Add(dr_scheda)
        Next

        'crea la finestra di dialogo e la visualizza
        Dim rptr_anteprima_stampa As New ReportViewer
        With rptr_anteprima_stampa
            .ProcessingMode = ProcessingMode.Local
            ' The viewer is new, so the collection is empty. Clearing it guarantees that only the
            ' table added below is bound.
            .LocalReport.DataSources.Clear()

            ' The path is built from the executable's folder, so Copy_rpttimbrature.rdlc must be
            ' deployed in a report subfolder next to it. Report processing fails if the file is
            ' absent.
            .LocalReport.ReportPath = Application.StartupPath & "\report\" & "Copy_rpttimbrature.rdlc"
            ' "dtsettimb" must equal the dataset name declared in the RDLC. With a different name,
            ' the report finds no data for its dataset.
            .LocalReport.DataSources.Add(New ReportDataSource("dtsettimb", dt_schede))

            .RefreshReport()
            ' "info" must be a parameter declared in the report definition. SetParameters raises
            ' an error for a name the report does not declare.
            Dim par1 As New ReportParameter("info", infm)
            .LocalReport.SetParameters(par1)
            par1 = Nothing
            .RefreshReport()

            ' The display name is the default file name the viewer offers when the user exports
            ' the report.
            .LocalReport.DisplayName = "Riepilogo"

            ' Print layout shows paginated pages as they will print. PageWidth zoom scales each
            ' page to the window width, and Fill docking makes the viewer take the whole client
            ' area.
            .SetDisplayMode(DisplayMode.PrintLayout)
            .ZoomMode = ZoomMode.PageWidth
            .Dock = DockStyle.Fill

            .Visible = True
        End With

        ' The viewer is added to the form's Controls, so the form owns it from here on.
        Dim fnr_view As New view_anteprima 'form che eredita da un form base
        fnr_view.Controls.Add(rptr_anteprima_stampa)
        rptr_anteprima_stampa.RefreshReport()
        fnr_view.WindowState = FormWindowState.Maximized
        ' ShowDialog blocks until the user closes the preview, so the routine returns only after
        ' that.
        fnr_view.ShowDialog()
        ' A form shown with ShowDialog is not disposed on close. Disposing it here also disposes
        ' the child ReportViewer together with its local report.
        fnr_view.Dispose()

    End Sub

    ''' <summary>
    ''' Shows the detailed punch report, rpttimbrature.rdlc. It has the same punch columns as the
    ''' summary plus ord, str and ass, and no employee name. It binds under the same dataset name
    ''' "dtsettimb", so the two RDLC files read tables with the same name but different columns.
    ''' </summary>
    Public Sub stampa_timbrature(ByVal lst_documenti As List(Of tabella_timbratura_dipendenti), ByVal infm As String)
        Dim dt_schede As New DataTable
        Dim dc_data As New DataColumn("data", GetType(Date))
        dt_schede.Columns.Add(dc_data)
        Dim dc_entrata1 As New DataColumn("e1", GetType(Date))
        dt_schede.Columns.Add(dc_entrata1)
        Dim dc_uscita1 As New DataColumn("u1", GetType(Date))
        dt_schede.Columns.Add(dc_uscita1)
        Dim dc_uscita2 As New DataColumn("e2", GetType(Date))
        dt_schede.Columns.Add(dc_uscita2)
        Dim dc_uscita22 As New DataColumn("u2", GetType(Date))
        dt_schede.Columns.Add(dc_uscita22)
        Dim dc_uscita3 As New DataColumn("e3", GetType(Date))
        dt_schede.Columns.Add(dc_uscita3)
        Dim dc_uscita33 As New DataColumn("u3", GetType(Date))
        dt_schede.Columns.Add(dc_uscita33)
        Dim dc_uscita4 As New DataColumn("e4", GetType(Date))
        dt_schede.Columns.Add(dc_uscita4)
        Dim dc_uscita44 As New DataColumn("u4", GetType(Date))
        dt_schede.Columns.Add(dc_uscita44)
        ' The ordinary, overtime and absence columns are typed Date, so these amounts travel as
        ' date/time values rather than as numbers. The report must treat them that way.
        Dim dc_ord As New DataColumn("ord", GetType(Date))
        dt_schede.Columns.Add(dc_ord)
        Dim dc_str As New DataColumn("str", GetType(Date))
        dt_schede.Columns.Add(dc_str)
        Dim dc_ass As New DataColumn("ass", GetType(Date))
        dt_schede.Columns.Add(dc_ass)

        Dim w As Integer = 0
        For i = w To lst_documenti.Count - 1
            Dim dr_scheda As DataRow = dt_schede.NewRow
            dr_scheda("data") = lst_documenti(i).data

            If IsDate(lst_documenti(i).entrata_1) = True Then
                dr_scheda("e1") = lst_documenti(i).entrata_1
            End If

            If IsDate(lst_documenti(i).uscita_1) = True Then
                dr_scheda("u1") = lst_documenti(i).uscita_1
            End If

            If IsDate(lst_documenti(i).entrata_2) = True Then
                dr_scheda("e2") = lst_documenti(i).entrata_2.ToString()
            End If

            If IsDate(lst_documenti(i).uscita_2) = True Then
                dr_scheda("u2") = lst_documenti(i).uscita_2.ToString()
            End If

            If IsDate(lst_documenti(i).entrata_3) = True Then
                dr_scheda("e3") = lst_documenti(i).entrata_3.ToString()
            End If

            If IsDate(lst_documenti(i).uscita_3) = True Then
                dr_scheda("u3") = lst_documenti(i).uscita_3.ToString()
            End If

            If IsDate(lst_documenti(i).entrata_4) = True Then
                dr_scheda("e4") = lst_documenti(i).entrata_4.ToString()
            End If

            If IsDate(lst_documenti(i).uscita_4) = True Then
                dr_scheda("u4") = lst_documenti(i).uscita_4.ToString()
            End If

            ' Like the punches, each amount is copied only when IsDate accepts it. A value IsDate
            ' rejects leaves the cell empty instead of raising an error.
            If IsDate(lst_documenti(i).ordinarie) = True Then
                dr_scheda("ord") = lst_documenti(i).ordinarie.ToString()
            End If

            If IsDate(lst_documenti(i).straordinarie) = True Then
                dr_scheda("str") = lst_documenti(i).straordinarie.ToString()
            End If

            If IsDate(lst_documenti(i).assenza) = True Then
                dr_scheda("ass") = lst_documenti(i).assenza.ToString()
            End If

            ' The row is appended only after all optional cells have been filled. Cells that were
            ' never assigned stay DBNull.
            dt_schede.Rows.Add(dr_scheda)
        Next

        'crea la finestra di dialogo e la visualizza
        Dim rptr_anteprima_stampa As New ReportViewer
        ' Same viewer setup as the summary report. Only the report file, display name and the
        ' columns the table carries differ.
        With rptr_anteprima_stampa
            .ProcessingMode = ProcessingMode.Local
            .LocalReport.DataSources.Clear()

            .LocalReport.ReportPath = Application.StartupPath & "\report\" & "rpttimbrature.rdlc"
            .LocalReport.DataSources.Add(New ReportDataSource("dtsettimb", dt_schede))

            .RefreshReport()
            Dim par1 As New ReportParameter("info", infm)
            .LocalReport.SetParameters(par1)
            par1 = Nothing
            .RefreshReport()

            .LocalReport.DisplayName = "Timbrature dipendenti"

            .SetDisplayMode(DisplayMode.PrintLayout)
            .ZoomMode = ZoomMode.PageWidth
            .Dock = DockStyle.Fill

            .Visible = True
        End With

        Dim fnr_view As New view_anteprima 'form che eredita da un form base
        fnr_view.Controls.Add(rptr_anteprima_stampa)
        rptr_anteprima_stampa.RefreshReport()
        fnr_view.WindowState = FormWindowState.Maximized
        fnr_view.ShowDialog()
        fnr_view.Dispose()

    End Sub

    ''' <summary>
    ''' Shows the receipts report rptcorrispettivi.rdlc. There is one row per record with payment
    ''' description, amount, type, income and outgoing, and the caller's tot text goes into the
    ''' parameter "tot".
    ''' </summary>
    Public Sub stampa_corrispettivi(ByVal lst_documenti As List(Of tabella_corrispettivi), ByVal tot As String)
        Dim dt_schede As New DataTable
        Dim dc_data As New DataColumn("data", GetType(Date))
        dt_schede.Columns.Add(dc_data)
        Dim dc_banca As New DataColumn("banca", GetType(String))
        dt_schede.Columns.Add(dc_banca)
        ' importo, entrate and uscite are Double columns filled without any check. The source
        ' values must convert to Double, or the assignment throws before the preview opens.
        Dim dc_importo As New DataColumn("importo", GetType(Double))
        dt_schede.Columns.Add(dc_importo)
        Dim dc_tipo As New DataColumn("tipo", GetType(String))
        dt_schede.Columns.Add(dc_tipo)
        Dim dc_entrate As New DataColumn("entrate", GetType(Double))
        dt_schede.Columns.Add(dc_entrate)
        Dim dc_uscite As New DataColumn("uscite", GetType(Double))
        dt_schede.Columns.Add(dc_uscite)

        Dim w As Integer = 0
        For i = w To lst_documenti.Count - 1
            Dim dr_scheda As DataRow = dt_schede.NewRow
            ' Formatting the date as day/month/year text and storing it in a Date column drops the
            ' time of day. The column converts the text back, so every row carries the date at
            ' midnight.
            dr_scheda("data") = lst_documenti(i).data.ToString("dd/MM/yyyy")
            ' The column is named banca, but it is filled from the payment description. The report
            ' field must use the name banca.
            dr_scheda("banca") = lst_documenti(i).descrizione_pagamento
            dr_scheda("importo") = lst_documenti(i).importo
            dr_scheda("tipo") = lst_documenti(i).descrizione_tipo_corr
            dr_scheda("entrate") = lst_documenti(i).entrate
            dr_scheda("uscite") = lst_documenti(i).uscite

            dt_schede.Rows.Add(dr_scheda)
        Next

        'crea la finestra di dialogo e la visualizza
        Dim rptr_anteprima_stampa As New ReportViewer
        With rptr_anteprima_stampa
            .ProcessingMode = ProcessingMode.Local
            .LocalReport.DataSources.Clear()

            .LocalReport.ReportPath = Application.StartupPath & "\report\" & "rptcorrispettivi.rdlc"
            ' The dataset name here is "dtsetcorrispettivi", which must match the name declared
            ' inside rptcorrispettivi.rdlc.
            .LocalReport.DataSources.Add(New ReportDataSource("dtsetcorrispettivi", dt_schede))

            .RefreshReport()
            ' tot arrives already as text and is passed through unchanged. Any number formatting
            ' is the caller's responsibility.
            Dim par1 As New ReportParameter("tot", tot)
            .LocalReport.SetParameters(par1)
            par1 = Nothing
            .RefreshReport()

            .LocalReport.DisplayName = "Corrispettivi"

            .SetDisplayMode(DisplayMode.PrintLayout)
            .ZoomMode = ZoomMode.PageWidth
            .Dock = DockStyle.Fill

            .Visible = True
        End With

        Dim fnr_view As New view_anteprima 'form che eredita da un form base
        fnr_view.Controls.Add(rptr_anteprima_stampa)
        rptr_anteprima_stampa.RefreshReport()
        fnr_view.WindowState = FormWindowState.Maximized
        fnr_view.ShowDialog()
        fnr_view.Dispose()

    End Sub

    ''' <summary>
    ''' Shows rptstatistiche.rdlc, which has one row per document line with quantities, prices, VAT
    ''' and running balances. The caller's tot text goes into the report parameter "tottali".
    ''' </summary>
    Public Sub stampa_righe_statistiche(ByVal lst_documenti As List(Of tabella_righe_documenti), ByVal tot As String)
        Dim dt_schede As New DataTable
        Dim dc_data As New DataColumn("data", GetType(Date))
        dt_schede.Columns.Add(dc_data)
        Dim dc_tipodoc As New DataColumn("tipodoc", GetType(String))
        dt_schede.Columns.Add(dc_tipodoc)
        ' The document number column is Integer and is named n. numero must convert to Integer,
        ' and the report field must be called n.
        Dim dc_numero As New DataColumn("n", GetType(Integer))
        dt_schede.Columns.Add(dc_numero)
        Dim dc_lett As New DataColumn("lett", GetType(String))
        dt_schede.Columns.Add(dc_lett)
        Dim dc_sogg As New DataColumn("soggetto", GetType(String))
        dt_schede.Columns.Add(dc_sogg)
        Dim dc_art As New DataColumn("articolo", GetType(String))
        dt_schede.Columns.Add(dc_art)
        Dim dc_colli As New DataColumn("colli", GetType(Double))
        dt_schede.Columns.Add(dc_colli)
        Dim dc_qtalorda As New DataColumn("qtalorda", GetType(Double))
        dt_schede.Columns.Add(dc_qtalorda)
        Dim dc_qtanetta As New DataColumn("qtanetta", GetType(Double))
        dt_schede.Columns.Add(dc_qtanetta)
        Dim dc_prezzo As New DataColumn("prezzo", GetType(Double))
        dt_schede.Columns.Add(dc_prezzo)
        ' The discount is kept as text, so whatever form the sconto field has reaches the report
        ' unchanged. The VAT column is likewise the VAT description text, not a rate.
        Dim dc_sc As New DataColumn("sc", GetType(String))
        dt_schede.Columns.Add(dc_sc)
        Dim dc_totale As New DataColumn("totale", GetType(Double))
        dt_schede.Columns.Add(dc_totale)
        Dim dc_iva As New DataColumn("iva", GetType(String))
        dt_schede.Columns.Add(dc_iva)
        Dim dc_um As New DataColumn("um", GetType(String))
        dt_schede.Columns.Add(dc_um)
        Dim dc_totiv As New DataColumn("totiv", GetType(Double))
        dt_schede.Columns.Add(dc_totiv)
        Dim dc_saldo As New DataColumn("saldo", GetType(Double))
        dt_schede.Columns.Add(dc_saldo)
        Dim dc_saldoqta As New DataColumn("saldoqta", GetType(Double))
        dt_schede.Columns.Add(dc_saldoqta)

        Dim w As Integer = 0
        ' Every field is copied without checks, and the order of assignments does not matter. A
        ' value that a typed column cannot convert stops the routine with an exception before any
        ' preview appears.
        For i = w To lst_documenti.Count - 1
            Dim dr_scheda As DataRow = dt_schede.NewRow
            dr_scheda("data") = lst_documenti(i).data
            dr_scheda("tipodoc") = lst_documenti(i).tipo_documento
            dr_scheda("n") = lst_documenti(i).numero
            dr_scheda("lett") = lst_documenti(i).lettera
            dr_scheda("soggetto") = lst_documenti(i).descrizione_anagrafica
            dr_scheda("articolo") = lst_documenti(i).descrizione_articolo
            dr_scheda("colli") = lst_documenti(i).colli
            dr_scheda("qtalorda") = lst_documenti(i).peso_lordo
            dr_scheda("qtanetta") = lst_documenti(i).peso_netto
            dr_scheda("prezzo") = lst_documenti(i).prezzo_netto
            dr_scheda("sc") = lst_documenti(i).sconto
            dr_scheda("totale") = lst_documenti(i).importo_netto
            dr_scheda("iva") = lst_documenti(i).descrizione_iva
            dr_scheda("um") = lst_documenti(i).um
            dr_scheda("totiv") = lst_documenti(i).importo_ivato
            ' saldo and saldoqta are copied as they arrive; no running total is computed here. Any
            ' cumulative value must already be present in each record.
            dr_scheda("saldo") = lst_documenti(i).saldo
            dr_scheda("saldoqta") = lst_documenti(i).saldoqta
            dt_schede.Rows.Add(dr_scheda)
        Next

        'crea la finestra di dialogo e la visualizza
        Dim rptr_anteprima_stampa As New ReportViewer
        With rptr_anteprima_stampa
            .ProcessingMode = ProcessingMode.Local
            .LocalReport.DataSources.Clear()
            .LocalReport.ReportPath = Application.StartupPath & "\report\" & "rptstatistiche.rdlc"
            ' Unlike the other reports, this dataset is named "DataSet1", and the report
            ' definition must use exactly that name.
            .LocalReport.DataSources.Add(New ReportDataSource("DataSet1", dt_schede))
            'aggiunge i parametri
            Dim par1 As New ReportParameter("tottali", tot)
            ' Here the parameter is set before the first RefreshReport, whereas the punch and
            ' receipt routines refresh once before setting theirs.
            .LocalReport.SetParameters(par1)
            par1 = Nothing
            .RefreshReport()
            .RefreshReport()

            .LocalReport.DisplayName = "Anteprima"

            .SetDisplayMode(DisplayMode.PrintLayout)
            .ZoomMode = ZoomMode.PageWidth
            .Dock = DockStyle.Fill

            .Visible = True
        End With

        Dim fnr_view As New view_anteprima 'form che eredita da un form base
        fnr_view.Controls.Add(rptr_anteprima_stampa)
        rptr_anteprima_stampa.RefreshReport()
        fnr_view.WindowState = FormWindowState.Maximized
        fnr_view.ShowDialog()
        fnr_view.Dispose()

    End Sub

    ''' <summary>
    ''' Shows recct.rdlc. There is one row per record with the container description, the party's
    ''' code, name, address, VAT number and tax code, and the giacenza quantity. No report parameter
    ''' is passed.
    ''' </summary>
    Public Sub stampa_recipienticototerzi(ByVal lst_documenti As List(Of tabella_movimenti_magazzino))
        Dim dt_schede As New DataTable
        Dim dc_rec As New DataColumn("rec", GetType(String))
        dt_schede.Columns.Add(dc_rec)
        Dim dc_codice As New DataColumn("codice", GetType(String))
        dt_schede.Columns.Add(dc_codice)
        Dim dc_denominazione As New DataColumn("denominazione", GetType(String))
        dt_schede.Columns.Add(dc_denominazione)
        Dim dc_indirizzo As New DataColumn("indirizzo", GetType(String))
        dt_schede.Columns.Add(dc_indirizzo)
        Dim dc_partitaiva As New DataColumn("partitaiva", GetType(String))
        dt_schede.Columns.Add(dc_partitaiva)
        Dim dc_codicefiscale As New DataColumn("codicefiscale", GetType(String))
        dt_schede.Columns.Add(dc_codicefiscale)
        ' giacenza is the only numeric column. It must convert to Double, and every other column
        ' is plain text.
        Dim dc_giacenza As New DataColumn("giacenza", GetType(Double))
        dt_schede.Columns.Add(dc_giacenza)

        Dim w As Integer = 0
        For i = w To lst_documenti.Count - 1
            Dim dr_scheda As DataRow = dt_schede.NewRow
            dr_scheda("rec") = lst_documenti(i).descrizione_recipiente
            dr_scheda("codice") = lst_documenti(i).codice_anagrafica
            dr_scheda("denominazione") = lst_documenti(i).denominazione_anagrafica
            dr_scheda("indirizzo") = lst_documenti(i).indirizzo
            dr_scheda("partitaiva") = lst_documenti(i).partita_iva
            dr_scheda("codicefiscale") = lst_documenti(i).codice_fiscale
            dr_scheda("giacenza") = lst_documenti(i).giacenza
            dt_schede.Rows.Add(dr_scheda)
        Next

        'crea la finestra di dialogo e la visualizza
        Dim rptr_anteprima_stampa As New ReportViewer
        With rptr_anteprima_stampa
            .ProcessingMode = ProcessingMode.Local
            .LocalReport.DataSources.Clear()
            .LocalReport.ReportPath = Application.StartupPath & "\report\" & "recct.rdlc"
            ' "dtsetrecct" must match the dataset name declared in recct.rdlc.
            .LocalReport.DataSources.Add(New ReportDataSource("dtsetrecct", dt_schede))
            .RefreshReport()
            .RefreshReport()

            .LocalReport.DisplayName = "Recipienti conto terzi"

            .SetDisplayMode(DisplayMode.PrintLayout)
            .ZoomMode = ZoomMode.PageWidth
            .Dock = DockStyle.Fill

            .Visible = True
        End With

        Dim fnr_view As New view_anteprima 'form che eredita da un form base
        fnr_view.Controls.Add(rptr_anteprima_stampa)
        rptr_anteprima_stampa.RefreshReport()
        fnr_view.WindowState = FormWindowState.Maximized
        fnr_view.ShowDialog()
        fnr_view.Dispose()

    End Sub

    ''' <summary>
    ''' Shows bins.rdlc with the same party columns as stampa_recipienticototerzi. The first column
    ''' is filled from descrizione_imballo instead of descrizione_recipiente, and the quantity comes
    ''' from a different field.
    ''' </summary>
    Public Sub stampa_bisn(ByVal lst_documenti As List(Of tabella_movimenti_magazzino))
        Dim dt_schede As New DataTable
        ' The variable name is reused from the container report, but the column is named bins,
        ' which is the field name bins.rdlc must use.
        Dim dc_rec As New DataColumn("bins", GetType(String))
        dt_schede.Columns.Add(dc_rec)
        Dim dc_codice As New DataColumn("codice", GetType(String))
        dt_schede.Columns.Add(dc_codice)
        Dim dc_denominazione As New DataColumn("denominazione", GetType(String))
        dt_schede.Columns.Add(dc_denominazione)
        Dim dc_indirizzo As New DataColumn("indirizzo", GetType(String))
        dt_schede.Columns.Add(dc_indirizzo)
        Dim dc_partitaiva As New DataColumn("partitaiva", GetType(String))
        dt_schede.Columns.Add(dc_partitaiva)
        Dim dc_codicefiscale As New DataColumn("codicefiscale", GetType(String))
        dt_schede.Columns.Add(dc_codicefiscale)
        Dim dc_giacenza As New DataColumn("giacenza", GetType(Double))
        dt_schede.Columns.Add(dc_giacenza)

        Dim w As Integer = 0
        For i = w To lst_documenti.Count - 1
            Dim dr_scheda As DataRow = dt_schede.NewRow
            dr_scheda("bins") = lst_documenti(i).descrizione_imballo
            dr_scheda("codice") = lst_documenti(i).codice_anagrafica
            dr_scheda("denominazione") = lst_documenti(i).denominazione_anagrafica
            dr_scheda("indirizzo") = lst_documenti(i).indirizzo
            dr_scheda("partitaiva") = lst_documenti(i).partita_iva
            dr_scheda("codicefiscale") = lst_documenti(i).codice_fiscale
            ' The giacenza column is filled from carico, not from the record's giacenza. The
            ' report's quantity therefore shows the carico value of each record.
            dr_scheda("giacenza") = lst_documenti(i).carico
            dt_schede.Rows.Add(dr_scheda)
        Next

        'crea la finestra di dialogo e la visualizza
        Dim rptr_anteprima_stampa As New ReportViewer
        With rptr_anteprima_stampa
            .ProcessingMode = ProcessingMode.Local
            .LocalReport.DataSources.Clear()
            .LocalReport.ReportPath = Application.StartupPath & "\report\" & "bins.rdlc"
            ' "dtsetbins" must match the dataset name declared in bins.rdlc. No report parameter
            ' is set for this report.
            .LocalReport.DataSources.Add(New ReportDataSource("dtsetbins", dt_schede))
            .RefreshReport()
            .RefreshReport()

            .LocalReport.DisplayName = "Bins/Imballi"

            .SetDisplayMode(DisplayMode.PrintLayout)
            .ZoomMode = ZoomMode.PageWidth
            .Dock = DockStyle.Fill

            .Visible = True
        End With

        ' Same modal preview pattern as the other routines. The form is disposed after closing,
        ' which also disposes the viewer it owns.
        Dim fnr_view As New view_anteprima 'form che eredita da un form base
        fnr_view.Controls.Add(rptr_anteprima_stampa)
        rptr_anteprima_stampa.RefreshReport()
        fnr_view.WindowState = FormWindowState.Maximized
        fnr_view.ShowDialog()
        fnr_view.Dispose()

    End Sub

End Module
