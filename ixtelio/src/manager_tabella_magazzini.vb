' Manages a table named magazzini through OleDb: it creates the table, inserts, updates and
' deletes rows keyed by id_magazzino, and reads rows back as tabella_magazzini objects. Each
' database method opens its own connection from the string given to the constructor and closes it
' before returning, so once the table exists the methods can be called in any order. Writes run
' inside a transaction that is committed on success and rolled back on an exception. Errors are
' caught, not thrown: most methods show a message box, and all report failure as False, Nothing or
' -1. contatore_record instead increments a counter kept in a separate indici table.
Imports System.Data.OleDb

Public Class manager_tabella_magazzini
    ''' <summary>
    ''' Shared scratch field: every database method overwrites it with its own SQL, so it only ever
    ''' holds the text of the latest call.
    ''' </summary>
    Dim query As String
    ''' <summary>
    ''' Set once by the constructor; every method builds a fresh OleDbConnection from it rather than
    ''' keeping a connection open between calls.
    ''' </summary>
    Dim stringa_di_connesione As String

    Public Sub New(ByVal connection_string As String)
        stringa_di_connesione = connection_string
    End Sub

    ''' <summary>
    ''' Returns True only if the CREATE TABLE statement executes. Any exception from opening the
    ''' connection or running the DDL yields False with no message shown.
    ''' </summary>
    Public Function crea_tabella() As Boolean
        Dim result As Boolean
        Dim connessione As OleDbConnection = Nothing

        result = False
        Try

            ' YESNO is the Jet/ACE boolean column type, so this DDL targets that engine. Because
            ' id_magazzino is the primary key, a later insert that repeats an id fails in
            ' inserimento_record and is rolled back there.
            query = "CREATE TABLE magazzini " & _
                    "(id_magazzino INTEGER PRIMARY KEY," & _
                    "descrizione_magazzino VARCHAR(50)," & _
                    "idsian VARCHAR(50)," &
                    "pred YESNO," &
                    "disattiva YESNO)"

            Dim command As OleDbCommand
            connessione = New OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            command = New OleDbCommand(query, connessione)
            command.ExecuteNonQuery()
            command = Nothing
            connessione.Close()
            connessione = Nothing
            result = True

        Catch ex As Exception
            result = False
            ' On the success path the connection has already been closed and set to Nothing, so
            ' this only cleans up after a failure.
            If connessione IsNot Nothing Then
                connessione.Dispose()
            End If
        End Try

        crea_tabella = result
    End Function
    ''' <summary>
    ''' Returns True when a required field is missing, so True means the record must be rejected. It
    ''' checks the id before the description and stops at the first gap, showing one message. For
    ''' example, id 0 with an empty description reports only the id. An id of 0 counts as missing,
    ''' so 0 can never be inserted or updated through this class.
    ''' </summary>
    Private Function campi_obbligatori(ByVal obj As tabella_magazzini) As Boolean
        Dim result As Boolean

        result = False

        If obj.id_magazzino = 0 Then
            MsgBox("Campo id obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
            result = True
            campi_obbligatori = result
            Exit Function
        End If

        ' VB string equality treats Nothing as equal to "", so a Nothing denominazione is rejected
        ' here as well.
        If obj.denominazione = "" Then
            MsgBox("Campo descrizione obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
            result = True
            campi_obbligatori = result
            Exit Function
        End If

        campi_obbligatori = result
    End Function
    Public Function inserimento_record(ByVal obj As tabella_magazzini) As Boolean
        Dim result As Boolean
        Dim connessione As OleDbConnection = Nothing
        Dim transazione As OleDbTransaction = Nothing

        result = False
        ' Validation happens before any connection is opened, so a rejected record never touches
        ' the database.
        If campi_obbligatori(obj) Then
            result = False
            inserimento_record = result
            Exit Function
        End If

        Try
            Dim command As OleDbCommand
            connessione = New OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            transazione = connessione.BeginTransaction
            command = New OleDbCommand
            command.Connection = connessione

            ' OleDb binds parameters by position, not by name. The calls below therefore follow
            ' the order of the placeholders in this INSERT, and reordering them would put values
            ' into the wrong columns.
            query = "INSERT INTO magazzini (id_magazzino,descrizione_magazzino,idsian,pred,disattiva) " & _
                        "VALUES (@id_magazzino,@descrizione_magazzino,@idsian,@pred,@disattiva)"
            aggiungi_parametro(command, "@id_magazzino", OleDbType.Integer, obj.id_magazzino)
            ' Concatenating with "" turns a Nothing string into "", so the column receives an
            ' empty string rather than a null reference.
            aggiungi_parametro(command, "@descrizione_magazzino", OleDbType.VarChar, obj.denominazione & "")
            aggiungi_parametro(command, "@idsian", OleDbType.VarChar, obj.id_sian & "")
            aggiungi_parametro(command, "@pred", OleDbType.Boolean, obj.predefinito)
            aggiungi_parametro(command, "@disattiva", OleDbType.Boolean, obj.disattiva)

            command.CommandText = query
            command.Transaction = transazione
            command.ExecuteNonQuery()
            ' The commit comes before any cleanup. conferma_inserimento is reached only after the
            ' commit and cleanup succeed, so it never runs for a failed insert.
            transazione.Commit()
            command.Dispose()
            command = Nothing
            transazione.Dispose()
            transazione = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            result = True
            conferma_inserimento()
        Catch ex As Exception
            ' transazione is still Nothing if Open or BeginTransaction threw, and in that case
            ' there is nothing to roll back.
            If transazione IsNot Nothing Then
                transazione.Rollback()
            End If
            result = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Inserimento record")
        Finally
            ' Runs on both paths. After success the variable is already Nothing, so only a
            ' connection left by a failure is disposed here.
            If connessione IsNot Nothing Then
                connessione.Dispose()
            End If
        End Try

        inserimento_record = result
    End Function
    ''' <summary>
    ''' Rewrites every column except the key for the row whose id matches obj.id_magazzino. The
    ''' affected-row count is not checked, so an id that matches no row still returns True and still
    ''' calls conferma_aggiornamento.
    ''' </summary>
    Public Function aggiornamento_record(ByVal obj As tabella_magazzini) As Boolean
        Dim result As Boolean
        Dim connessione As OleDbConnection = Nothing
        Dim transazione As OleDbTransaction = Nothing

        result = False
        If campi_obbligatori(obj) Then
            result = False
            aggiornamento_record = result
            Exit Function
        End If

        Try
            Dim command As OleDbCommand
            connessione = New OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            transazione = connessione.BeginTransaction
            command = New OleDbCommand
            command.Connection = connessione

            query = "UPDATE magazzini SET descrizione_magazzino=@descrizione_magazzino,idsian=@idsian,pred=@pred,disattiva=@disattiva " & _
                    "WHERE id_magazzino=@id_magazzino"
            aggiungi_parametro(command, "@descrizione_magazzino", OleDbType.VarChar, obj.denominazione & "")
            aggiungi_parametro(command, "@idsian", OleDbType.VarChar, obj.id_sian & "")
            aggiungi_parametro(command, "@pred", OleDbType.Boolean, obj.predefinito)
            aggiungi_parametro(command, "@disattiva", OleDbType.Boolean, obj.disattiva)
            ' The id is added last because its placeholder comes last in the UPDATE text, and
            ' OleDb matches parameters by position.
            aggiungi_parametro(command, "@id_magazzino", OleDbType.Integer, obj.id_magazzino)

            command.CommandText = query
            command.Transaction = transazione
            command.ExecuteNonQuery()
            transazione.Commit()
            command.Dispose()
            command = Nothing
            transazione.Dispose()
            transazione = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            result = True
            conferma_aggiornamento()
        Catch ex As Exception
            If transazione IsNot Nothing Then
                transazione.Rollback()
            End If
            result = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Aggiornamento record")
        Finally
            If connessione IsNot Nothing Then
                connessione.Dispose()
            End If
        End Try

        aggiornamento_record = result
    End Function
    ''' <summary>
    ''' Deletes by id only, after a Yes/No confirmation; the other fields of obj are ignored and
    ''' campi_obbligatori is not called. It returns True even when no row had that id.
    ''' </summary>
    Public Function elimina_record(ByVal obj As tabella_magazzini) As Boolean
        Dim result As Boolean
        Dim connessione As OleDbConnection = Nothing
        Dim resultconf As Integer
        Dim transazione As OleDbTransaction = Nothing

        result = False
        resultconf = MsgBox("Sei sicuro di voler eliminare il record selezionato", MsgBoxStyle.YesNo, titolo_libreria)
        ' Answering No returns False before any connection is opened.
        If resultconf = vbNo Then
            result = False
            elimina_record = result
            Exit Function
        End If

        Try
            Dim command As OleDbCommand
            connessione = New OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            transazione = connessione.BeginTransaction
            command = New OleDbCommand
            command.Connection = connessione

            query = "DELETE FROM magazzini  WHERE id_magazzino=@id_magazzino"
            aggiungi_parametro(command, "@id_magazzino", OleDbType.Integer, obj.id_magazzino)

            command.CommandText = query
            command.Transaction = transazione

            command.ExecuteNonQuery()

            transazione.Commit()
            command.Dispose()
            command = Nothing
            transazione.Dispose()
            transazione = Nothing

            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            result = True
        Catch ex As Exception
            If transazione IsNot Nothing Then
                transazione.Rollback()
            End If
            result = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Elimina record")
        Finally
            If connessione IsNot Nothing Then
                connessione.Dispose()
            End If
        End Try

        elimina_record = result
    End Function
    ''' <summary>
    ''' Returns every row in whatever order the provider supplies, since there is no ORDER BY. An
    ''' empty table returns Nothing rather than an empty list, and so does any error, so callers
    ''' must test for Nothing before iterating.
    ''' </summary>
    Public Function elenco_record() As List(Of tabella_magazzini)
        Dim result As List(Of tabella_magazzini)
        result = Nothing

        Try
            query = "SELECT id_magazzino,descrizione_magazzino,idsian,pred,disattiva FROM magazzini "
            Dim connessione = New OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            Dim command = New OleDbCommand
            command.Connection = connessione
            command.CommandText = query
            Dim oleDbcDataReader As OleDbDataReader
            oleDbcDataReader = command.ExecuteReader()
            If oleDbcDataReader.HasRows Then
                Dim lista = New List(Of tabella_magazzini)
                Dim record As tabella_magazzini
                While oleDbcDataReader.Read() = True
                    record = New tabella_magazzini
                    With record
                        ' CInt and CBool throw on DBNull, so a null in id_magazzino, pred or
                        ' disattiva aborts the whole listing and returns Nothing. DBNull.ToString
                        ' gives "", so null text columns simply become empty strings.
                        .id_magazzino = CInt(oleDbcDataReader("id_magazzino"))
                        .denominazione = oleDbcDataReader("descrizione_magazzino").ToString
                        .id_sian = oleDbcDataReader("idsian").ToString
                        .predefinito = CBool(oleDbcDataReader("pred"))
                        .disattiva = CBool(oleDbcDataReader("disattiva"))
                    End With
                    lista.Add(record)
                    record = Nothing
                End While
                result = lista
            End If
            oleDbcDataReader.Close()
            oleDbcDataReader = Nothing
            command.Dispose()
            command = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore elenco record")
            result = Nothing
        End Try

        elenco_record = result
    End Function
    ''' <summary>
    ''' Looks up a row by obj.id_magazzino alone and returns a new object, or Nothing when no row
    ''' matches or an error occurs. Only the first row is read, and the primary key allows at most
    ''' one.
    ''' </summary>
    Public Function dettagli_record(ByVal obj As tabella_magazzini) As tabella_magazzini
        Dim result As tabella_magazzini
        result = Nothing

        Try
            query = "SELECT id_magazzino,descrizione_magazzino,idsian,pred,disattiva FROM magazzini  WHERE id_magazzino=@id_magazzino"

            Dim connessione = New OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            Dim command = New OleDbCommand
            ' Adding the parameter before the connection is assigned is harmless; both only need
            ' to be set before ExecuteReader.
            aggiungi_parametro(command, "@id_magazzino", OleDbType.Integer, obj.id_magazzino)
            command.Connection = connessione
            command.CommandText = query
            Dim oleDbcDataReader As OleDbDataReader
            oleDbcDataReader = command.ExecuteReader()
            If oleDbcDataReader.HasRows Then
                oleDbcDataReader.Read()
                Dim record = New tabella_magazzini
                With record
                    .id_magazzino = CInt(oleDbcDataReader("id_magazzino"))
                    .denominazione = oleDbcDataReader("descrizione_magazzino").ToString
                    .id_sian = oleDbcDataReader("idsian").ToString
                    .predefinito = CBool(oleDbcDataReader("pred"))
                    .disattiva = CBool(oleDbcDataReader("disattiva"))
                End With
                result = record
                record = Nothing
            End If
            oleDbcDataReader.Close()
            oleDbcDataReader = Nothing
            command.Dispose()
            command = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore dettagli record")
            result = Nothing
        End Try

        dettagli_record = result
    End Function
    ''' <summary>
    ''' Returns the first row whose pred flag is True, or Nothing if there is none. No shown code
    ''' keeps pred unique, so when several rows have it set, which one comes back depends on the
    ''' provider's row order.
    ''' </summary>
    Public Function record_predefinito() As tabella_magazzini
        Dim result As tabella_magazzini
        result = Nothing

        Try
            query = "SELECT id_magazzino,descrizione_magazzino,idsian,pred,disattiva FROM magazzini  WHERE pred=@pred"

            Dim connessione = New OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            Dim command = New OleDbCommand
            aggiungi_parametro(command, "@pred", OleDbType.Boolean, True)
            command.Connection = connessione
            command.CommandText = query
            Dim oleDbcDataReader As OleDbDataReader
            oleDbcDataReader = command.ExecuteReader()
            If oleDbcDataReader.HasRows Then
                oleDbcDataReader.Read()
                Dim record = New tabella_magazzini
                With record
                    .id_magazzino = CInt(oleDbcDataReader("id_magazzino"))
                    .denominazione = oleDbcDataReader("descrizione_magazzino").ToString
                    .id_sian = oleDbcDataReader("idsian").ToString
                    .predefinito = CBool(oleDbcDataReader("pred"))
                    .disattiva = CBool(oleDbcDataReader("disattiva"))
                End With
                result = record
                record = Nothing
            End If
            oleDbcDataReader.Close()
            oleDbcDataReader = Nothing
            command.Dispose()
            command = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
        Catch ex As Exception
            ' The error caption is the same as in dettagli_record, so the message box alone does
            ' not tell which of the two lookups failed.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore dettagli record")
            result = Nothing
        End Try

        record_predefinito = result
    End Function
    ''' <summary>
    ''' Reads numeroindice from the indici row whose idindice is 29, adds one, writes the new value
    ''' back and returns it. For example, a stored 41 becomes 42 and 42 is returned. The read and
    ''' the write share one transaction, and any failure returns -1.
    ''' </summary>
    Public Function contatore_record() As Integer
        Dim result As Integer
        Dim connessione As OleDbConnection = Nothing
        Dim oleDbcDataReader As OleDbDataReader = Nothing
        Dim transazione As OleDbTransaction = Nothing

        Try
            result = -1
            connessione = New OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            transazione = connessione.BeginTransaction
            Dim comando As OleDbCommand
            comando = New OleDbCommand
            query = "SELECT * FROM indici WHERE idindice=29"
            comando.Connection = connessione
            comando.CommandText = query
            comando.Transaction = transazione
            Dim indice As Integer
            oleDbcDataReader = comando.ExecuteReader()
            indice = 0
            'aggiorna contatore
            oleDbcDataReader.Read()
            ' Read's result is not checked. If the row is absent, reading the column throws, the
            ' catch block rolls back, and the method returns -1.
            indice = (CInt(oleDbcDataReader("numeroindice")))
            indice = indice + 1
            ' The reader must be closed before comando_2 runs, because an OleDb connection cannot
            ' execute another command while a data reader is still open on it.
            oleDbcDataReader.Close()
            oleDbcDataReader = Nothing

            Dim comando_2 As OleDbCommand
            comando_2 = New OleDbCommand
            ' indice is an Integer, so concatenating it into the SQL text can only insert digits
            ' and an optional minus sign.
            query = "UPDATE indici SET numeroindice=" & indice & " WHERE idindice=29"
            comando_2.Connection = connessione
            comando_2.CommandText = query
            comando_2.Transaction = transazione
            comando_2.ExecuteNonQuery()

            comando.Dispose()
            comando = Nothing
            comando_2.Dispose()
            comando_2 = Nothing

            transazione.Commit()
            transazione.Dispose()
            transazione = Nothing
            connessione.Dispose()
            connessione.Close()
            connessione = Nothing


            ' result is set only after the commit, so a failed commit leaves it at -1 through the
            ' catch block.
            result = indice


        Catch ex As Exception
            ' An open reader is closed first, so the rollback below is not blocked by it.
            If oleDbcDataReader IsNot Nothing Then
                oleDbcDataReader.Close()
            End If
            If transazione IsNot Nothing Then
                transazione.Rollback()
                transazione.Dispose()
                transazione = Nothing
            End If
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Contatore record")
            result = -1
        Finally
            If connessione IsNot Nothing Then
                connessione.Dispose()
            End If
        End Try

        contatore_record = result
    End Function
End Class
