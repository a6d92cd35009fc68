' Loads a promotional price sheet from an Excel workbook into a grid, matches each product code
' against the article table, and saves the matched rows as an opportunity header with its lines.
' importa_volantino reads from row 2 down: code from column 21, promo price from column 2 and
' description from column 24. It adds the article id, net purchase price, difference and a
' marked-up sale price taken from TextBox1, then fills dtgrid and counts anomalies. Button1
' recomputes the sale column, ToolStripButton2 saves, and pressing Enter in TextBox2 selects rows
' by code prefix. Saving uses descrizione_volantino1, which only an import sets.
Imports System.Windows.Forms
Imports ixtelio
Imports System.Data
Public Class view_carica_opprtumita_cedi
    ''' <summary>
    ''' Set from row 2, column 6 of the sheet during import and used as the header's denomination on
    ''' save; it stays Nothing until an import runs.
    ''' </summary>
    Dim descrizione_volantino1 As String
    Private Sub importa_volantino()
        Dim contaanomalieart As Integer
        Dim contaanomaliaprz As Integer
        ' Cancelling the dialog skips all loading, and the labels at the end then show zero for
        ' both counters.
        Dim DialogResult As DialogResult = OpenFileDialog1.ShowDialog()
        Dim fullpath As String
        If DialogResult = Windows.Forms.DialogResult.OK Then
            Cursor = Cursors.WaitCursor
            fullpath = OpenFileDialog1.FileName
            Dim EXApp As Object
            Dim EXWB As Object
            Dim EXMyWorkSheet As Object
            Dim dt As New DataTable
            EXApp = CreateObject("Excel.Application")
            Try
            EXWB = EXApp.Workbooks.Open(fullpath)
            EXMyWorkSheet = EXWB.WorkSheets(1)
            ' Row 1 is treated as a header, so reading starts at row 2.
            Dim xpos As Integer = 2
            dt.TableName = "opportunita"
            dt.Columns.Add("codice", GetType(Integer))
            dt.Columns.Add("prezzoacq", GetType(Double))
            dt.Columns.Add("prezzovend", GetType(Double))
            dt.Columns.Add("prezzoacqlistino", GetType(Double))
            dt.Columns.Add("differenza", GetType(Double))
            ' The id stays 0 when no article matches the code; that 0 marks a missing article both
            ' in the red highlight and in the save filter.
            dt.Columns.Add("id", GetType(Integer))
            dt.Columns.Add("descrizione", GetType(String))

            descrizione_volantino1 = CStr(EXMyWorkSheet.Cells(2, 6).value)
            ' Do...Loop While always adds row 2, then stops at the first row whose column 21 is
            ' not numeric.
            Do
                ' The first three zero placeholders are for the sale price, list price and
                ' difference, and the fourth is the id; the lookup loop below fills them.
                dt.Rows.Add(EXMyWorkSheet.Cells(xpos, 21).value, EXMyWorkSheet.Cells(xpos, 2).value, 0, 0, 0, 0, EXMyWorkSheet.Cells(xpos, 24).value)
                xpos = xpos + 1
            Loop While IsNumeric(EXMyWorkSheet.Cells(xpos, 21).value)
            Finally
                ' The Finally releases the sheet, closes the workbook without saving and quits
                ' Excel even when reading throws, so no Excel process is left running.
                If EXMyWorkSheet IsNot Nothing AndAlso System.Runtime.InteropServices.Marshal.IsComObject(EXMyWorkSheet) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(EXMyWorkSheet)
                If EXWB IsNot Nothing Then
                    EXWB.close(False)
                    If System.Runtime.InteropServices.Marshal.IsComObject(EXWB) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(EXWB)
                End If
                EXApp.quit()
                If System.Runtime.InteropServices.Marshal.IsComObject(EXApp) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(EXApp)

                EXApp = Nothing
                EXWB = Nothing
                EXMyWorkSheet = Nothing
            End Try
            For x = 0 To dt.Rows.Count - 1 Step 1
                ' An empty promo cell counts as 0: the markup button (>>>) and Salva read the column too.
                If IsDBNull(dt.Rows.Item(x)(1)) Then dt.Rows.Item(x)(1) = 0
                Dim tb As New tabella_articoli
                tb.codice = dt.Rows.Item(x)(0).ToString
                Dim ma As New manager_tabella_articoli(stringa_di_connesione)
                ' A Nothing result leaves the row's id, list price, difference and sale price at
                ' 0.
                tb = ma.dettagli_record_per_codice(tb)
                If Not IsNothing(tb) Then
                    dt.Rows.Item(x)(5) = tb.id_prodotto
                    dt.Rows.Item(x)(3) = tb.prezzo_acquistonetto
                    Dim prezzo_volantino As Double = Convert.ToDouble(dt.Rows.Item(x)(1))
                    ' Difference is net purchase price minus promo price: list 10.00 with promo
                    ' 8.50 gives 1.50. A promo above list gives a negative value, which is flagged
                    ' as a price anomaly below.
                    dt.Rows.Item(x)(4) = tb.prezzo_acquistonetto - prezzo_volantino
                    Dim margine As Double

                    If IsNumeric(TextBox1.Text) Then
                        margine = Convert.ToDouble(TextBox1.Text)
                    Else
                        margine = 0
                    End If
                    ' Markup is a percentage of the promo price: promo 8.50 with 20 in TextBox1
                    ' gives 1.70, so the sale price is 10.20. Non-numeric text means a sale price
                    ' equal to the promo price.
                    Dim ricarico As Double = prezzo_volantino * margine / 100
                    Dim prezzovend As Double = prezzo_volantino + ricarico

                    dt.Rows.Item(x)(2) = prezzovend
                End If
                tb = Nothing
                ma = Nothing

            Next

            dtgrid.Rows.Clear()
            For x = 0 To dt.Rows.Count - 1 Step 1
                ' Grid column order differs from dt: 0 id, 1 code, 2 description, 3 promo, 4 list,
                ' 5 difference, 6 sale; Button1, save and search rely on these indexes.
                Me.dtgrid.Rows.Add(dt.Rows.Item(x)(5), dt.Rows.Item(x)(0), dt.Rows.Item(x)(6), dt.Rows.Item(x)(1), dt.Rows.Item(x)(3), dt.Rows.Item(x)(4), dt.Rows.Item(x)(2))
                If dt.Rows.Item(x)(4) < 0 Then
                    contaanomaliaprz = contaanomaliaprz + 1
                    dtgrid.Rows(x).DefaultCellStyle.BackColor = Color.Salmon
                End If
                ' Red is applied after salmon, so it wins on any row that meets both tests.
                If dt.Rows.Item(x)(5) = 0 Then
                    dtgrid.Rows(x).DefaultCellStyle.BackColor = Color.Red
                    contaanomalieart = contaanomalieart + 1
                End If


            Next
            Cursor = Cursors.Default
            Me.Validate()
        End If
        ' The reset is immediately overwritten, so the labels always end with this call's
        ' counters.
        lblanompz.Text = "Anomalie prezzi: 0"
        lblanomart.Text = "Anomalie articoli: 0"
        lblanompz.Text = "Anomalie prezzi: " & contaanomaliaprz
        lblanomart.Text = "Anomalie articoli: " & contaanomalieart
    End Sub


    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        importa_volantino()

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Recomputes only column 6 from column 3 with the current markup, using the import
        ' formula, so the markup can be changed after loading; unmatched rows get a sale price
        ' here too.
        For i As Integer = 0 To dtgrid.Rows.Count - 1
            Dim prezzo_volantino As Double = Convert.ToDouble(dtgrid.Item(3, i).Value)

            Dim margine As Double

            If IsNumeric(TextBox1.Text) Then
                margine = Convert.ToDouble(TextBox1.Text)
            Else
                margine = 0
            End If
            Dim ricarico As Double = prezzo_volantino * margine / 100
            Dim prezzovend As Double = prezzo_volantino + ricarico

            dtgrid.Item(6, i).Value = prezzovend
        Next

    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Me.Validate()
        Cursor = Cursors.WaitCursor
        If dtgrid.Rows.Count > 0 Then
            Dim tst As New tabella_testata_opportunita
            Dim manager_tabella_testata_opprtunita As New manager_tabella_testata_opprtunita(stringa_di_connesione)
            ' The header id comes from the header manager's contatore_record; each line id comes
            ' from the line manager's contatore_record, called once per saved row.
            tst.id = manager_tabella_testata_opprtunita.contatore_record()
            manager_tabella_testata_opprtunita = Nothing
            tst.anno = My.Settings.anno_esercizio_incorso
            tst.denominazione = descrizione_volantino1
            ' The validity range is set to today only.
            tst.dal = Date.Today
            tst.al = Date.Today
            Dim dsriga As New List(Of ixtelio.tabella_righe_opportunita)
            For x = 0 To dtgrid.Rows.Count - 1
                ' Rows with id 0, the unmatched articles, are left out of the save.
                If dtgrid.Item(0, x).Value > 0 Then
                    Dim riga As New tabella_righe_opportunita

                    Dim manager_tabella_righe_opportunita As New manager_tabella_righe_opportunita(stringa_di_connesione)
                    riga.idrigo = manager_tabella_righe_opportunita.contatore_record()
                    manager_tabella_righe_opportunita = Nothing
                    riga.annorg = tst.anno
                    riga.fktestata_opportunita = tst.id

                    riga.fkarticolo = dtgrid.Item(0, x).Value
                    riga.prezzo = dtgrid.Item(6, x).Value
                    ' The stored purchase price is the promo price from column 3, not the list
                    ' price from column 4.
                    riga.prezzo_acquisto = dtgrid.Item(3, x).Value
                    dsriga.Add(riga)
                    riga = Nothing
                End If
            Next
            If dsriga.Count > 0 Then

                Dim manager_tabella_righe_opportunita As New manager_tabella_righe_opportunita(stringa_di_connesione)
                ' The form is disposed only when the insert reports success; otherwise the grid
                ' stays loaded for another try.
                If manager_tabella_righe_opportunita.inserimento_record_cedi(dsriga, tst) Then
                    dsriga = Nothing
                    Me.Dispose()
                End If

            End If

        End If
        Cursor = Cursors.Default
    End Sub

    Private Sub dtgrid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub

    Private Sub dtgrid_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles dtgrid.CellFormatting

    End Sub

    Private Sub TextBox2_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox2.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Deselects every code cell, then selects each code that starts with the typed text,
            ' where IndexOf = 0 means a prefix match. Empty text matches every non-empty code,
            ' because IndexOf of an empty string returns 0.
            For x As Integer = 0 To dtgrid.RowCount - 1 Step 1
                dtgrid.Item(1, x).Selected = False
            Next
            For Each row As DataGridViewRow In dtgrid.Rows
                If String.IsNullOrEmpty(row.Cells(1).Value) = False Then
                    Dim strcodice As String = row.Cells(1).Value.ToString
                    If strcodice.IndexOf(TextBox2.Text) = 0 Then
                        dtgrid.Item(1, row.Index).Selected = True
                    End If
                End If
            Next
            ' The search box is cleared after each search.
            TextBox2.Text = ""
        End If

    End Sub

    Private Sub TextBox2_TextChanged(sender As Object, e As EventArgs) Handles TextBox2.TextChanged

    End Sub
End Class
