''' <summary>
''' Form that fills the grid with the records returned by manager_tabella_aliquoteiva when it loads,
''' then closes with DialogResult OK when a row is double-clicked or Enter is pressed in the grid.
''' </summary>
Public Class view_lista_aliquoteiva

    Private Sub view_lista_aliquoteiva_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Font = New Font(Me.Font.FontFamily, My.Settings.dimensione_font)
        Dim manager_aliquote As New ixtelio.manager_tabella_aliquoteiva(stringa_di_connesione)
        Dim elenco_aliquote_iva As New List(Of ixtelio.tabella_aliquote_iva)
        elenco_aliquote_iva = manager_aliquote.elenco_record
        ' When elenco_record returns Nothing, the grid is left empty.
        If Not IsNothing(elenco_aliquote_iva) Then
            For i = 0 To elenco_aliquote_iva.Count - 1
                ' Values are added by position, so their order must match the grid's column order.
                dtgrid.Rows.Add(elenco_aliquote_iva(i).id_iva, elenco_aliquote_iva(i).codice_iva, elenco_aliquote_iva(i).iva, elenco_aliquote_iva(i).predefinita, elenco_aliquote_iva(i).descrizione_iva)
            Next
        End If
        manager_aliquote = Nothing
        elenco_aliquote_iva = Nothing
    End Sub

    Private Sub dtgrid_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub

    Private Sub dtgrid_CellDoubleClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub dtgrid_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dtgrid.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Marking the key handled stops the grid's own Enter handling, which would move the
            ' selection to the next row before the form closes.
            e.Handled = True
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub
End Class
