''' <summary>
''' Manages the tipo_corrispettivo table through OleDb: it creates the table, inserts, updates and
''' deletes rows, lists them, loads one by id, and hands out the next id from a counter row in the
''' indici table. Each public method opens its own connection from the string given to the
''' constructor, runs one or two commands, and closes it, so no connection is held between calls.
''' Writes run inside a transaction that is committed on success and rolled back in the catch block.
''' Failures are shown to the user in a message box and become a False, Nothing or -1 return instead
''' of being rethrown. A new row is expected to take its id from contatore_record, which depends on
''' the counter row with id 57 that crea_tabella registers.
''' </summary>
Public Class manager_tabella_tipo_corrispettivo

    ''' <summary>
    ''' SQL text of the command being built; every method assigns it before building its command, so
    ''' no value carries over from an earlier call.
    ''' </summary>
    Private query As String
    Private stringa_di_connesione As String

    Public Sub New(connection_string As String)
        stringa_di_connesione = connection_string
    End Sub


    ''' <summary>
    ''' Returns True when a required field is missing, the reverse of the other methods' success
    ''' flag, and warns only about the first missing field. An id of 0 fails, and a description of
    ''' Nothing also fails because Visual Basic compares Nothing as equal to an empty string.
    ''' </summary>
    Private Function campi_obbligatori(ByVal obj As tabella_tipo_corrispettivo) As Boolean

        Dim errore As Boolean = False

        If obj.id_tipocorrispettivo = 0 Then

            MsgBox("Campo id obbligatorio", MsgBoxStyle.Exclamation, function_dll.titolo_libreria)
            errore = True

            Return errore

        End If

        If obj.descrizione = "" Then

            MsgBox("Campo descrizione obbligatorio", MsgBoxStyle.Exclamation, function_dll.titolo_libreria)
            errore = True

            Return errore

        End If

        Return errore

    End Function

    ''' <summary>
    ''' Returns True once the table exists and its counter row is registered, and False after
    ''' showing the error. If the CREATE fails, for example because the table is already there, the
    ''' counter row is not inserted.
    ''' </summary>
    Public Function crea_tabella() As Boolean

        Dim flag_errore As Boolean = False
        Dim cnn As OleDb.OleDbConnection = Nothing

        Try

            query = "CREATE TABLE tipo_corrispettivo (id_tipocorr INTEGER,descrizione_corr VARCHAR(50))"

            cnn = New OleDb.OleDbConnection

            cnn.ConnectionString = stringa_di_connesione
            cnn.Open()

            Dim cmd As OleDb.OleDbCommand

            cmd = New OleDb.OleDbCommand(query, cnn)

            cmd.ExecuteNonQuery()

            cmd = Nothing
            cnn.Close()
            cnn = Nothing

            ' Registers the counter row that contatore_record reads and increments; id 57 must
            ' match the idindice used there, and numero 0 starts the counter from zero.
            Dim t_indice As New tabella_indici
            With t_indice

                .id = 57
                .tabella = "tipo_corrispettivo"
                .numero = 0
                .anno = 2019
                .contatore_per_anno = False

            End With

            Dim man_indici As New manager_tabella_indici(stringa_di_connesione)
            man_indici.inserimento_record(t_indice)

            t_indice = Nothing
            man_indici = Nothing

            ' True signals success here and in the other write methods.
            flag_errore = True

        Catch EX As Exception
            If cnn IsNot Nothing Then cnn.Dispose()
            MsgBox(EX.Message)
            flag_errore = False
        End Try

        Return flag_errore

    End Function

    ''' <summary>
    ''' Inserts one row and returns True on success. The id must already be set, normally from
    ''' contatore_record; a validation failure or an id of -1 returns False without touching the
    ''' database.
    ''' </summary>
    Public Function inserimento_record(ByVal obj As tabella_tipo_corrispettivo) As Boolean

        Dim flag_errore As Boolean = False

        If campi_obbligatori(obj) = True Then

            flag_errore = False

            Return flag_errore

        End If

        ' -1 is what contatore_record returns when it could not advance the counter, so such an id
        ' is refused instead of being inserted.
        If obj.id_tipocorrispettivo = -1 Then

            MsgBox("Errore contatore", MsgBoxStyle.Critical, "DrateZo")

            flag_errore = False

        Else
            Dim tr As OleDb.OleDbTransaction = Nothing
            Dim cnn As OleDb.OleDbConnection = Nothing

            Try

                cnn = New OleDb.OleDbConnection
                cnn.ConnectionString = stringa_di_connesione
                cnn.Open()

                tr = cnn.BeginTransaction

                Dim cmd As OleDb.OleDbCommand

                cmd = New OleDb.OleDbCommand
                cmd.Connection = cnn

                query = "INSERT INTO tipo_corrispettivo (id_tipocorr,descrizione_corr) VALUES (@id_tipocorr,@descrizione_corr)"
                ' OleDb binds parameters by position, not by name, so these calls must stay in the
                ' same order as the placeholders in the VALUES list.
                function_dll.aggiungi_parametro(cmd, "@id_tipocorr", OleDb.OleDbType.Integer, obj.id_tipocorrispettivo)
                ' Appending an empty string turns a Nothing description into an empty one.
                function_dll.aggiungi_parametro(cmd, "@descrizione_corr", OleDb.OleDbType.VarChar, obj.descrizione & "")

                cmd.CommandText = query
                cmd.Transaction = tr
                cmd.ExecuteNonQuery()

                tr.Commit()
                cmd.Dispose()
                cmd = Nothing
                tr.Dispose()
                tr = Nothing
                cnn.Close()
                cnn.Dispose()
                cnn = Nothing

                flag_errore = True

                ' The confirmation appears only after the commit and cleanup succeed; an exception
                ' before this point skips it.
                messaggi.conferma_inserimento()

            Catch ex As Exception
                ' Rollback runs only if the transaction was started; the connection is then
                ' disposed without an explicit Close.
                If tr IsNot Nothing Then tr.Rollback()
                If cnn IsNot Nothing Then cnn.Dispose()
                flag_errore = False
                MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            End Try

        End If

        Return flag_errore

    End Function


    ''' <summary>
    ''' Changes the description of the row whose id matches obj; the id itself cannot be changed
    ''' here. An id with no matching row still commits and returns True, because the affected-row
    ''' count is not checked.
    ''' </summary>
    Public Function aggiornamento_record(ByVal obj As tabella_tipo_corrispettivo) As Boolean

        Dim flag_errore As Boolean = False

        If campi_obbligatori(obj) = True Then

            flag_errore = False

            Return flag_errore

        End If


        Dim tr As OleDb.OleDbTransaction = Nothing
        Dim cnn As OleDb.OleDbConnection = Nothing

        Try

            cnn = New OleDb.OleDbConnection
            cnn.ConnectionString = stringa_di_connesione
            cnn.Open()

            tr = cnn.BeginTransaction

            Dim cmd As OleDb.OleDbCommand

            cmd = New OleDb.OleDbCommand
            cmd.Connection = cnn

            'aggiorno
            query = "UPDATE tipo_corrispettivo SET descrizione_corr=@descrizione_corr WHERE id_tipocorr=@id_tipocorr"

            ' The SET parameter is added before the WHERE one because OleDb matches parameters by
            ' position.
            function_dll.aggiungi_parametro(cmd, "@descrizione_corr", OleDb.OleDbType.VarChar, obj.descrizione & "")
            function_dll.aggiungi_parametro(cmd, "@id_tipocorr", OleDb.OleDbType.Integer, obj.id_tipocorrispettivo)

            cmd.CommandText = query
            cmd.Transaction = tr
            cmd.ExecuteNonQuery()

            tr.Commit()
            cmd.Dispose()
            cmd = Nothing
            tr.Dispose()
            tr = Nothing
            cnn.Close()
            cnn.Dispose()
            cnn = Nothing

            flag_errore = True


            messaggi.conferma_aggiornamento()
        Catch ex As Exception
            If tr IsNot Nothing Then tr.Rollback()
            If cnn IsNot Nothing Then cnn.Dispose()
            flag_errore = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try

        Return flag_errore

    End Function

    ''' <summary>
    ''' Deletes the row with obj's id after a Yes/No prompt; answering No returns False with no
    ''' database access. Only the id of obj is used.
    ''' </summary>
    Public Function elimina_record(ByVal obj As tabella_tipo_corrispettivo) As Boolean

        Dim flag_errore As Boolean = False

        Dim scelta As Integer



        scelta = MsgBox("Sei sicuro di voler eliminare il record selezionato", MsgBoxStyle.YesNo, "DrateZo")

        If scelta = vbNo Then
            flag_errore = False
            Return flag_errore
        End If

        Dim tr As OleDb.OleDbTransaction = Nothing
        Dim cnn As OleDb.OleDbConnection = Nothing

        Try

            cnn = New OleDb.OleDbConnection
            cnn.ConnectionString = stringa_di_connesione
            cnn.Open()

            tr = cnn.BeginTransaction

            Dim cmd As OleDb.OleDbCommand

            cmd = New OleDb.OleDbCommand
            cmd.Connection = cnn

            query = "DELETE FROM tipo_corrispettivo  WHERE id_tipocorr=@id_tipocorr"

            function_dll.aggiungi_parametro(cmd, "@id_tipocorr", OleDb.OleDbType.Integer, obj.id_tipocorrispettivo)

            cmd.CommandText = query
            cmd.Transaction = tr

            ' As with the update, an id with no row deletes nothing and still returns True.
            cmd.ExecuteNonQuery()

            tr.Commit()
            cmd.Dispose()
            cmd = Nothing
            tr.Dispose()
            tr = Nothing
            cnn.Close()
            cnn.Dispose()
            cnn = Nothing

            flag_errore = True

        Catch ex As Exception
            If tr IsNot Nothing Then tr.Rollback()
            If cnn IsNot Nothing Then cnn.Dispose()
            flag_errore = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Elimina record")
        End Try

        Return flag_errore

    End Function

    ''' <summary>
    ''' Returns every row in the order the provider gives them, since there is no ORDER BY. It
    ''' returns Nothing when the table is empty and also after an error, so callers must check for
    ''' Nothing rather than for an empty list.
    ''' </summary>
    Public Function elenco_record() As List(Of tabella_tipo_corrispettivo)

        Dim lista As List(Of tabella_tipo_corrispettivo) = Nothing
        Dim cnn As OleDb.OleDbConnection = Nothing

        Try
            ''non ha clausola where per cui va a prendere tutti i record presenti nellla tabella
            query = "SELECT id_tipocorr,descrizione_corr FROM tipo_corrispettivo "

            cnn = New OleDb.OleDbConnection
            cnn.ConnectionString = stringa_di_connesione
            cnn.Open()

            Dim cmd As OleDb.OleDbCommand
            cmd = New OleDb.OleDbCommand
            cmd.Connection = cnn

            cmd.CommandText = query

            Dim dr As OleDb.OleDbDataReader

            dr = cmd.ExecuteReader

            ' The list is created only when rows exist, which is why an empty table yields
            ' Nothing.
            If dr.HasRows = True Then
                lista = New List(Of tabella_tipo_corrispettivo)

                While dr.Read

                    Dim obj As New tabella_tipo_corrispettivo


                    With obj

                        ' A DBNull id cannot be converted to Integer and raises an exception,
                        ' which the catch turns into a Nothing result.
                        .id_tipocorrispettivo = dr.Item("id_tipocorr")
                        ' A null description becomes an empty string through DBNull.ToString.
                        .descrizione = dr.Item("descrizione_corr").ToString

                    End With


                    lista.Add(obj)
                    obj = Nothing

                End While

            End If

            dr.Close()
            dr = Nothing

            cmd.Dispose()
            cmd = Nothing

            cnn.Close()
            cnn.Dispose()
            cnn = Nothing

        Catch ex As Exception
            If cnn IsNot Nothing Then cnn.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            lista = Nothing
        End Try

        Return lista

    End Function


    ''' <summary>
    ''' Looks up the row whose id equals obj's id and returns a new object filled from it. It
    ''' returns Nothing if no row matches or a read fails; obj itself is not changed.
    ''' </summary>
    Public Function dettagli_record(ByVal obj As tabella_tipo_corrispettivo) As tabella_tipo_corrispettivo

        Dim oggetto As tabella_tipo_corrispettivo = Nothing
        Dim cnn As OleDb.OleDbConnection = Nothing

        Try
            query = "SELECT id_tipocorr,descrizione_corr FROM tipo_corrispettivo  WHERE id_tipocorr=@id_tipocorr"

            cnn = New OleDb.OleDbConnection
            cnn.ConnectionString = stringa_di_connesione
            cnn.Open()

            Dim cmd As OleDb.OleDbCommand
            cmd = New OleDb.OleDbCommand
            function_dll.aggiungi_parametro(cmd, "@id_tipocorr", OleDb.OleDbType.Integer, obj.id_tipocorrispettivo)
            cmd.Connection = cnn

            cmd.CommandText = query

            Dim dr As OleDb.OleDbDataReader

            dr = cmd.ExecuteReader

            If dr.HasRows = True Then

                ' Only the first row is read; more than one row could match only if ids were
                ' duplicated, which the CREATE TABLE statement does not prevent.
                dr.Read()

                oggetto = New tabella_tipo_corrispettivo
                With oggetto

                    .id_tipocorrispettivo = dr.Item("id_tipocorr")
                    .descrizione = dr.Item("descrizione_corr").ToString


                End With

            End If

            dr.Close()
            dr = Nothing

            cmd.Dispose()
            cmd = Nothing

            cnn.Close()
            cnn.Dispose()
            cnn = Nothing

        Catch ex As Exception
            If cnn IsNot Nothing Then cnn.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            oggetto = Nothing
        End Try

        Return oggetto

    End Function


    ''' <summary>
    ''' Advances the shared counter in indici and returns its new value, or -1 on any failure. The
    ''' read and the update run in one transaction, so a failure leaves the stored counter
    ''' unchanged. Example: a stored numeroindice of 4 is updated to 5 and 5 is returned, to be used
    ''' as the next id for inserimento_record.
    ''' </summary>
    Public Function contatore_record() As Integer

        Dim tr As OleDb.OleDbTransaction = Nothing
        Dim cnn As OleDb.OleDbConnection = Nothing
        Dim dr As OleDb.OleDbDataReader = Nothing

        Try

            ' Assigning to the function name sets the return value early, so the result stays -1
            ' unless the final assignment is reached.
            contatore_record = -1

            cnn = New OleDb.OleDbConnection
            cnn.ConnectionString = stringa_di_connesione
            cnn.Open()

            tr = cnn.BeginTransaction

            Dim cmd As OleDb.OleDbCommand
            cmd = New OleDb.OleDbCommand

            query = "SELECT * FROM indici WHERE idindice=57"

            cmd.Connection = cnn
            cmd.CommandText = query
            cmd.Transaction = tr

            dr = cmd.ExecuteReader

            Dim contatore As Integer = 0

            Dim flag As Boolean
            flag = dr.Read
            ' The result of Read is not checked: if there is no row with idindice 57, reading the
            ' column throws and the catch returns -1.
            contatore = dr.Item("numeroindice")
            contatore = contatore + 1
            ' The reader is closed before the UPDATE because a connection with an open data reader
            ' cannot run another command.
            dr.Close()
            dr = Nothing

            Dim cmd1 As OleDb.OleDbCommand
            cmd1 = New OleDb.OleDbCommand
            query = "UPDATE indici SET numeroindice=" & contatore & " WHERE idindice=57"
            cmd1.Connection = cnn
            cmd1.CommandText = query
            cmd1.Transaction = tr
            cmd1.ExecuteNonQuery()

            cmd.Dispose()
            cmd = Nothing
            cmd1.Dispose()
            cmd1 = Nothing
            tr.Commit()
            tr.Dispose()
            tr = Nothing
            cnn.Dispose()
            cnn.Close()
            cnn = Nothing

            contatore_record = contatore

        Catch ex As Exception
            ' The reader may still be open if the exception came from reading the column, so it is
            ' closed before the rollback.
            If dr IsNot Nothing Then dr.Close()
            If tr IsNot Nothing Then
                tr.Rollback()
                tr.Dispose()
                tr = Nothing
            End If
            If cnn IsNot Nothing Then cnn.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Contatore record")
            contatore_record = -1
        End Try

    End Function


End Class
