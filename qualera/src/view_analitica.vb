''' <summary>
''' Edits the analysis rows of one article in a grid and exports the selected row to a spreadsheet.
''' The constructor stores the article key, description, quantity and subject, and the Load handler
''' then fills the grid through the shared manager. The new, save and delete buttons act on the
''' current grid row through that same manager. Grid columns are positional: 0 holds the record id
''' (0 while unsaved), 1 the article key, 2 the description, and 4 to 17 the measured values, each
''' followed by its limit. The export copies a template workbook, writes the current row into fixed
''' cells, saves the copy and opens it.
''' </summary>
Public Class view_analitica

    ''' <summary>
    ''' One manager instance serves loading, inserting, updating and deleting, so all of them use
    ''' the same connection string.
    ''' </summary>
    Private mng As New ixtelio.manager_tabella_analitica(stringa_di_connesione)

    ''' <summary>
    ''' The article key is reused for every reload and is stamped into column 1 of each new row.
    ''' </summary>
    Private fkart1 As Integer
    Private dsart1 As String
    ''' <summary>
    ''' The quantity and subject are not shown in the grid and are only written into the exported
    ''' sheet.
    ''' </summary>
    Private qta1 As String
    Private sogg1 As String
    Private Sub btnnuovo_Click(sender As Object, e As EventArgs) Handles btnnuovo.Click
        ' The 18 values match the grid's column order, and an id of 0 marks the row as unsaved for
        ' the save and delete handlers.
        dtgrid.Rows.Add(0, fkart1, dsart1, "...", "", "", "", "", "", "", "", "", "", "", "", "", "", "")
        dtgrid.Rows(dtgrid.Rows.Count - 1).Selected = True
        ' Moving the current cell to the new row makes the next save or export act on it.
        dtgrid.CurrentCell = dtgrid.Rows(dtgrid.Rows.Count - 1).Cells(2)
        dtgrid.Focus()
    End Sub

    Private Sub btnsalva_Click(sender As Object, e As EventArgs) Handles btnsalva.Click
        ' Validate commits any cell still being edited, so the values read below include the last
        ' typed entry.
        Me.Validate()
        If dtgrid.CurrentCell Is Nothing Then Exit Sub
        Dim riga As New ixtelio.tabella_analitica
        riga.id = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value
        riga.fk_articolo = dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value
        riga.acidita = dtgrid.Item(4, dtgrid.CurrentCell.RowIndex).Value
        riga.aciditalimite = dtgrid.Item(5, dtgrid.CurrentCell.RowIndex).Value
        riga.perossidi = dtgrid.Item(6, dtgrid.CurrentCell.RowIndex).Value
        riga.perossidi_lim = dtgrid.Item(7, dtgrid.CurrentCell.RowIndex).Value
        riga.k232 = dtgrid.Item(8, dtgrid.CurrentCell.RowIndex).Value
        riga.k232lim = dtgrid.Item(9, dtgrid.CurrentCell.RowIndex).Value
        riga.k270 = dtgrid.Item(10, dtgrid.CurrentCell.RowIndex).Value
        riga.k270lim = dtgrid.Item(11, dtgrid.CurrentCell.RowIndex).Value
        riga.deltak = dtgrid.Item(12, dtgrid.CurrentCell.RowIndex).Value
        riga.deltaklim = dtgrid.Item(13, dtgrid.CurrentCell.RowIndex).Value
        riga.stigma = dtgrid.Item(14, dtgrid.CurrentCell.RowIndex).Value
        riga.stigmalim = dtgrid.Item(15, dtgrid.CurrentCell.RowIndex).Value
        riga.alchi = dtgrid.Item(16, dtgrid.CurrentCell.RowIndex).Value
        riga.alchilim = dtgrid.Item(17, dtgrid.CurrentCell.RowIndex).Value

        ' The new id is written back into column 0 once the insert succeeds, so a second save of the
        ' same row updates it instead of inserting it again.
        If riga.id = 0 Then

            ' The new id comes from the manager's counter before the insert. If the insert fails,
            ' column 0 stays 0 and a later save tries a fresh insert.
            riga.id = mng.contatore_record
            If mng.inserimento_record(riga) Then dtgrid(0, dtgrid.CurrentCell.RowIndex).Value = riga.id

        Else

            ' The update's result is not checked, so the grid looks the same whether or not the
            ' update succeeded.
            mng.aggiornamento_record(riga)

        End If

    End Sub

    Private Sub btnelimina_Click(sender As Object, e As EventArgs) Handles btnelimina.Click
        If dtgrid.CurrentCell Is Nothing Then Exit Sub
        Dim riga As New ixtelio.tabella_analitica
        riga.id = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value

        ' A row with id 0 was never stored, so nothing is sent to the manager and the row stays in
        ' the grid.
        If riga.id > 0 Then

            If mng.elimina_record(riga) Then

                ' Reloading from the manager drops the deleted row and also discards any unsaved
                ' rows still in the grid.
                carica_analitica(fkart1)

            End If

        End If

    End Sub

    Private Sub carica_analitica(ByVal idart1 As Integer)
        Dim lista As New List(Of ixtelio.tabella_analitica)
        lista = mng.elenco_record(idart1)
        ' The grid is cleared before the null check, so a Nothing result leaves it empty.
        dtgrid.Rows.Clear()
        If Not IsNothing(lista) Then

            For i = 0 To lista.Count - 1
                dtgrid.Rows.Add(lista(i).id, lista(i).fk_articolo, lista(i).descrizione_articolo, "", lista(i).acidita, lista(i).aciditalimite, lista(i).perossidi, lista(i).perossidi_lim, lista(i).k232, lista(i).k232lim, lista(i).k270, lista(i).k270lim, lista(i).deltak, lista(i).deltaklim, lista(i).stigma, lista(i).stigmalim, lista(i).alchi, lista(i).alchilim)
            Next i

        End If

    End Sub

    Private Sub view_analitica_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Public Sub New(ByVal fkarticolo As Integer, ByVal dsart As String, ByVal qta As String, ByVal sogg As String)

        ' These fields are set before the form loads, because the Load handler reads fkart1.
        fkart1 = fkarticolo
        dsart1 = dsart
        qta1 = qta
        sogg1 = sogg

        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()

    End Sub

    Private Sub view_analitica_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        carica_analitica(fkart1)

    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Me.Validate()
        Dim xlapp As Object = Nothing
        Dim doc As Object = Nothing
        Try
            If dtgrid.RowCount = 0 Then
                MsgBox("Attenzione non ci sono parametri", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "DrateZo")
                Exit Sub
            End If


            Me.Cursor = Cursors.WaitCursor
            ' File.Copy does not overwrite an existing target, so an old copy is deleted first,
            ' and the template itself is never written to.
            If IO.File.Exists("C:\dratezo_basedati\analitica_copia.xlsx") Then

                IO.File.Delete("C:\dratezo_basedati\analitica_copia.xlsx")
                IO.File.Copy("C:\dratezo_basedati\Analitica.xlsx", "C:\dratezo_basedati\analitica_copia.xlsx")

            Else

                IO.File.Copy("C:\dratezo_basedati\Analitica.xlsx", "C:\dratezo_basedati\analitica_copia.xlsx")

            End If

            Dim percorso As String = "C:\dratezo_basedati\analitica_copia.xlsx"
            Dim sheet As Object

            ' Late-bound COM automation starts a hidden spreadsheet instance, which needs no
            ' compile-time reference.
            xlapp = CreateObject("Excel.Application")
            doc = xlapp.Workbooks.Open(percorso)
            sheet = doc.WorkSheets("Foglio1")

            Dim aziend As New ixtelio.tabella_azienda
            ' The company record with id 1 supplies the heading written to cell A1.
            aziend.id_azienda = 1
            Dim mng1 As New ixtelio.manager_tabella_azienda(stringa_di_connesione)

            aziend = mng1.dettagli_record(aziend)
            With sheet
                .cells(1, 1) = aziend.denominazione
            End With
            aziend = Nothing

            With sheet
                ' The cells are indexed as (row, column), so (6, 2) is B6.
                .cells(6, 2) = dtgrid(2, dtgrid.CurrentCell.RowIndex).Value
            End With

            With sheet
                .cells(7, 2) = qta1
            End With

            With sheet
                .cells(8, 2) = sogg1
            End With

            With sheet
                ' Measured values go to column 8 and their limits to column 10, one row per
                ' parameter. Grid columns 16 and 17 go to row 23, before columns 14 and 15 go to
                ' row 27.
                .cells(14, 8) = dtgrid(6, dtgrid.CurrentCell.RowIndex).Value
            End With

            With sheet
                .cells(14, 10) = dtgrid(7, dtgrid.CurrentCell.RowIndex).Value
            End With

            With sheet
                .cells(19, 8) = dtgrid(8, dtgrid.CurrentCell.RowIndex).Value
            End With

            With sheet
                .cells(19, 10) = dtgrid(9, dtgrid.CurrentCell.RowIndex).Value
            End With

            With sheet
                .cells(20, 8) = dtgrid(10, dtgrid.CurrentCell.RowIndex).Value
            End With

            With sheet
                .cells(20, 10) = dtgrid(11, dtgrid.CurrentCell.RowIndex).Value
            End With

            With sheet
                .cells(21, 8) = dtgrid(12, dtgrid.CurrentCell.RowIndex).Value
            End With

            With sheet
                .cells(21, 10) = dtgrid(13, dtgrid.CurrentCell.RowIndex).Value
            End With

            With sheet
                .cells(23, 8) = dtgrid(16, dtgrid.CurrentCell.RowIndex).Value
            End With

            With sheet
                .cells(23, 10) = dtgrid(17, dtgrid.CurrentCell.RowIndex).Value
            End With

            With sheet
                .cells(27, 8) = dtgrid(14, dtgrid.CurrentCell.RowIndex).Value
            End With

            With sheet
                .cells(27, 10) = dtgrid(15, dtgrid.CurrentCell.RowIndex).Value
            End With
            ' Close(True) saves the written values into the copy before the automation instance
            ' quits.
            doc.close(True)

            xlapp.quit()
            xlapp = Nothing
            doc = Nothing
            sheet = Nothing

            Me.Cursor = Cursors.Default
            ' A separate spreadsheet process opens the saved copy for the user, because the
            ' automated instance has already quit.
            System.Diagnostics.Process.Start("EXCEL.EXE", percorso)

        Catch ex As Exception

            ' Any failure above lands here, the workbook and spreadsheet application are closed,
            ' and the cursor is reset.
            Try
                ' Each cleanup step has its own Try, so a failure while closing the workbook still
                ' lets the application quit. Close(False) discards any partly written values.
                If doc IsNot Nothing Then doc.close(False)
            Catch
            End Try
            Try
                If xlapp IsNot Nothing Then xlapp.quit()
            Catch
            End Try
            doc = Nothing
            xlapp = Nothing
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")

        End Try

    End Sub
End Class
