''' <summary>
''' A Windows Forms dialog that shows aroma records in a two-column grid (id, description) and lets
''' the user add, save and delete them through the manager held in mng. On load it applies the font
''' size from settings and fills the grid from elenco_record. Saving inserts rows whose id is 0 and
''' updates the rest, while deleting reloads the grid. A double-click or Enter closes the dialog
''' with OK.
''' </summary>
Public Class view_lista_aromi
    Dim mng As New ixtelio.manager_tabella_aromi(stringa_di_connesione)
    Private Sub btnsalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsalva.Click
        ' Validate pushes a cell still being edited into the grid before its values are read.
        Me.Validate()
        If dtgrid.CurrentCell Is Nothing Then Exit Sub
        Dim temp As New ixtelio.tabella_aromi
        temp.id_aroma = CInt(dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value)
        temp.descrizione_aroma = CStr(dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value)

        ' Id 0 marks a row from btnnuovo_Click not yet stored; the new id is written back only if
        ' the insert succeeds, so a failed insert stays 0 and is retried on the next save.
        If temp.id_aroma = 0 Then
            temp.id_aroma = mng.contatore_record
            If mng.inserimento_record(temp) Then
                dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value = temp.id_aroma
            End If
        Else
            mng.aggiornamento_record(temp)
        End If
    End Sub

    Private Sub btnnuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnnuovo.Click
        ' The id 0 here is what btnsalva_Click treats as a new record.
        dtgrid.Rows.Add(0, "")
        dtgrid.Rows(dtgrid.Rows.Count - 1).Selected = True
        dtgrid.CurrentCell = dtgrid.Rows(dtgrid.Rows.Count - 1).Cells(1)
        dtgrid.Focus()
    End Sub

    Private Sub btnelimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnelimina.Click
        If dtgrid.CurrentCell Is Nothing Then Exit Sub
        Dim temp As New ixtelio.tabella_aromi
        temp.id_aroma = CInt(dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value)
        ' Rows with id 0 were never stored, so nothing is deleted for them.
        If temp.id_aroma > 0 Then
            If mng.elimina_record(temp) Then carica_aromi()
        End If
    End Sub

    Private Sub carica_aromi()
        Dim lista As New List(Of ixtelio.tabella_aromi)
        lista = mng.elenco_record
        ' Clearing happens before the null check, so a null list leaves the grid empty.
        dtgrid.Rows.Clear()
        If Not IsNothing(lista) Then
            Dim i As Integer
            For i = 0 To lista.Count - 1
                dtgrid.Rows.Add(lista(i).id_aroma, lista(i).descrizione_aroma)
            Next
        End If
    End Sub

    Private Sub view_lista_aromi_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        mng = Nothing
    End Sub

    Private Sub view_lista_aromi_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Font = New Font(Me.Font.FontFamily, CSng(My.Settings.dimensione_font))
        carica_aromi()
    End Sub

    Private Sub dtgrid_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub dtgrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtgrid.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Handled stops the grid's own Enter handling, which moves to the next row.
            e.Handled = True
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub
End Class
