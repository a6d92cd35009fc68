' Loads each record from manager_tabella_dipendenti into the grid as an id and denominazione row.
' Double-clicking a cell or pressing Enter sets the result to OK, so a caller that opened the form
' as a dialog can read the current row.
Imports ixtelio
Public Class view_lista_dipendenti

    Private Sub view_lista_dipendenti_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim list_forn As New List(Of tabella_dipendenti)
        Dim ManagerForn As New manager_tabella_dipendenti(stringa_di_connesione)
        list_forn = ManagerForn.elenco_record()
        ManagerForn = Nothing

        ' Clearing first stops rows from an earlier load from piling up. If the list is Nothing,
        ' the grid stays empty.
        dtgrid.Rows.Clear()

        If Not IsNothing(list_forn) Then

            For i As Integer = 0 To list_forn.Count - 1
                dtgrid.Rows.Add(list_forn(i).id, list_forn(i).denominazione)
            Next
        End If

        list_forn = Nothing
    End Sub

    Private Sub dtgrid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub

    Private Sub dtgrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
        ' Setting DialogResult closes a form shown with ShowDialog.
        DialogResult = DialogResult.OK
    End Sub

    Private Sub dtgrid_KeyDown(sender As Object, e As KeyEventArgs) Handles dtgrid.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Marking Enter as handled keeps the grid from moving to the next row before the
            ' dialog closes.
            e.Handled = True
            DialogResult = DialogResult.OK
        End If
    End Sub
End Class
