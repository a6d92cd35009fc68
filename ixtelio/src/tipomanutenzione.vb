' Provides create, insert, update, delete, list, single-lookup and next-key operations on the
' tipomanutenzioni table through OLE DB, exchanging rows as tabellatipomanutenzioni objects. Each
' method opens its own connection from the string given to the constructor, runs one SQL statement
' and closes the connection, so calls can be made in any order once the table exists. The shared
' query field is overwritten at the start of every method and only ever holds the last SQL text.
' Failures are reported to the user with a message box and signalled to the caller through a
' False, Nothing or -1 result rather than an exception.
Imports System.Data.OleDb
Public Class managertipomanutenzione
    ''' <summary>
    ''' Rewritten by every method before use; it holds only the SQL of the most recent call.
    ''' </summary>
    Private query As String
    Private stringa_di_connesione As String
    Public Sub New(ByVal connection_string As String)
        stringa_di_connesione = connection_string
    End Sub
    ''' <summary>
    ''' Creates the three-column table; returns True only if the statement ran without an exception,
    ''' and reports nothing to the user on failure.
    ''' </summary>
    Public Function crea_tabella() As Boolean
        Dim resutl As Boolean = False
        Dim connessione As New OleDbConnection
        Try
            query = "CREATE TABLE tipomanutenzioni (idtipomanutenzione INTEGER PRIMARY KEY," & _
                "dstipomanutenzione VARCHAR(50)," & _
                "giorniscadenza INTEGER" & _
                ")"
            Dim command As OleDbCommand
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            command = New OleDbCommand(query, connessione)
            command.ExecuteNonQuery()
            command = Nothing
            connessione.Close()
            connessione = Nothing
            resutl = True
        Catch ex As Exception
            resutl = False
            If connessione IsNot Nothing Then connessione.Close()
        End Try
        Return resutl
    End Function
    ''' <summary>
    ''' Inserts one row using the id supplied by the caller, for example the value from
    ''' contatore_record; the new row is committed before the confirmation message is shown.
    ''' </summary>
    Public Function inserimento_record(ByVal obj As tabellatipomanutenzioni) As Boolean
        Dim risultato As Boolean = False
        Dim transazione As OleDbTransaction = Nothing
        Dim strumenti_db As OleDbCommand = Nothing
        Dim connessione As New OleDbConnection
        Try
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            transazione = connessione.BeginTransaction
            strumenti_db = New OleDbCommand
            strumenti_db.Connection = connessione
            query = "INSERT INTO tipomanutenzioni (" & _
                "idtipomanutenzione," & _
                "dstipomanutenzione," & _
                "giorniscadenza" & _
                ") VALUES (@idtipomanutenzione,@dstipomanutenzione,@giorniscadenza)"
            ' OLE DB binds these placeholders by position, not by name, so the three parameters
            ' must be added in the same order as the VALUES list.
            function_dll.aggiungi_parametro(strumenti_db, "@idtipomanutenzione", OleDbType.Integer, obj.idtipomanutenzione)
            ' Appending an empty string turns a Nothing description into "", so the column never
            ' receives a null.
            function_dll.aggiungi_parametro(strumenti_db, "@dstipomanutenzione", OleDbType.VarChar, obj.dstipomanutenzione & "")
            function_dll.aggiungi_parametro(strumenti_db, "@giorniscadenza", OleDbType.Integer, obj.giorniscadenza)
            strumenti_db.CommandText = query
            strumenti_db.Transaction = transazione
            strumenti_db.ExecuteNonQuery()
            transazione.Commit()
            strumenti_db.Dispose()
            strumenti_db = Nothing
            transazione.Dispose()
            transazione = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            risultato = True
            messaggi.conferma_inserimento()
        Catch ex As Exception
            ' Any failure, including a duplicate primary key, rolls the transaction back and makes
            ' the method return False after showing the error.
            If transazione IsNot Nothing Then transazione.Rollback()
            If strumenti_db IsNot Nothing Then strumenti_db.Dispose()
            If connessione IsNot Nothing Then connessione.Close()
            risultato = False
            MsgBox(ex.Message, vbCritical, "DrateZo")
        End Try
        Return risultato
    End Function
    ''' <summary>
    ''' Updates description and expiry days of the row matching obj.idtipomanutenzione; the
    ''' affected-row count is not checked, so an id with no matching row still returns True.
    ''' </summary>
    Public Function aggiornamento_record(ByVal obj As tabellatipomanutenzioni) As Boolean
        Dim risultato As Boolean = False
        Dim transazione As OleDbTransaction = Nothing
        Dim connessione As New OleDbConnection
        Try
            Dim strumenti_db As OleDbCommand
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            transazione = connessione.BeginTransaction
            strumenti_db = New OleDbCommand
            strumenti_db.Connection = connessione
            query = "UPDATE tipomanutenzioni SET " & _
                    "dstipomanutenzione=@dstipomanutenzione," & _
                    "giorniscadenza=@giorniscadenza" & _
                    " WHERE idtipomanutenzione=@idtipomanutenzione"
            ' Parameters are positional: the two SET values come first and the WHERE id last,
            ' matching their order in the SQL text.
            function_dll.aggiungi_parametro(strumenti_db, "@dstipomanutenzione", OleDbType.VarChar, obj.dstipomanutenzione & "")
            function_dll.aggiungi_parametro(strumenti_db, "@giorniscadenza", OleDbType.Integer, obj.giorniscadenza)
            function_dll.aggiungi_parametro(strumenti_db, "@idtipomanutenzione", OleDbType.Integer, obj.idtipomanutenzione)
            strumenti_db.CommandText = query
            strumenti_db.Transaction = transazione
            strumenti_db.ExecuteNonQuery()
            transazione.Commit()
            strumenti_db.Dispose()
            strumenti_db = Nothing
            transazione.Dispose()
            transazione = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            risultato = True
            messaggi.conferma_aggiornamento()
        Catch ex As Exception
            If transazione IsNot Nothing Then transazione.Rollback()
            If connessione IsNot Nothing Then connessione.Close()
            risultato = False
            MsgBox(ex.Message, vbCritical, "DrateZo")
        End Try
        Return risultato
    End Function
    ''' <summary>
    ''' Asks the user to confirm before touching the database; answering No returns False with no
    ''' query run.
    ''' </summary>
    Public Function elimina_record(ByVal obj As tabellatipomanutenzioni) As Boolean
        Dim risultato As Boolean = False
        risultato = False
        Dim risp_msg As Integer = MsgBox("Sei sicuro di voler eliminare il record selezionato", MsgBoxStyle.YesNo, function_dll.titolo_libreria)
        If risp_msg = vbNo Then
            risultato = False
            Return risultato
        End If
        Dim transazione As OleDbTransaction = Nothing
        Try
            Dim strumenti_db As OleDbCommand
            Dim connessione As New OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            transazione = connessione.BeginTransaction
            strumenti_db = New OleDbCommand
            strumenti_db.Connection = connessione
            query = "DELETE FROM tipomanutenzioni " & _
                    " WHERE idtipomanutenzione=@idtipomanutenzione"
            ' Only obj.idtipomanutenzione is used; the other fields of obj are ignored.
            function_dll.aggiungi_parametro(strumenti_db, "@idtipomanutenzione", OleDbType.Integer, obj.idtipomanutenzione)
            strumenti_db.CommandText = query
            strumenti_db.Transaction = transazione
            strumenti_db.ExecuteNonQuery()
            transazione.Commit()
            strumenti_db.Dispose()
            strumenti_db = Nothing
            transazione.Dispose()
            transazione = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            risultato = True
        Catch ex As Exception
            If transazione IsNot Nothing Then transazione.Rollback()
            risultato = False
            MsgBox(ex.Message, vbCritical, "DrateZo")
        End Try
        Return risultato
    End Function
    ''' <summary>
    ''' Reads every row in no particular order; returns Nothing both when the table is empty and
    ''' when an error occurs, so callers must test for Nothing rather than for an empty list.
    ''' </summary>
    Public Function elenco_record() As List(Of tabellatipomanutenzioni)
        Dim risultato As List(Of tabellatipomanutenzioni) = Nothing
        Dim connessione As New OleDbConnection
        Dim reader As OleDbDataReader = Nothing
        Try
            query = "SELECT idtipomanutenzione,dstipomanutenzione,giorniscadenza FROM tipomanutenzioni "
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            Dim strumenti_db As New OleDbCommand
            strumenti_db.Connection = connessione
            strumenti_db.CommandText = query
            reader = strumenti_db.ExecuteReader
            If reader.HasRows Then
                risultato = New List(Of tabellatipomanutenzioni)
                While reader.Read
                    Dim obj As New tabellatipomanutenzioni
                    With obj
                        ' Implicit conversion to Integer; a null in this column raises an
                        ' exception, which is caught and makes the whole result Nothing.
                        .idtipomanutenzione = reader.Item("idtipomanutenzione")
                        ' ToString turns a null description into an empty string instead of
                        ' failing.
                        .dstipomanutenzione = reader.Item("dstipomanutenzione").ToString
                        .giorniscadenza = reader.Item("giorniscadenza")
                    End With
                    risultato.Add(obj)
                    obj = Nothing
                End While
            End If
            reader.Close()
            reader = Nothing
            strumenti_db.Dispose()
            strumenti_db = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
        Catch ex As Exception
            If reader IsNot Nothing Then reader.Close()
            If connessione IsNot Nothing Then connessione.Close()
            MsgBox(ex.Message, vbCritical, "DrateZo")
            risultato = Nothing
        End Try
        Return risultato
    End Function
    ''' <summary>
    ''' Looks up a single row by obj.idtipomanutenzione and returns a new object filled from it, or
    ''' Nothing if no row matches or an error occurs.
    ''' </summary>
    Public Function dettagli_record(ByVal obj As tabellatipomanutenzioni) As tabellatipomanutenzioni
        Dim risultato As tabellatipomanutenzioni = Nothing
        Try
            query = "SELECT idtipomanutenzione,dstipomanutenzione,giorniscadenza FROM tipomanutenzioni " & _
                " WHERE idtipomanutenzione=@idtipomanutenzione"
            Dim connessione As New OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            Dim strumenti_db As New OleDbCommand
            function_dll.aggiungi_parametro(strumenti_db, "@idtipomanutenzione", OleDbType.Integer, obj.idtipomanutenzione)
            strumenti_db.Connection = connessione
            strumenti_db.CommandText = query
            Dim reader As OleDbDataReader = strumenti_db.ExecuteReader
            If reader.HasRows Then
                ' Only the first row is read; the primary key means there is at most one.
                reader.Read()
                Dim subobj As New tabellatipomanutenzioni
                With subobj
                    .idtipomanutenzione = reader.Item("idtipomanutenzione")
                    .dstipomanutenzione = reader.Item("dstipomanutenzione").ToString
                    .giorniscadenza = reader.Item("giorniscadenza")
                End With
                risultato = subobj
                subobj = Nothing
            End If
            reader.Close()
            reader = Nothing
            strumenti_db.Dispose()
            strumenti_db = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "DrateZo")
            risultato = Nothing
        End Try
        Return risultato
    End Function
    ''' <summary>
    ''' Returns the next free key as the largest existing id plus one, or -1 if the query fails.
    ''' </summary>
    Public Function contatore_record() As Integer
        Dim risultato As Integer
        Dim transazione As OleDbTransaction = Nothing
        Try
            risultato = -1
            Dim connessione As New OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            transazione = connessione.BeginTransaction
            Dim stmdb As New OleDbCommand
            ' TOP 1 with descending order returns the current maximum id without reading the whole
            ' table.
            query = "SELECT TOP 1 idtipomanutenzione FROM tipomanutenzioni ORDER BY idtipomanutenzione DESC"
            stmdb.Connection = connessione
            stmdb.CommandText = query
            stmdb.Transaction = transazione
            ' On an empty table ExecuteScalar returns Nothing, which converts to 0 when assigned
            ' to an Integer.
            Dim contatore As Integer = stmdb.ExecuteScalar
            ' Comparing an Integer with Nothing compares it with 0: an empty table gives 1, a
            ' maximum id of 7 gives 8, and a maximum of 0 also gives 1.
            If contatore = Nothing Then
                contatore = 1
            Else
                contatore = contatore + 1
            End If
            stmdb.Dispose()
            stmdb = Nothing
            transazione.Commit()
            transazione.Dispose()
            transazione = Nothing
            connessione.Dispose()
            connessione.Close()
            connessione = Nothing
            risultato = contatore
        Catch ex As Exception
            If transazione IsNot Nothing Then
                transazione.Rollback()
                transazione.Dispose()
            End If
            transazione = Nothing
            MsgBox(ex.Message, vbCritical, "DrateZo")
            risultato = -1
        End Try
        Return risultato
    End Function
End Class
''' <summary>
''' Carries one tipomanutenzioni row between the manager and its callers, with one property per
''' table column.
''' </summary>
Public Class tabellatipomanutenzioni
    Public Property idtipomanutenzione As Integer
    Public Property dstipomanutenzione As String
    Public Property giorniscadenza As Integer
End Class
