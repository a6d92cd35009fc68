' Shows a year's turnover for sales or purchases, by month or by counterpart, in a grid, a total
' label and a chart. On load the year combo is filled from the fiscal-year table. The search
' button queries the document-header manager for the chosen year, fills the grid and keeps the
' rows in one of two form-level lists. The chart is redrawn from the grid rows, not from those
' lists. The print button reuses the lists from the last search, so a search must come first for
' it to print current data.
Imports ixtelio
Public Class view_lista_riepilogo_fatturato_mensile


    ''' <summary>
    ''' Rows from the last search made with CheckBox1 unchecked, kept for printing.
    ''' </summary>
    Dim lststampa As New List(Of ixtelio.tabella_testata_documenti)
    ''' <summary>
    ''' Rows from the last search made with CheckBox1 checked, printed by stampa_fatturato_righe.
    ''' </summary>
    Dim lststampa1 As New List(Of ixtelio.tabella_testata_documenti)
    Dim fontLab As New Font(FontFamily.GenericSansSerif, 14, FontStyle.Regular)
    ''' <summary>
    ''' Fills the year combo with a blank first entry and then one anonymous item per fiscal year,
    ''' showing anno_esercizio and carrying id_anno as Value.
    ''' </summary>
    Private Sub carica_anno()
        Try
            ComboBox1.Items.Clear()
            Dim mgrea As New manager_tabella_anno_esercizio(stringa_di_connesione)
            Dim listaa As New List(Of tabella_anno_esercizio)
            If Not IsNothing(listaa) Then
                listaa = mgrea.elenco_record()
                ComboBox1.DisplayMember = "anno_esercizio"
                ComboBox1.Items.Add(New With {.anno_esercizio = "", .Value = 0})
                For i = 0 To listaa.Count - 1
                    ComboBox1.Items.Add(New With {.anno_esercizio = listaa(i).anno_esercizio, .Value = listaa(i).id_anno})

                Next

            Else

            End If
        Catch ex As Exception
            ' Any failure while loading leaves the combo empty, so the search button then only
            ' shows its warning.
            ComboBox1.Items.Clear()
        End Try

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Holds the amount column name passed to the queries; an empty combo selects
        ' totale_documento, and any other unmatched text leaves it empty.
        Dim tipo_accredito As String = ""

        If ComboBox2.Text = "" Then
            tipo_accredito = "totale_documento"
        End If

        If ComboBox2.Text = "Totale Documento" Then
            tipo_accredito = "totale_documento"
        End If

        If ComboBox2.Text = "Totale Imponibile" Then
            tipo_accredito = "totale_imponibile"
        End If


        ' The year text is passed straight to the queries, so it must be numeric; the blank first
        ' entry fails this check.
        If IsNumeric(ComboBox1.Text) Then
            dtgrid.Rows.Clear()
            Dim totale As Double
            ' Unchecked runs the four sales/purchase by month/counterpart queries and stores into
            ' lststampa; checked runs the purchase-only queries and stores into lststampa1.
            If Not CheckBox1.Checked Then
                Dim lst As New List(Of tabella_testata_documenti)

                Dim mgrTD As New manager_tabella_testata_documenti(stringa_di_connesione)
                If rbvendite.Checked Then
                    ' If neither grouping option is checked, lst stays the empty list and the grid
                    ' stays empty.
                    If rbpermese.Checked Then
                        lst = mgrTD.fatturato_per_mese_vendite(ComboBox1.Text, tipo_accredito)
                    End If
                    If rbpersoggetto.Checked Then
                        lst = mgrTD.fatturato_per_soggetto_vendite(ComboBox1.Text, tipo_accredito)
                    End If

                Else
                    If rbpermese.Checked Then
                        lst = mgrTD.fatturato_per_mese_acqusito(ComboBox1.Text, tipo_accredito)
                    End If
                    If rbpersoggetto.Checked Then
                        lst = mgrTD.fatturato_per_soggetto_acquisto(ComboBox1.Text, tipo_accredito)
                    End If
                End If


                ' When the query returns Nothing, lststampa is emptied so printing does not reuse
                ' the previous result.
                If Not IsNothing(lst) Then
                    For i = 0 To lst.Count - 1
                        If rbpermese.Checked Then
                            dtgrid.Rows.Add(lst(i).mese, lst(i).fatturato)
                        End If
                        If rbpersoggetto.Checked Then
                            dtgrid.Rows.Add(lst(i).denominazione, lst(i).fatturato)
                        End If
                        ' totale sums fatturato over the returned rows and starts at zero on each
                        ' click.
                        totale = totale + lst(i).fatturato
                    Next
                    lststampa = lst
                Else
                    lststampa = New List(Of ixtelio.tabella_testata_documenti)
                End If
                lbltot.Text = "Totale " & totale.ToString("N2")
                traccia_grafico()
            Else
                Dim lst As New List(Of tabella_testata_documenti)

                Dim mgrTD As New manager_tabella_testata_documenti(stringa_di_connesione)
                If rbpermese.Checked Then
                    ' The monthly query on this path takes only the year, so the amount column
                    ' choice does not apply to it.
                    lst = mgrTD.fatturato_per_mese_acqusito_cedi(ComboBox1.Text)
                End If
                If rbpersoggetto.Checked Then
                    lst = mgrTD.fatturato_per_soggetto_acquisto(ComboBox1.Text, tipo_accredito)
                End If

                If Not IsNothing(lst) Then
                    For i = 0 To lst.Count - 1
                        If rbpermese.Checked Then
                            dtgrid.Rows.Add(lst(i).mese, lst(i).fatturato)
                        End If
                        If rbpersoggetto.Checked Then
                            dtgrid.Rows.Add(lst(i).denominazione, lst(i).fatturato)
                        End If
                        totale = totale + lst(i).fatturato
                    Next
                    lststampa1 = lst
                Else
                    lststampa1 = New List(Of ixtelio.tabella_testata_documenti)
                End If
               
            End If
            ' Rewritten here because the checked path does not set the label earlier.
            lbltot.Text = "Totale " & totale.ToString("N2")
            Dim tb_az As New tabella_azienda
            ' The company settings are always read from the record with id 1.
            tb_az.id_azienda = 1
            Dim mgr_az As New manager_tabella_azienda(stringa_di_connesione)
            tb_az = mgr_az.dettagli_record(tb_az)
            Dim utile_cedi As Double
            ' utile_cedi is a percentage of the total: with a total of 1000 and utile_cedi 15, the
            ' label gains " / Utile 150.00".
            If tb_az.utile_cedi > 0 Then
                utile_cedi = totale * tb_az.utile_cedi / 100
            Else
                utile_cedi = 0
            End If

            If utile_cedi > 0 Then
                lbltot.Text = lbltot.Text & " / Utile " & utile_cedi.ToString("N2")

            End If

            traccia_grafico()
        Else
            MsgBox("Specificare prima l'anno di esercizio", MsgBoxStyle.Exclamation, "DrateZo")
            lbltot.Text = ""
            ' Hides the chart so it no longer shows a result that belongs to an earlier search.
            Chart1.Visible = False
        End If


    End Sub

    Private Sub view_lista_riepilogo_fatturato_mensile_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        carica_anno()
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        If Not CheckBox1.Checked Then
            If rbpermese.Checked Then
                ' The third argument tells the printer which grouping the stored rows use; it
                ' reads the current option, not the one in use when the list was filled.
                stampa_fatturato_testata(lststampa, ComboBox1.Text, "mese")
            End If
            If rbpersoggetto.Checked Then
                stampa_fatturato_testata(lststampa, ComboBox1.Text, "soggetto")
            End If

        Else
            ' The label text, including any profit part, is passed on to the printout.
            stampa_fatturato_righe(lststampa1, ComboBox1.Text, lbltot.Text)
        End If

    End Sub

    Private Sub Chart1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chart1.Click

    End Sub

    ''' <summary>
    ''' Rebuilds the chart data from the grid's first two cells per row, so it matches whatever the
    ''' last search put in the grid.
    ''' </summary>
    Private Sub traccia_grafico()
        Chart1.Visible = True
        Dim db As New DataTable("TabellaDati")
        db.Columns.Add("Mese", GetType(String))
        db.Columns.Add("Importo", GetType(Double))

        '  Aggiungiamo i valori per le righe
        For i = 0 To dtgrid.Rows.Count - 1

            db.Rows.Add(dtgrid.Item(0, i).Value, dtgrid.Item(1, i).Value)
        Next
        ' Clearing first keeps repeated searches from stacking series on the chart.
        Chart1.Series.Clear()
        Chart1.DataSource = db
        '  specifichiamo quali colonne usare per la creazione dei diversi grafici
        Dim serie1 As System.Windows.Forms.DataVisualization.Charting.Series
        Dim nome_serie As String = ""
        If rbvendite.Checked Then
            nome_serie = "Vendite"
        End If
        If rbacquisti.Checked Then
            nome_serie = "Acquisti"
        End If
        ' The series name is the mode word plus the year text; if neither sales nor purchases is
        ' checked, it starts with a space.
        serie1 = New System.Windows.Forms.DataVisualization.Charting.Series(nome_serie & " " & ComboBox1.Text)
        With serie1
            .XValueMember = db.Columns("Mese").ToString
            .YValueMembers = db.Columns("Importo").ToString
        End With
        Chart1.Series.Add(serie1)


        ' #VALX and #VALY are chart keywords that are replaced with the X and Y values of the
        ' point under the pointer.
        serie1.ToolTip = serie1.Name & " #VALX - #VALY "

    End Sub
End Class
