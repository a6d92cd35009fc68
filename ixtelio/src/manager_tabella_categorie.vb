''' <summary>
''' Moves category rows between an OleDb database table named categorie and tabella_categorie
''' objects. The categorie table has an integer key and a description of up to 250 characters. Each
''' public method opens its own connection from the string given to the constructor, runs its SQL
''' (contatore_record runs two statements), and closes the connection again. The methods that use
''' categorie expect the table to exist, and crea_tabella can create it. Writes run inside a
''' transaction that is committed on success and rolled back on an exception. Except in
''' crea_tabella, failures are caught and reported to the user through message boxes.
''' </summary>
Public Class manager_tabella_categorie
    ''' <summary>
    ''' Holds the SQL text of the most recent call; every method assigns it before building its
    ''' command, so no value carries over between calls.
    ''' </summary>
    Dim query As String
    ''' <summary>
    ''' Supplied once at construction and reused to open a fresh OleDb connection in every method.
    ''' </summary>
    Dim stringa_di_connesione As String


    Public Sub New(ByVal connection_string As String)

        stringa_di_connesione = connection_string
    End Sub

    ''' <summary>
    ''' Runs CREATE TABLE for categorie and returns True on success; any exception from opening the
    ''' connection or executing the statement yields False, and no message is shown.
    ''' </summary>
    Public Function crea_tabella() As Boolean
        Dim result As Boolean = False
        Dim connessione = New Data.OleDb.OleDbConnection
        Try
            query = "CREATE TABLE categorie (id_categoria INTEGER PRIMARY KEY,descrizione_categoria VARCHAR(250))"
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            Dim comando = New Data.OleDb.OleDbCommand(query, connessione)
            comando.ExecuteNonQuery()
            comando = Nothing
            connessione.Close()
            connessione = Nothing
            result = True
        Catch ex As Exception
            If connessione IsNot Nothing Then connessione.Dispose()
            result = False
            Return result

        End Try
        Return result
    End Function

    ''' <summary>
    ''' Returns True when a required field is missing, which is the reverse of a pass check, after
    ''' showing which field is missing; callers therefore abort on True. Only the first missing
    ''' field is reported.
    ''' </summary>
    Private Function campi_obbligatori(ByVal obj As tabella_categorie) As Boolean
        Dim result As Boolean = False
        ' An id of 0 counts as missing, and 0 is the Integer default of a new tabella_categorie,
        ' so category 0 can never be inserted or updated through this class.
        If obj.id_categoria = 0 Then
            MsgBox("Campo id obbligatorio", MsgBoxStyle.Exclamation, function_dll.titolo_libreria)
            result = True
            Return result
        End If

        ' In Visual Basic a Nothing string compares equal to "", so an unset description is
        ' rejected here as well.
        If obj.descrizione_categoria = "" Then
            MsgBox("Campo descrizione obbligatorio", MsgBoxStyle.Exclamation, function_dll.titolo_libreria)
            result = True
            Return result
        End If
        Return result
    End Function

    ''' <summary>
    ''' Validates the object, then inserts one row inside a transaction. It returns True on commit
    ''' and False on a validation failure or any exception, which is shown to the user. A duplicate
    ''' id_categoria makes the INSERT fail on the primary key and lands in the Catch block.
    ''' </summary>
    Public Function inserimento_record(ByVal obj As tabella_categorie) As Boolean
        Dim result As Boolean = False
        If campi_obbligatori(obj) = True Then
            result = False
            Return result
        End If

        Dim transazione As Data.OleDb.OleDbTransaction = Nothing

        Dim connessione = New Data.OleDb.OleDbConnection
        Try
            Dim comando As Data.OleDb.OleDbCommand
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()

            transazione = connessione.BeginTransaction
            comando = New Data.OleDb.OleDbCommand
            comando.Connection = connessione
            query = "INSERT INTO categorie (id_categoria,descrizione_categoria) VALUES (@id_categoria,@descrizione_categoria)"

            ' The OleDb provider binds parameters by position, not by name, so they are added in
            ' the same order as the placeholders appear in the INSERT text.
            function_dll.aggiungi_parametro(comando, "@id_categoria", Data.OleDb.OleDbType.Integer, obj.id_categoria)
            ' Appending "" turns a Nothing description into an empty string, so the parameter
            ' never carries a null value.
            function_dll.aggiungi_parametro(comando, "@descrizione_categoria", Data.OleDb.OleDbType.VarChar, obj.descrizione_categoria & "")

            comando.CommandText = query
            comando.Transaction = transazione
            comando.ExecuteNonQuery()
            transazione.Commit()
            comando.Dispose()
            comando = Nothing
            transazione.Dispose()
            transazione = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            result = True
        Catch ex As Exception
            ' Rolls back only if the transaction was started; an exception while opening the
            ' connection leaves transazione as Nothing.
            If transazione IsNot Nothing Then transazione.Rollback()
            result = False
            If connessione IsNot Nothing Then connessione.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Inserimento record")
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Follows the same flow as inserimento_record but rewrites the description of the row matching
    ''' id_categoria. An id with no matching row updates nothing and still returns True, because the
    ''' affected row count is not checked.
    ''' </summary>
    Public Function aggiornamento_record(ByVal obj As tabella_categorie) As Boolean
        Dim result As Boolean = False
        If campi_obbligatori(obj) = True Then
            result = False
            Return result
        End If

        Dim transazione As Data.OleDb.OleDbTransaction = Nothing

        Dim connessione = New Data.OleDb.OleDbConnection
        Try
            Dim comando As Data.OleDb.OleDbCommand
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()

            transazione = connessione.BeginTransaction
            comando = New Data.OleDb.OleDbCommand
            comando.Connection = connessione
            query = "UPDATE categorie SET descrizione_categoria=@descrizione_categoria WHERE id_categoria=@id_categoria"

            ' Description is added before id because positional binding must follow the UPDATE
            ' text, where @descrizione_categoria comes first.
            function_dll.aggiungi_parametro(comando, "@descrizione_categoria", Data.OleDb.OleDbType.VarChar, obj.descrizione_categoria & "")
            function_dll.aggiungi_parametro(comando, "@id_categoria", Data.OleDb.OleDbType.Integer, obj.id_categoria)

            comando.CommandText = query
            comando.Transaction = transazione
            comando.ExecuteNonQuery()
            transazione.Commit()
            comando.Dispose()
            comando = Nothing
            transazione.Dispose()
            transazione = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            result = True
        Catch ex As Exception
            If transazione IsNot Nothing Then transazione.Rollback()
            result = False
            If connessione IsNot Nothing Then connessione.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Aggiornamento record")
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Asks the user for confirmation, then deletes the row with obj's id_categoria; only the id is
    ''' read from obj. As with the update, a missing row still gives True.
    ''' </summary>
    Public Function elimina_record(ByVal obj As tabella_categorie) As Boolean
        Dim result As Boolean = False
        ' Answering No returns False without touching the database; with the YesNo style the only
        ' other answer is Yes, which proceeds.
        Dim r As Integer = MsgBox("Sei sicuro di voler eliminare il record selezionato", MsgBoxStyle.YesNo, function_dll.titolo_libreria)
        If r = vbNo Then
            result = False
            Return result
        End If

        Dim transazione As Data.OleDb.OleDbTransaction = Nothing

        Dim connessione = New Data.OleDb.OleDbConnection
        Try
            Dim comando As Data.OleDb.OleDbCommand
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()

            transazione = connessione.BeginTransaction
            comando = New Data.OleDb.OleDbCommand
            comando.Connection = connessione
            query = "DELETE FROM categorie  WHERE id_categoria=@id_categoria"
            function_dll.aggiungi_parametro(comando, "@id_categoria", Data.OleDb.OleDbType.Integer, obj.id_categoria)
            comando.CommandText = query
            comando.Transaction = transazione
            comando.ExecuteNonQuery()
            transazione.Commit()
            comando.Dispose()
            comando = Nothing
            transazione.Dispose()
            transazione = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            result = True
        Catch ex As Exception
            If transazione IsNot Nothing Then transazione.Rollback()
            result = False
            If connessione IsNot Nothing Then connessione.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Elimina record")
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Reads every category into a new list in the order the database returns them, since the query
    ''' has no ORDER BY.
    ''' </summary>
    Public Function elenco_record() As List(Of tabella_categorie)
        Dim result As List(Of tabella_categorie) = Nothing

        Dim connessione = New Data.OleDb.OleDbConnection
        Dim reader As Data.OleDb.OleDbDataReader = Nothing
        Try
            query = "SELECT id_categoria,descrizione_categoria" & " FROM categorie "
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            Dim comando = New Data.OleDb.OleDbCommand
            comando.Connection = connessione
            comando.CommandText = query
            reader = comando.ExecuteReader
            ' An empty table leaves result as Nothing rather than an empty list, so callers get
            ' Nothing both when there are no rows and after an error.
            If reader.HasRows = True Then
                Dim elenco As New List(Of tabella_categorie)
                While reader.Read
                    Dim obj = New tabella_categorie
                    With obj
                        ' The id value is converted to Integer by late binding, while ToString on
                        ' the description turns a DBNull value into an empty string.
                        .id_categoria = reader("id_categoria")
                        .descrizione_categoria = reader("descrizione_categoria").ToString
                    End With
                    elenco.Add(obj)
                    obj = Nothing

                End While
                result = elenco

            End If
            reader.Close()
            reader = Nothing
            comando.Dispose()
            comando = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
        Catch ex As Exception
            If reader IsNot Nothing Then reader.Close()
            If connessione IsNot Nothing Then connessione.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore elenco record")
            result = Nothing
        End Try

        Return result
    End Function


    ''' <summary>
    ''' Looks up a category by obj.id_categoria only and returns a new object filled from the
    ''' database, or Nothing when no row matches or an error occurs.
    ''' </summary>
    Public Function dettagli_record(ByVal obj As tabella_categorie) As tabella_categorie
        Dim result As tabella_categorie = Nothing

        Dim connessione = New Data.OleDb.OleDbConnection
        Dim reader As Data.OleDb.OleDbDataReader = Nothing
        Try
            query = "SELECT id_categoria,descrizione_categoria" & " FROM categorie  WHERE id_categoria=@id_categoria"
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            Dim comando = New Data.OleDb.OleDbCommand
            function_dll.aggiungi_parametro(comando, "@id_categoria", Data.OleDb.OleDbType.Integer, obj.id_categoria)
            comando.Connection = connessione
            comando.CommandText = query
            reader = comando.ExecuteReader
            If reader.HasRows = True Then

                ' id_categoria is the primary key, so at most one row can match, and only that row
                ' is read.
                reader.Read()
                Dim det = New tabella_categorie
                With det
                    .id_categoria = reader("id_categoria")
                    .descrizione_categoria = reader("descrizione_categoria").ToString
                End With
                result = det
                det = Nothing
            End If
            reader.Close()
            reader = Nothing
            comando.Dispose()
            comando = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
        Catch ex As Exception
            If reader IsNot Nothing Then reader.Close()
            If connessione IsNot Nothing Then connessione.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore dettagli record")
            result = Nothing
        End Try

        Return result
    End Function


    ''' <summary>
    ''' Increments the counter in the numeroindice column of the indici row whose idindice is 14,
    ''' reading and writing it within one transaction, and returns the new value. For example, a
    ''' stored 41 becomes 42 and 42 is returned. Any failure, including a missing row, rolls back
    ''' and returns -1.
    ''' </summary>
    Public Function contatore_record() As Integer
        Dim transazione As Data.OleDb.OleDbTransaction = Nothing
        Dim connessione = New Data.OleDb.OleDbConnection
        Dim reader As Data.OleDb.OleDbDataReader = Nothing
        Try
            Dim result As Integer = -1
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()

            transazione = connessione.BeginTransaction
            Dim comando = New Data.OleDb.OleDbCommand
            Dim comando_update As Data.OleDb.OleDbCommand
            query = "SELECT * FROM indici WHERE idindice=14"
            comando.Connection = connessione
            comando.CommandText = query
            comando.Transaction = transazione

            reader = comando.ExecuteReader
            Dim numero As Integer = 0

            Dim test As Boolean = reader.Read
            ' If no row matched, Read returns False and reading the column throws, which sends
            ' control to the Catch block and yields -1.
            numero = reader.Item("numeroindice")
            numero = numero + 1

            reader.Close()
            reader = Nothing

            comando_update = New Data.OleDb.OleDbCommand
            query = "UPDATE indici SET numeroindice=@numeroindice WHERE idindice=14"
            ' The update runs on the same connection and transaction as the read, so the read and
            ' the increment are committed together.
            function_dll.aggiungi_parametro(comando_update, "@numeroindice", Data.OleDb.OleDbType.Integer, numero)
            comando_update.Connection = connessione
            comando_update.CommandText = query
            comando_update.Transaction = transazione
            comando_update.ExecuteNonQuery()
            comando.Dispose()
            comando = Nothing
            comando_update.Dispose()
            comando_update = Nothing
            transazione.Commit()
            transazione.Dispose()
            transazione = Nothing
            connessione.Dispose()
            connessione.Close()
            connessione = Nothing
            ' result is set only after Commit, so the caller receives the new number only once it
            ' has been stored.
            result = numero

            Return result
        Catch ex As Exception
            If reader IsNot Nothing Then reader.Close()
            If transazione IsNot Nothing Then
                transazione.Rollback()
                transazione.Dispose()
            End If
            transazione = Nothing
            If connessione IsNot Nothing Then connessione.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Contatore record")
            Return -1

        End Try

    End Function

End Class
