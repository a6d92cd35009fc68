Imports ixtelio

''' <summary>
''' Crea un nuovo account (user, password, amministratore). Il menu la apre solo per gli
''' amministratori.
''' </summary>
Public Class view_crea_account

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        ' Both user and password must be filled. Only then is the confirmation compared with the
        ' password.
        If txtuser.Text = "" Or txtpassword.Text = "" Then
            MsgBox("Inserire user e password", MsgBoxStyle.Exclamation, "DrateZo")
            Return
        End If

        If txtpassword.Text <> txtconfpassword.Text Then
            MsgBox("Le password non coincidono", MsgBoxStyle.Critical, "DrateZo")
            Return
        End If

        Dim info As New tabella_account
        info.user = txtuser.Text
        info.password = txtpassword.Text
        info.amministratore = chkamministratore.Checked

        Dim mng_account As New manager_tabella_account(stringa_di_connesione)

        ' The form is disposed only when the insert reports success. On failure it stays open with
        ' the typed values, so the user can correct them and press the button again.
        If mng_account.inserimento_record(info) = True Then
            Me.Dispose()
        End If

        mng_account = Nothing
        info = Nothing

    End Sub

    Private Sub view_crea_account_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub
End Class
