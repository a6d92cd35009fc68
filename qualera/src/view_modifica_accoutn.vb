' Lets the user change the stored account's user name and password: the form shows the current
' user name, and the button checks the old password and confirmation before asking
' manager_tabella_account to update the record, closing the form only on success.
Imports ixtelio

Public Class view_modifica_accoutn

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        ' The typed old password must equal the one held in info_account, otherwise nothing is
        ' changed.
        If txtvecchiapassword.Text <> info_account.password Then
            MsgBox("Vecchia password errata", MsgBoxStyle.Critical, "DrateZo")
            Return
        End If

        If txtpassword.Text <> txtconfpassword.Text Then
            MsgBox("Le password non coincidono", MsgBoxStyle.Critical, "DrateZo")
            Return
        End If

        Dim info As New tabella_account
        info = info_account
        ' The previous user and password are saved first so they can be put back if the update
        ' fails.
        Dim vecchio_user = info_account.user
        Dim vecchia_password = info_account.password
        info.user = txtuser.Text
        info.password = txtpassword.Text

        Dim mng_account As New manager_tabella_account(stringa_di_connesione)

        If mng_account.aggiornamento_record(info_account) = True Then
            info_account = info
            Me.Dispose()
        Else
            ' On a failed update the saved values are restored and the form stays open.
            info_account.user = vecchio_user
            info_account.password = vecchia_password
        End If

        mng_account = Nothing


    End Sub

    Private Sub view_modifica_accoutn_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub view_modifica_accoutn_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Only the user name is filled in here; the password boxes are not set.
        txtuser.Text = info_account.user
    End Sub
End Class
