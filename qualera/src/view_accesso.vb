Imports ixtelio

''' <summary>
''' Accesso riservato dalla schermata di avvio (Ctrl+Alt+K): un amministratore del database
''' collegato, riconosciuto da user e password, apre l'elenco degli account.
''' </summary>
Public Class view_accesso

    Private Sub btnaccedi_Click(sender As Object, e As EventArgs) Handles btnaccedi.Click
        ' An empty path means no database is linked, so no connection string is built.
        If My.Settings.path_db = "" Then
            MsgBox("Collegarsi ad un database", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
        ' The connection string goes into the shared stringa_di_connesione, so it stays set for
        ' the windows opened after this one.
        stringa_di_connesione = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & My.Settings.path_db & ";Jet OLEDB:Database Password=<DB_PASSWORD>"

        Dim richiesta As New tabella_account
        richiesta.user = txtuser.Text
        richiesta.password = txtpassword.Text
        Dim mng_account As New manager_tabella_account(stringa_di_connesione)
        Dim account_trovato As tabella_account = mng_account.dettagli_record_per_user_paswword(richiesta)
        mng_account = Nothing

        ' A Nothing result is treated as a wrong user or password.
        If IsNothing(account_trovato) Then
            MsgBox("User o password errati", MsgBoxStyle.Critical, "DrateZo")
            txtpassword.Text = ""
            Exit Sub
        End If
        If account_trovato.amministratore = False Then
            MsgBox("Attenzione non sei abilitato ad eseguire questa procedura", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If

        ' info_account is set only for an administrator, and before view_lista_account opens.
        info_account = account_trovato
        Dim elenco As New view_lista_account
        Me.Hide()
        ' ShowDialog blocks until the list closes; this window stays hidden meanwhile and is
        ' disposed afterwards.
        elenco.ShowDialog()
        Me.Dispose()
    End Sub
End Class
