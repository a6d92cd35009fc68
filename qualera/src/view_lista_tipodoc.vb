' Shows tipo_documenti records, read once when the form loads, as a pick list. A double-click on a
' cell or the Enter key closes the dialog by setting DialogResult to OK, and the grid's selected
' row is left in place.
Imports ixtelio

Public Class view_lista_tipodoc
    Private Sub view_lista_tipodoc_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Font = New Font(Me.Font.FontFamily, My.Settings.dimensione_font)
        Dim mng As New manager_tabella_tipo_documenti(stringa_di_connesione)
        Dim list_tab As New List(Of tabella_tipo_documenti)
        list_tab = mng.elenco_record
        dtgrid.Rows.Clear()
        If Not IsNothing(list_tab) Then
            For i As Integer = 0 To list_tab.Count - 1
                dtgrid.Rows.Add(list_tab(i).id_tipodocumento, list_tab(i).descrizione_documento)
            Next
        End If
    End Sub

    Private Sub dtgrid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub

    Private Sub dtgrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
        DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub dtgrid_KeyDown(sender As Object, e As KeyEventArgs) Handles dtgrid.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Marking Enter handled stops the grid moving to the next row, so the chosen row stays
            ' current when the dialog closes.
            e.Handled = True
            DialogResult = Windows.Forms.DialogResult.OK

        End If

    End Sub
End Class
