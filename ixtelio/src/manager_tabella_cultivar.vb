' Manages the cultivar table through OleDb: it creates the table, validates, inserts, updates and
' deletes rows keyed by id_cultivar, lists or looks them up and draws sequential numbers from a
' counter row in the indici table. A new connection is opened from the constructor's string inside
' each method, so no connection or transaction outlives a call. Inserts, updates, deletes and the
' counter run in a transaction that is rolled back if an exception is caught. Writes report
' failure as False, reads as Nothing and the counter as -1, each after a message box, except
' crea_tabella, which fails silently.
Imports System.Data.OleDb
Public Class manager_tabella_cultivar

    ''' <summary>
    ''' Overwritten at the start of each database step, so it never carries SQL from one call into
    ''' another.
    ''' </summary>
    Private query As String
    ''' <summary>
    ''' Kept from the constructor and used to open a fresh connection in every method.
    ''' </summary>
    Private stringa_di_connesione As String

    Public Sub New(ByVal connection_string As String)
        stringa_di_connesione = connection_string
    End Sub

    ''' <summary>
    ''' Creates the table with id_cultivar as primary key. Any exception, such as the table already
    ''' existing, gives False with no message shown.
    ''' </summary>
    Public Function crea_tabella() As Boolean
        Dim restituzione As Boolean = False
        Dim conn As OleDbConnection = Nothing

        Try
            query = "CREATE TABLE cultivar (" & _
                    "id_cultivar INTEGER PRIMARY KEY," & _
                    "descrizione_cultivar VARCHAR(250))"

            conn = New OleDbConnection()
            conn.ConnectionString = stringa_di_connesione
            conn.Open()

            Dim cmd As OleDbCommand = New OleDbCommand(query, conn)
            cmd.ExecuteNonQuery()
            cmd = Nothing
            conn.Close()
            conn = Nothing

            restituzione = True

        Catch ex As Exception
            restituzione = False
            If conn IsNot Nothing Then conn.Dispose()
        End Try

        Return restituzione
    End Function

    ''' <summary>
    ''' True means the record is rejected. The id is checked before the description, so only one
    ''' warning appears even when both are missing. An id of 0 fails, and so does a Nothing
    ''' description, since VB treats Nothing as equal to "".
    ''' </summary>
    Private Function campi_obbligatori(ByVal obj As tabella_cultivar) As Boolean

        Dim restituzione As Boolean = False

        If obj.id_cultivar = 0 Then
            MsgBox("Campo id obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
            restituzione = True
            Return restituzione
        End If

        If obj.descrizione_cultivar = "" Then
            MsgBox("Campo descrizione obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
            restituzione = True
            Return restituzione
        End If

        Return restituzione

    End Function

    ''' <summary>
    ''' Rejected records return False before any connection is opened. The insert is committed and
    ''' the connection closed before conferma_inserimento runs. A repeated id_cultivar violates the
    ''' primary key and ends in rollback, a message and False.
    ''' </summary>
    Public Function inserimento_record(ByVal obj As tabella_cultivar) As Boolean

        Dim restituzione As Boolean = False

        'Controllo campi obbligatori
        If campi_obbligatori(obj) = True Then
            Return False
        End If

        Dim transizione As OleDbTransaction = Nothing
        Dim conn As OleDbConnection = Nothing

        Try

            conn = New OleDbConnection()
            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            transizione = conn.BeginTransaction

            Dim cmd As New OleDbCommand
            cmd.Connection = conn

            query = "INSERT INTO cultivar (" & _
                    "id_cultivar,descrizione_cultivar) VALUES (@id_cultivar,@descrizione_cultivar)"
            ' Positional binding in OleDb means these calls must stay in the same order as the
            ' placeholders in the VALUES list.
            aggiungi_parametro(cmd, "@id_cultivar", OleDbType.Integer, obj.id_cultivar)
            ' Appending "" makes a Nothing description bind as an empty string.
            aggiungi_parametro(cmd, "@descrizione_cultivar", OleDbType.VarChar, obj.descrizione_cultivar & "")

            cmd.CommandText = query
            cmd.Transaction = transizione
            cmd.ExecuteNonQuery()

            transizione.Commit()

            cmd.Dispose()
            cmd = Nothing

            transizione.Dispose()
            transizione = Nothing

            conn.Close()
            conn.Dispose()
            conn = Nothing

            restituzione = True

            conferma_inserimento()

        Catch ex As Exception
            If transizione IsNot Nothing Then transizione.Rollback()
            restituzione = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Inserimento record")
            If conn IsNot Nothing Then conn.Dispose()
        End Try

        Return restituzione
    End Function


    ''' <summary>
    ''' Only descrizione_cultivar is changed; the key picks the row. Because the affected count is
    ''' not checked, updating an id that does not exist commits nothing and still returns True.
    ''' </summary>
    Public Function aggiornamento_record(ByVal obj As tabella_cultivar) As Boolean

        Dim restituzione As Boolean = False

        'Controllo campi obbligatori
        If campi_obbligatori(obj) = True Then
            Return False
        End If

        Dim transizione As OleDbTransaction = Nothing
        Dim conn As OleDbConnection = Nothing

        Try

            conn = New OleDbConnection()
            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            transizione = conn.BeginTransaction

            Dim cmd As New OleDbCommand
            cmd.Connection = conn

            query = "UPDATE cultivar SET " & _
                    "descrizione_cultivar=@descrizione_cultivar" & _
                    " WHERE id_cultivar=@id_cultivar"
            ' The description is bound first and the key last, matching the placeholders' order in
            ' the SET and WHERE clauses, which is the order OleDb uses.
            aggiungi_parametro(cmd, "@descrizione_cultivar", OleDbType.VarChar, obj.descrizione_cultivar & "")
            aggiungi_parametro(cmd, "@id_cultivar", OleDbType.Integer, obj.id_cultivar)

            cmd.CommandText = query
            cmd.Transaction = transizione
            cmd.ExecuteNonQuery()

            transizione.Commit()

            cmd.Dispose()
            cmd = Nothing

            transizione.Dispose()
            transizione = Nothing

            conn.Close()
            conn.Dispose()
            conn = Nothing

            restituzione = True

            conferma_aggiornamento()

        Catch ex As Exception
            If transizione IsNot Nothing Then transizione.Rollback()
            restituzione = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Aggiornamento record")
            If conn IsNot Nothing Then conn.Dispose()
        End Try

        Return restituzione
    End Function


    ''' <summary>
    ''' The user must confirm; No returns False with no database access. Validation is skipped, and
    ''' deleting an id with no row still returns True.
    ''' </summary>
    Public Function elimina_record(ByVal obj As tabella_cultivar) As Boolean

        Dim restituzione As Boolean = False
        Dim scelta As Integer = MsgBox("Sei sicuro di voler eliminare il record selezionato", MsgBoxStyle.YesNo, titolo_libreria)
        If scelta = DialogResult.No Then
            Return False
        End If

        Dim transizione As OleDbTransaction = Nothing
        Dim conn As OleDbConnection = Nothing

        Try

            conn = New OleDbConnection()
            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            transizione = conn.BeginTransaction

            Dim cmd As New OleDbCommand
            cmd.Connection = conn

            query = "DELETE FROM cultivar  WHERE id_cultivar=@id_cultivar"
            aggiungi_parametro(cmd, "@id_cultivar", OleDbType.Integer, obj.id_cultivar)

            cmd.CommandText = query
            cmd.Transaction = transizione
            cmd.ExecuteNonQuery()

            transizione.Commit()

            cmd.Dispose()
            cmd = Nothing
            transizione.Dispose()
            transizione = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing

            restituzione = True

        Catch ex As Exception
            If transizione IsNot Nothing Then transizione.Rollback()
            restituzione = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Elimina record")
            If conn IsNot Nothing Then conn.Dispose()
        End Try

        Return restituzione
    End Function

    ''' <summary>
    ''' Reads all rows with no ORDER BY, so their order depends on the provider. Both an empty table
    ''' and an error give Nothing instead of an empty list, and the caller has to check for it.
    ''' </summary>
    Public Function elenco_record() As List(Of tabella_cultivar)

        Dim restituzione As List(Of tabella_cultivar) = Nothing
        Dim conn As OleDbConnection = Nothing
        Dim reader As OleDbDataReader = Nothing
        Try

            query = "SELECT id_cultivar,descrizione_cultivar FROM cultivar "
            conn = New OleDbConnection()
            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            Dim cmd As New OleDbCommand
            cmd.Connection = conn
            cmd.CommandText = query

            reader = cmd.ExecuteReader()
            If reader.HasRows Then
                restituzione = New List(Of tabella_cultivar)
                While reader.Read()
                    Dim obj As New tabella_cultivar
                    With obj
                        .id_cultivar = reader("id_cultivar")
                        ' ToString maps a DBNull description to "". id_cultivar is converted
                        ' implicitly, so a DBNull there throws and the catch returns Nothing for
                        ' the whole list.
                        .descrizione_cultivar = reader("descrizione_cultivar").ToString
                    End With
                    restituzione.Add(obj)
                    obj = Nothing

                End While

            End If

            reader.Close()
            reader = Nothing
            cmd.Dispose()
            cmd = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore elenco record")
            If reader IsNot Nothing Then reader.Close()
            If conn IsNot Nothing Then conn.Dispose()
            restituzione = Nothing
        End Try

        Return restituzione
    End Function


    ''' <summary>
    ''' Looks up by obj.id_cultivar alone and builds a new object from the row. It returns Nothing
    ''' both when the id is absent and when an error is caught.
    ''' </summary>
    Public Function dettagli_record(ByVal obj As tabella_cultivar) As tabella_cultivar

        Dim restituzione As tabella_cultivar = Nothing
        Dim conn As OleDbConnection = Nothing
        Dim reader As OleDbDataReader = Nothing
        Try

            query = "SELECT id_cultivar,descrizione_cultivar FROM cultivar " & _
                    " WHERE id_cultivar=@id_cultivar"
            conn = New OleDbConnection()
            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            Dim cmd As New OleDbCommand
            aggiungi_parametro(cmd, "@id_cultivar", OleDbType.Integer, obj.id_cultivar)
            cmd.Connection = conn
            cmd.CommandText = query

            reader = cmd.ExecuteReader()
            If reader.HasRows Then
                ' The key is the primary key, so only the first and only possible row is read.
                reader.Read()
                Dim obj1 As New tabella_cultivar
                With obj1
                    .id_cultivar = reader("id_cultivar")
                    .descrizione_cultivar = reader("descrizione_cultivar").ToString
                End With
                restituzione = obj1
                obj1 = Nothing

            End If

            reader.Close()
            reader = Nothing
            cmd.Dispose()
            cmd = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore dettagli record")
            If reader IsNot Nothing Then reader.Close()
            If conn IsNot Nothing Then conn.Dispose()
            restituzione = Nothing
        End Try

        Return restituzione
    End Function


    ''' <summary>
    ''' Takes numeroindice from the indici row with idindice 19, adds one, writes it back and
    ''' returns it, all inside one transaction. A stored 7 becomes 8 in the table and 8 is returned.
    ''' A missing row makes Read return False, so reading the column throws and the result is -1
    ''' after a rollback.
    ''' </summary>
    Public Function contatore_record() As Integer

        Dim restituzione As Integer
        Dim transazione As OleDbTransaction = Nothing
        Dim conn As OleDbConnection = Nothing
        Dim reader As OleDbDataReader = Nothing
        Try
            restituzione = -1
            conn = New OleDbConnection()
            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            transazione = conn.BeginTransaction

            Dim cmd1 As New OleDbCommand
            query = "SELECT * FROM indici WHERE idindice=19"
            cmd1.Connection = conn
            cmd1.CommandText = query
            cmd1.Transaction = transazione

            reader = cmd1.ExecuteReader()

            Dim contatore As Integer = 0
            reader.Read()
            contatore = reader("numeroindice")

            contatore = contatore + 1
            ' Closing the reader frees the connection, which OleDb keeps busy while a reader is
            ' open, so cmd2 can run on it.
            reader.Close()
            reader = Nothing

            Dim cmd2 As New OleDbCommand
            query = "UPDATE indici SET numeroindice=" & contatore & " WHERE idindice=19"
            cmd2.Connection = conn
            cmd2.CommandText = query
            cmd2.Transaction = transazione
            cmd2.ExecuteNonQuery()
            cmd1.Dispose()
            cmd1 = Nothing
            cmd2.Dispose()
            cmd2 = Nothing
            ' Committing only after the update succeeds keeps the stored counter equal to the
            ' returned value.
            transazione.Commit()
            transazione.Dispose()
            transazione = Nothing
            conn.Dispose()
            conn.Close()
            conn = Nothing
            restituzione = contatore

        Catch ex As Exception
            If reader IsNot Nothing Then reader.Close()
            If transazione IsNot Nothing Then
                transazione.Rollback()
                transazione.Dispose()
            End If
            transazione = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Contatore record")
            If conn IsNot Nothing Then conn.Dispose()
            restituzione = -1
        End Try

        Return restituzione
    End Function

End Class
