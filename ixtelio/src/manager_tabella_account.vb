Imports ixtelio.tabella_account
Public Class manager_tabella_account
    ''' <summary>
    ''' Holds the SQL text for the current call. Each method that reaches the database overwrites it
    ''' before building its command, so it carries nothing useful from one call to the next.
    ''' </summary>
    Dim query As String

    ''' <summary>
    ''' Each method opens its own connection from this string and closes it before returning, so no
    ''' connection stays open between calls.
    ''' </summary>
    Private stringa_di_connesione As String
    Public Sub New(ByVal connection_string As String)
        stringa_di_connesione = connection_string
    End Sub

    ''' <summary>
    ''' Returns the number of rows in account, or -1 if the query throws. The -1 lets a caller tell
    ''' a failure apart from an empty table, which gives 0.
    ''' </summary>
    Public Function conta_account() As Integer
        Dim ris As Integer
        ris = 0

        Dim conn As System.Data.OleDb.OleDbConnection
        conn = New System.Data.OleDb.OleDbConnection
        conn.ConnectionString = stringa_di_connesione
        conn.Open()
        Try
            Dim cmd As System.Data.OleDb.OleDbCommand
            cmd = New System.Data.OleDb.OleDbCommand
            cmd.Connection = conn
            query = "SELECT COUNT(id) FROM account"
            cmd.CommandText = query
            ' ExecuteScalar returns an Object holding the COUNT result. Visual Basic converts it
            ' implicitly to Integer on assignment.
            ris = cmd.ExecuteScalar()
            cmd = Nothing
            conn.Close()
            conn = Nothing
        Catch ex As Exception
            conn.Close()
            conn = Nothing
            ris = -1
        End Try
        conta_account = ris
        Return conta_account
    End Function

    ''' <summary>
    ''' Creates the account table and seeds it with three rows over one connection, returning True
    ''' only if all four statements succeed. The statements run without a transaction, so a failure
    ''' partway leaves whatever ran before it in place. A second call fails at CREATE TABLE because
    ''' the table already exists.
    ''' </summary>
    Public Function crea_tabella() As Boolean
        Dim ris As Boolean
        ris = False

        Dim conn As System.Data.OleDb.OleDbConnection
        conn = New System.Data.OleDb.OleDbConnection
        conn.ConnectionString = stringa_di_connesione
        conn.Open()
        Try
            ' id is an AUTOINCREMENT key and user1 is UNIQUE. That uniqueness is what lets the
            ' login lookup further down expect at most one matching row.
            query = "CREATE TABLE account (id AUTOINCREMENT PRIMARY KEY,user1 VARCHAR(50) UNIQUE,password1 VARCHAR(50),amministratore1 YESNO)"

            Dim cmd1 As System.Data.OleDb.OleDbCommand
            cmd1 = New System.Data.OleDb.OleDbCommand(query, conn)
            cmd1.ExecuteNonQuery()
            cmd1 = Nothing

            ' Seed rows leave id out so the database assigns it. The first two are marked as
            ' administrators and the third is not.
            query = "INSERT INTO account (user1,password1,amministratore1) VALUES('dratezo','dratezo',true)"
            Dim cmd2 As System.Data.OleDb.OleDbCommand
            cmd2 = New System.Data.OleDb.OleDbCommand(query, conn)
            cmd2.ExecuteNonQuery()
            cmd2 = Nothing

            query = "INSERT INTO account (user1,password1,amministratore1) VALUES('root','root',true)"
            Dim cmd3 As System.Data.OleDb.OleDbCommand
            cmd3 = New System.Data.OleDb.OleDbCommand(query, conn)
            cmd3.ExecuteNonQuery()
            cmd3 = Nothing

            query = "INSERT INTO  account (user1,password1,amministratore1) VALUES('admin','admin',False)"
            Dim cmd4 As System.Data.OleDb.OleDbCommand
            cmd4 = New System.Data.OleDb.OleDbCommand(query, conn)
            cmd4.ExecuteNonQuery()
            cmd4 = Nothing


            conn.Close()
            conn = Nothing
            ris = True
        Catch ex As Exception
            ris = False
            conn.Close()
            conn = Nothing

            ' Errors are shown to the user here rather than thrown, so the caller only sees False.
            MsgBox(ex.Message)
        End Try

        crea_tabella = ris
        Return crea_tabella

    End Function
    ''' <summary>
    ''' Inserts obj as a new row inside a transaction and returns True on success. obj.id is only
    ''' checked against -1 and is never written, because the database assigns id.
    ''' </summary>
    Public Function inserimento_record(obj As tabella_account) As Boolean

        Dim ris As Boolean
        ris = False

        ' -1 is treated as an invalid counter value. The method shows an error and returns False
        ' without opening a connection.
        If (obj.id = -1) Then
            MsgBox("Errore contatore", MsgBoxStyle.Critical, "DrateZo")
            ris = False
        Else
            Dim trans As System.Data.OleDb.OleDbTransaction = Nothing
            Dim conn As System.Data.OleDb.OleDbConnection = Nothing
            Try

                conn = New System.Data.OleDb.OleDbConnection
                conn.ConnectionString = stringa_di_connesione
                conn.Open()
                trans = conn.BeginTransaction()

                Dim cmd As System.Data.OleDb.OleDbCommand
                cmd = New System.Data.OleDb.OleDbCommand
                cmd.Connection = conn
                query = "INSERT INTO account (user1,password1,amministratore1) VALUES (@user1,@password1,@amministratore1)"

                ' Appending "" turns a Nothing user or password into an empty string before
                ' binding. The three parameters are added in the same order as the placeholders in
                ' the query, because OleDb binds by position, not by name.
                aggiungi_parametro(cmd, "@user1", System.Data.OleDb.OleDbType.VarChar, obj.user & "")
                aggiungi_parametro(cmd, "@password1", System.Data.OleDb.OleDbType.VarChar, obj.password & "")
                aggiungi_parametro(cmd, "@amministratore1", System.Data.OleDb.OleDbType.Boolean, obj.amministratore)


                cmd.CommandText = query
                cmd.Transaction = trans
                cmd.ExecuteNonQuery()
                trans.Commit()

                cmd.Dispose()
                cmd = Nothing

                trans.Dispose()
                ' Setting trans to Nothing after the commit matters. If a later step throws, the
                ' Catch then skips Rollback on a transaction that is already committed and
                ' disposed.
                trans = Nothing

                conn.Close()
                conn.Dispose()
                conn = Nothing

                ris = True

                ' Runs only after the row is committed and the connection is closed.
                conferma_inserimento()

            Catch ex As Exception
                ' The Null checks cover failures that happen before the connection or the
                ' transaction was created.
                If trans IsNot Nothing Then trans.Rollback()
                If conn IsNot Nothing Then conn.Dispose()
                ris = False
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Inserimento record")
            End Try

        End If


        inserimento_record = ris
        Return inserimento_record
    End Function
    ''' <summary>
    ''' Overwrites user1, password1 and amministratore1 of the row whose id equals obj.id, inside a
    ''' transaction. An id that matches no row affects 0 rows and still returns True. For example,
    ''' with obj.id = 7 and no row 7, nothing changes, the commit succeeds and the result is True.
    ''' </summary>
    Public Function aggiornamento_record(obj As tabella_account) As Boolean

        Dim ris As Boolean
        ris = False
        Dim trans As System.Data.OleDb.OleDbTransaction = Nothing
        Dim conn As System.Data.OleDb.OleDbConnection = Nothing

        Try
            conn = New System.Data.OleDb.OleDbConnection
            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            trans = conn.BeginTransaction()
            Dim cmd As System.Data.OleDb.OleDbCommand
            cmd = New System.Data.OleDb.OleDbCommand
            cmd.Connection = conn
            query = "UPDATE account SET user1=@user1,password1=@password1,amministratore1=@amministratore1 WHERE id=@id"

            aggiungi_parametro(cmd, "@user1", System.Data.OleDb.OleDbType.VarChar, obj.user & "")
            aggiungi_parametro(cmd, "@password1", System.Data.OleDb.OleDbType.VarChar, obj.password & "")
            aggiungi_parametro(cmd, "@amministratore1", System.Data.OleDb.OleDbType.Boolean, obj.amministratore)
            ' @id is added last because its placeholder comes last in the query. Positional
            ' binding would otherwise put the id into a SET column.
            aggiungi_parametro(cmd, "@id", System.Data.OleDb.OleDbType.Integer, obj.id)

            cmd.CommandText = query
            cmd.Transaction = trans
            cmd.ExecuteNonQuery()
            trans.Commit()

            cmd.Dispose()
            cmd = Nothing

            trans.Dispose()
            trans = Nothing

            conn.Close()
            conn.Dispose()
            conn = Nothing

            ris = True
            ' Runs only once the update is committed.
            conferma_aggiornamento()

        Catch ex As Exception


            If trans IsNot Nothing Then trans.Rollback()
            If conn IsNot Nothing Then conn.Dispose()




            ris = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")

        End Try

        aggiornamento_record = ris
        Return aggiornamento_record
    End Function

    ''' <summary>
    ''' Asks the user to confirm, then deletes the row whose id equals obj.id inside a transaction.
    ''' Answering No returns False without touching the database.
    ''' </summary>
    Public Function elimina_record(obj As tabella_account) As Boolean

        Dim ris As Boolean
        ris = False


        Dim cmd As Integer
        ' With vbYesNo the dialog returns only Yes or No, so any answer other than No goes on to
        ' the delete.
        cmd = MsgBox("Sei sicuro di voler eliminare il record selezionato", vbYesNo, titolo_libreria)
        If (cmd = MsgBoxResult.No) Then
            ris = False
            elimina_record = ris
            Return elimina_record
        End If

        Dim trans As System.Data.OleDb.OleDbTransaction = Nothing
        Dim conn As System.Data.OleDb.OleDbConnection = Nothing
        Try
            conn = New System.Data.OleDb.OleDbConnection
            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            trans = conn.BeginTransaction()
            Dim cmd1 As System.Data.OleDb.OleDbCommand
            cmd1 = New System.Data.OleDb.OleDbCommand
            cmd1.Connection = conn
            query = "DELETE FROM account  WHERE id=@id"

            ' Only obj.id is used. An id with no matching row deletes nothing and still returns
            ' True.
            aggiungi_parametro(cmd1, "@id", System.Data.OleDb.OleDbType.Integer, obj.id)

            cmd1.CommandText = query
            cmd1.Transaction = trans
            cmd1.ExecuteNonQuery()
            trans.Commit()

            cmd1.Dispose()
            cmd1 = Nothing
            trans.Dispose()
            trans = Nothing

            conn.Close()
            conn.Dispose()
            conn = Nothing

            ris = True

        Catch ex As Exception
            If trans IsNot Nothing Then trans.Rollback()
            If conn IsNot Nothing Then conn.Dispose()

            ris = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Elimina record")


        End Try
        elimina_record = ris
        Return elimina_record
    End Function


    ''' <summary>
    ''' Returns every account with id greater than 1 as a list. The result is Nothing, not an empty
    ''' list, both when no row qualifies and when an error occurs, so callers must check for
    ''' Nothing.
    ''' </summary>
    Public Function elenco_record() As List(Of tabella_account)
        Dim ris As List(Of tabella_account)
        ris = Nothing


        Dim conn As System.Data.OleDb.OleDbConnection = Nothing
        Dim dr As System.Data.OleDb.OleDbDataReader = Nothing
        Try
            ' The id>1 filter leaves out the row with id 1. For example, rows with ids 1, 2 and 3
            ' give a list of two objects, with ids 2 and 3.
            query = "SELECT id,user1,password1,amministratore1 FROM account WHERE id>1"

            conn = New System.Data.OleDb.OleDbConnection
            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            Dim cmd As System.Data.OleDb.OleDbCommand
            cmd = New System.Data.OleDb.OleDbCommand
            cmd.Connection = conn
            cmd.CommandText = query
            dr = cmd.ExecuteReader


            ' The list is created only if there are rows. This is why an empty result comes back
            ' as Nothing.
            If dr.HasRows Then
                ris = New List(Of tabella_account)
                Do While dr.Read()
                    Dim t As New tabella_account()
                    With t
                        .id = dr("id")
                        .user = dr("user1").ToString()
                        .password = dr("password1").ToString()
                        ' The YESNO column arrives as a Boolean in the reader and is assigned
                        ' directly to the Boolean property.
                        .amministratore = dr("amministratore1")


                    End With

                    ris.Add(t)
                    t = Nothing

                Loop
            End If


            dr.Close()
            dr = Nothing

            cmd.Dispose()
            cmd = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing

        Catch ex As Exception
            If dr IsNot Nothing Then dr.Close()
            If conn IsNot Nothing Then conn.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            ' A partly filled list is discarded on error, so the caller never receives incomplete
            ' data.
            ris = Nothing
        End Try

        elenco_record = ris

        Return elenco_record
    End Function
    ''' <summary>
    ''' Looks up a single row by obj.id and returns a new object filled from it, or Nothing if no
    ''' row matches or an error occurs. The argument object itself is not modified.
    ''' </summary>
    Public Function dettagli_record(obj As tabella_account) As tabella_account
        Dim ris As tabella_account
        ris = Nothing


        Dim conn As System.Data.OleDb.OleDbConnection = Nothing
        Dim dr As System.Data.OleDb.OleDbDataReader = Nothing
        Try
            query = "SELECT id,user1,password1,amministratore1 FROM account  WHERE id=@id"

            conn = New System.Data.OleDb.OleDbConnection
            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            Dim cmd As System.Data.OleDb.OleDbCommand
            cmd = New System.Data.OleDb.OleDbCommand

            aggiungi_parametro(cmd, "@id", System.Data.OleDb.OleDbType.Integer, obj.id)

            cmd.Connection = conn
            cmd.CommandText = query
            dr = cmd.ExecuteReader

            ' id is the primary key, so at most one row can match, and only the first Read is
            ' needed.
            If dr.HasRows Then
                dr.Read()
                ris = New tabella_account()
                With ris
                    .id = dr("id")
                    .user = dr("user1").ToString()
                    .password = dr("password1").ToString()
                    .amministratore = dr("amministratore1")

                End With
            End If

            dr.Close()
            dr = Nothing
            cmd.Dispose()
            cmd = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing

        Catch ex As Exception
            If dr IsNot Nothing Then dr.Close()
            If conn IsNot Nothing Then conn.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            ris = Nothing

        End Try

        dettagli_record = ris

        Return dettagli_record


    End Function

    ''' <summary>
    ''' Returns the account whose user1 and password1 both equal the values in obj, or Nothing when
    ''' there is no match. Because user1 is UNIQUE, at most one row can qualify, and only that row
    ''' is read.
    ''' </summary>
    Public Function dettagli_record_per_user_paswword(obj As tabella_account) As tabella_account

        Dim ris As tabella_account
        ris = Nothing


        Dim conn As System.Data.OleDb.OleDbConnection = Nothing
        Dim dr As System.Data.OleDb.OleDbDataReader = Nothing
        Try
            ' The placeholders are @user1 then @password1, matching the order in which the
            ' parameters are added below.
            query = "SELECT id,user1,password1,amministratore1 FROM account  WHERE user1=@user1 AND password1=@password1"

            conn = New System.Data.OleDb.OleDbConnection
            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            Dim cmd As System.Data.OleDb.OleDbCommand
            cmd = New System.Data.OleDb.OleDbCommand

            aggiungi_parametro(cmd, "@user1", System.Data.OleDb.OleDbType.VarChar, obj.user)
            aggiungi_parametro(cmd, "@password1", System.Data.OleDb.OleDbType.VarChar, obj.password)
            cmd.Connection = conn
            cmd.CommandText = query
            dr = cmd.ExecuteReader

            If dr.HasRows Then
                dr.Read()
                ris = New tabella_account()
                With ris
                    .id = dr("id")
                    .user = dr("user1").ToString()
                    .password = dr("password1").ToString()
                    .amministratore = dr("amministratore1")
                End With
            End If


            dr.Close()
            dr = Nothing
            cmd.Dispose()
            cmd = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing

        Catch ex As Exception
            If dr IsNot Nothing Then dr.Close()
            If conn IsNot Nothing Then conn.Dispose()

            ' Unlike the other readers, this method shows no message on error. A failure and a
            ' failed match both come back as Nothing.
            ris = Nothing

        End Try

        dettagli_record_per_user_paswword = ris
        Return dettagli_record_per_user_paswword
    End Function
End Class
