' Shows the email records as rows of id and sender in a grid, filled once when the form loads.
' Double-clicking a cell or pressing Enter in the grid sets the form's result to OK, which closes
' it when shown modally.
Imports ixtelio
Public Class view_lista_parametri_email

    Private Sub dtgrid_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub

    Private Sub dtgrid_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick

        ' When shown with ShowDialog, setting DialogResult closes the form.
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub view_lista_parametri_email_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Keeps the current font family and applies only the size from settings.
        Me.Font = New Drawing.Font(Me.Font.FontFamily, My.Settings.dimensione_font)

        Dim _manager_tabella_email As manager_tabella_email = New manager_tabella_email(stringa_di_connesione)

        Dim _lista As New List(Of tabella_email)

        _lista = _manager_tabella_email.elenco_record

        ' A Nothing result leaves the grid empty.
        If Not IsNothing(_lista) Then

            For i = 0 To _lista.Count - 1

                ' Values follow the grid's column order: id first, then sender.
                Me.dtgrid.Rows.Add(_lista(i).id_email, _lista(i).mittente)


            Next


        End If


        _manager_tabella_email = Nothing
        _lista = Nothing

    End Sub

    Private Sub dtgrid_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dtgrid.KeyDown

        If e.KeyCode = Keys.Enter Then
            ' Marking the key handled stops the grid from moving to the next row, so the current
            ' row stays selected.
            e.Handled = True

            Me.DialogResult = Windows.Forms.DialogResult.OK

        End If

    End Sub

End Class
