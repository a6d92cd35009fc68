Imports ixtelio

''' <summary>
''' Accesso: controlla user e password nella tabella account del database collegato, imposta
''' info_account e apre il menu principale (view_mn). Il controllo della licenza resta nel menu.
''' </summary>
Public Class view_accedi_sistema

    ''' <summary>
    ''' Restituisce l'account che ha user e password indicati, Nothing se non esiste.
    ''' </summary>
    Public Function verifica_account(ByVal user As String, ByVal password As String) As tabella_account
        Dim richiesta As New tabella_account
        richiesta.user = user
        richiesta.password = password
        Dim mng_account As New manager_tabella_account(stringa_di_connesione)
        verifica_account = mng_account.dettagli_record_per_user_paswword(richiesta)
        mng_account = Nothing
        richiesta = Nothing
    End Function

    Private Sub accedi()
        If txtuser.Text = "" Or txtpassword.Text = "" Then
            MsgBox("Inserire user e password", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If

        Dim account_trovato As tabella_account = verifica_account(txtuser.Text, txtpassword.Text)
        If IsNothing(account_trovato) Then
            MsgBox("User o password errati", MsgBoxStyle.Critical, "DrateZo")
            txtpassword.Text = ""
            txtpassword.Focus()
            Exit Sub
        End If

        info_account = account_trovato

        Me.Cursor = Cursors.WaitCursor
        ' Il menu è l'istanza predefinita, la stessa a cui le finestre figlie si agganciano con
        ' MdiParent = view_menu.
        view_mn = view_menu
        ' Senza codice di attivazione il menu si chiude da sé mentre si carica e apre la finestra di
        ' attivazione: la sua apertura finisce lì.
        Try
            view_mn.Show()
        Catch ex As ObjectDisposedException
        End Try
        Me.Cursor = Cursors.Default
        Me.Dispose()
    End Sub

    Private Sub btnaccedi_Click(sender As Object, e As EventArgs) Handles btnaccedi.Click
        accedi()
    End Sub

    Private Sub view_accedi_sistema_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Font = New Font(Me.Font.FontFamily, My.Settings.dimensione_font)
        Me.Text = "Accedi al sistema - " & My.Settings.path_db
    End Sub
End Class
