Imports System.Data.OleDb
Imports ixtelio

''' <summary>
''' Replaces the local anagrafica and fondi tables with the rows of the same tables in another
''' Access database file, then sets up counters through manager_tabella_indici. Button1 fills
''' TextBox1 with a path chosen from the view_elencoaz dialog. Button2 reads that path, so Button1
''' (or a path typed by hand) must come first. Button2 runs two deletes and two copies in one
''' transaction on stringa_di_connesione, and only after the commit calls
''' configura_contatori_per_nuovo_anno with the year from My.Settings.anno_esercizio_incorso.
''' </summary>
Public Class sincronizzaanagrafica


    ''' <summary>
    ''' If the dialog is closed without OK, TextBox1 keeps its previous path.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Dim frm As New view_elencoaz
            If frm.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                ' Column 1 of the chosen row holds the database path that Button2 imports from.
                Me.TextBox1.Text = CStr(frm.dtgrid(1, frm.dtgrid.CurrentCell.RowIndex).Value)
            End If
            frm.Dispose()
            frm = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' With no path chosen, only the warning is shown and no local record is deleted.
        If TextBox1.Text <> "" Then
            Dim conn As New OleDbConnection
            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            Dim tx As OleDbTransaction = Nothing
            Try
                tx = conn.BeginTransaction()
                Dim strsql As String = ""
                '-1- Cancella vecchia anagrafica
                strsql = "DELETE FROM anagrafica"
                ' Both tables are emptied before any insert so copied rows cannot clash with old
                ' local keys. All four statements share tx, so a failure leaves the old data.
                Dim cmd4 As OleDbCommand = New OleDbCommand()
                cmd4.CommandText = strsql
                cmd4.Connection = conn
                cmd4.Transaction = tx
                cmd4.ExecuteNonQuery()
                cmd4 = Nothing
                '-2- cancella vecchi fondi
                strsql = "DELETE FROM fondi"
                Dim cmd5 As OleDbCommand = New OleDbCommand()
                cmd5.CommandText = strsql
                cmd5.Connection = conn
                cmd5.Transaction = tx
                cmd5.ExecuteNonQuery()
                cmd5 = Nothing
                '-3- Aggiorna anagrafica
                strsql = "INSERT INTO anagrafica Select * From anagrafica IN '' [;DATABASE=" & TextBox1.Text & ";PWD=YOUR_DB_PASSWORD];"
                Dim cmd As OleDbCommand = New OleDbCommand()
                cmd.CommandText = strsql
                cmd.Connection = conn
                cmd.Transaction = tx
                cmd.ExecuteNonQuery()
                cmd = Nothing
                '-4- Aggiorna fondi
                strsql = "INSERT INTO fondi Select * From fondi IN '' [;DATABASE=" & TextBox1.Text & ";PWD=YOUR_DB_PASSWORD];"
                Dim cmd3 As OleDbCommand = New OleDbCommand()
                cmd3.CommandText = strsql
                cmd3.Connection = conn
                cmd3.Transaction = tx
                cmd3.ExecuteNonQuery()
                cmd3 = Nothing
                ' After the commit, conn is set to Nothing. If the counter step below then fails,
                ' the Catch only shows the message and the copied rows stay committed.
                tx.Commit()
                conn.Close()
                conn = Nothing
                '--------------------Gestione contatori--------
                Dim d As New manager_tabella_indici(stringa_di_connesione)
                d.configura_contatori_per_nuovo_anno(My.Settings.anno_esercizio_incorso)
                d = Nothing
                '----------------------------------------------
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
                ' conn is still set only when the failure came before the commit, so the rollback
                ' restores both deleted tables.
                If conn IsNot Nothing Then
                    tx.Rollback()
                    conn.Close()
                    conn = Nothing
                End If
            End Try
        Else
            MsgBox("Selezionare il database da sincronizzare", MsgBoxStyle.Exclamation, "DrateZo")
        End If
    End Sub
End Class
