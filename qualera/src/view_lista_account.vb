' Lists every account from manager_tabella_account in dtgrid and lets the user delete one by
' clicking the fifth column. Loading the form fills the grid through carica_account, and a
' successful delete calls it again so the grid matches the table. Both paths build their manager
' from the shared stringa_di_connesione.
Imports ixtelio

Public Class view_lista_account

    Private Sub view_lista_account_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Dispose()
    End Sub

    Private Sub view_lista_account_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        carica_account()
    End Sub


    Private Sub carica_account()


        ' Clearing first keeps a reload after a delete from adding the same accounts twice.
        dtgrid.Rows.Clear()
        Dim lista_account As New List(Of tabella_account)
        Dim manager_tabella_account As New manager_tabella_account(stringa_di_connesione)
        lista_account = manager_tabella_account.elenco_record()
        For i As Integer = 0 To lista_account.Count - 1
            ' The column order here (id, user, password, amministratore) is what the click handler
            ' relies on when it reads the id from column 0.
            dtgrid.Rows.Add(lista_account(i).id, lista_account(i).user, lista_account(i).password, lista_account(i).amministratore)
        Next i
        lista_account = Nothing
    End Sub

    Private Sub dtgrid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellContentClick
        ' Index 4 is the column after the four data values. The RowIndex check skips header
        ' clicks, which report -1.
        If e.ColumnIndex = 4 AndAlso e.RowIndex >= 0 Then

            Dim procbox As Integer = MsgBox("Sei sicuro di voler eliminare il record selezionato?", MsgBoxStyle.YesNo, "DrateZo")

            If procbox = vbYes Then

                Dim record_da_eliminare As New tabella_account
                record_da_eliminare.id = dtgrid.Item(0, e.RowIndex).Value

                ' The account whose id matches info_account is refused, so the active account
                ' cannot delete itself.
                If record_da_eliminare.id = info_account.id Then
                    MsgBox("Attenzione non possibile eliminare l'account attivo", MsgBoxStyle.Exclamation, "DrateZo")
                Else
                    Dim manager_tabella_account As New manager_tabella_account(stringa_di_connesione)
                    ' The grid reloads only when elimina_record returns True; otherwise the row
                    ' stays on screen.
                    If manager_tabella_account.elimina_record(record_da_eliminare) = True Then
                        carica_account()
                    End If
                    manager_tabella_account = Nothing
                End If
                record_da_eliminare = Nothing
            End If
        End If

    End Sub

    Private Sub dtgrid_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellEndEdit

    End Sub
End Class
