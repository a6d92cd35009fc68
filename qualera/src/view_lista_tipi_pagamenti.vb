''' <summary>
''' A selection dialog for payment types: on load it fills the grid with each record's id and
''' description, and a cell double-click or Enter in the grid sets DialogResult to OK, which ends a
''' modal ShowDialog and leaves the current row for the caller to read.
''' </summary>
Public Class view_lista_tipi_pagamenti

    Private Sub view_lista_tipi_pagamenti_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Font = New Drawing.Font(Me.Font.FontFamily, My.Settings.dimensione_font)

        Dim manager As New ixtelio.manager_tabella_tipi_pagamenti(stringa_di_connesione)

        Dim lista As New List(Of ixtelio.tabella_tipi_pagamenti)

        ' The empty list built above is replaced here; a Nothing result leaves the grid without
        ' rows.
        lista = manager.elenco_record()

        If Not IsNothing(lista) Then

            Dim i As Integer
            For i = 0 To lista.Count - 1

                ' Id fills the first column and description the second, so the grid's column order
                ' must match.
                Me.dtgrid.Rows.Add(lista(i).id_pagamento, lista(i).descrizione_pagamento)

            Next

        End If

        manager = Nothing
        lista = Nothing

    End Sub


    Private Sub dtgrid_CellDoubleClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick

        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub dtgrid_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub

    Private Sub dtgrid_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dtgrid.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            ' Marking Enter handled stops the grid from moving down a row, so the selected row
            ' stays where the user pressed it.
            e.Handled = True
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If

    End Sub
End Class
