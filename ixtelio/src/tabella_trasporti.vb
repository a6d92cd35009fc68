' Reads and writes a database table named trasporti through OleDb and maps each row to a
' tabella_trasporti object holding an integer id, a description of up to 50 characters and a
' yes/no flag. manager_tabella_trasporti keeps only the connection string and opens a new
' connection on every call. The insert, update and delete methods each run one statement inside a
' transaction that is committed on success and rolled back in the catch. crea_tabella has to have
' created the table before any other method can find it. Apart from crea_tabella, which fails
' silently, errors are shown in a message box and reported to the caller as False, Nothing or -1
' instead of being rethrown.
Imports System.Data.OleDb

Public Class manager_tabella_trasporti
    'valori dichiarati
    Private query As String
    Private stringa_di_connesione As String
    ''' <summary>
    ''' Only stores the string; no connection is opened here, so a bad connection string only shows
    ''' up when the first method runs.
    ''' </summary>
    Public Sub New(ByVal connection_string As String)
        stringa_di_connesione = connection_string
    End Sub
    'funzioni private
    Private Function campi_obbligatori(ByVal obj As tabella_trasporti) As Boolean
        campi_obbligatori = False
        ' An id of 0 counts as missing, so 0 can never be stored through insert or update.
        If obj.id_trasporto = 0 Then
            MsgBox("Campo id obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
            campi_obbligatori = True : Exit Function
        End If
        ' In VB a Nothing string compares equal to "", so an unset description is caught here too.
        If obj.descrizione_trasporto = "" Then
            MsgBox("Campo descrizione obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
            campi_obbligatori = True : Exit Function
        End If
    End Function
    'funzioni pubbliche
    Public Function crea_tabella() As Boolean
        crea_tabella = False
        Dim connection As New OleDb.OleDbConnection
        Try
            ' The table has no default or uniqueness rule on ppred, so several rows can carry the
            ' flag at once.
            query = "CREATE TABLE trasporti (id_trasporto INTEGER PRIMARY KEY,descrizione_trasporto VARCHAR(50),ppred YESNO)"

            Dim command As OleDb.OleDbCommand

            connection.ConnectionString = stringa_di_connesione
            connection.Open()
            command = New OleDb.OleDbCommand(query, connection)
            'eseguo il comando
            command.ExecuteNonQuery()

            'pulitura
            command = Nothing
            'chiusura connessione
            connection.Close()
            connection = Nothing

            'restituisco valore
            crea_tabella = True
        Catch ex As Exception
            ' No message is shown here, so a failing CREATE, for example when the table already
            ' exists, is visible to the caller only as False.
            If connection IsNot Nothing Then connection.Close()
            crea_tabella = False
        End Try
    End Function

    Public Function inserimento_record(ByVal obj As tabella_trasporti) As Boolean
        inserimento_record = False
        ' Validation runs before any connection is opened, so a rejected record costs no database
        ' round trip.
        If campi_obbligatori(obj) = True Then inserimento_record = False : Exit Function
        Dim transazione As OleDbTransaction = Nothing
        Dim connessione As New OleDb.OleDbConnection
        Try
            Dim command As OleDb.OleDbCommand
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            ' The transaction is begun only after Open succeeds; if Open throws, transazione is
            ' still Nothing and the catch skips the rollback.
            transazione = connessione.BeginTransaction
            command = New OleDb.OleDbCommand
            command.Connection = connessione

            'inserimento del record
            query = "INSERT INTO trasporti (id_trasporto,descrizione_trasporto,ppred) VALUES (@id_trasporto,@descrizione_trasporto,@ppred)"

            ' OleDb binds parameters by position, not by name, so they are supplied in the same
            ' order as the placeholders in the INSERT: id, description, flag.
            aggiungi_parametro(command, "@id_trasporto", OleDbType.Integer, obj.id_trasporto)
            ' Appending "" turns a Nothing description into an empty string.
            aggiungi_parametro(command, "@descrizione_trasporto", OleDbType.VarChar, obj.descrizione_trasporto & "")
            aggiungi_parametro(command, "@ppred", OleDbType.Boolean, obj.predfinito)

            command.CommandText = query
            command.Transaction = transazione
            'eseguo la query
            command.ExecuteNonQuery()
            ' Commit comes before any cleanup, so a failure while disposing cannot undo the
            ' inserted row.
            transazione.Commit()

            command.Dispose()
            command = Nothing
            transazione.Dispose()
            transazione = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing

            'valore di ritorno
            inserimento_record = True
            conferma_inserimento()
        Catch ex As Exception
            ' A duplicate id violates the primary key, throws on ExecuteNonQuery and ends here, so
            ' nothing is written and the function returns False.
            If transazione IsNot Nothing Then transazione.Rollback()
            If connessione IsNot Nothing Then connessione.Close() : connessione.Dispose()
            inserimento_record = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Inserimento record")
        End Try
    End Function
    'aggiornamento record
    Public Function aggiornamento_record(ByVal obj As tabella_trasporti) As Boolean
        aggiornamento_record = False
        ' Same validation as insert, so an update cannot set the description to empty or target id
        ' 0.
        If campi_obbligatori(obj) = True Then aggiornamento_record = False : Exit Function
        Dim transazione As OleDbTransaction = Nothing
        Dim connessione As New OleDb.OleDbConnection
        Try
            Dim command As OleDb.OleDbCommand
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            transazione = connessione.BeginTransaction
            command = New OleDb.OleDbCommand
            command.Connection = connessione

            'aggiornamento del record
            query = "UPDATE trasporti SET descrizione_trasporto=@descrizione_trasporto,ppred=@ppred WHERE id_trasporto=@id_trasporto"
            ' Order differs from the insert because the placeholders differ: description and flag
            ' come first in SET, and id last for the WHERE clause; swapping these would bind the
            ' wrong values.
            aggiungi_parametro(command, "@descrizione_trasporto", OleDbType.VarChar, obj.descrizione_trasporto & "")
            aggiungi_parametro(command, "@ppred", OleDbType.Boolean, obj.predfinito)
            aggiungi_parametro(command, "@id_trasporto", OleDbType.Integer, obj.id_trasporto)

            command.CommandText = query
            command.Transaction = transazione
            'eseguo la query
            command.ExecuteNonQuery()
            transazione.Commit()

            command.Dispose()
            command = Nothing
            transazione.Dispose()
            transazione = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing

            'valore di ritorno
            aggiornamento_record = True
            conferma_aggiornamento()
        Catch ex As Exception
            If transazione IsNot Nothing Then transazione.Rollback()
            If connessione IsNot Nothing Then connessione.Close() : connessione.Dispose()
            aggiornamento_record = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Aggiornamento record")
        End Try
    End Function
    'elimina record
    Public Function elimina_record(ByVal obj As tabella_trasporti) As Boolean
        elimina_record = False
        ' The user is asked before anything is opened; only the No button cancels, returning False
        ' without touching the database.
        Dim risposta As Integer = MsgBox("Sei sicuro di voler eliminare il record selezionato", MsgBoxStyle.YesNo, titolo_libreria)
        If risposta = MsgBoxResult.No Then elimina_record = False : Exit Function
        Dim transazione As OleDbTransaction = Nothing
        Dim connessione As New OleDb.OleDbConnection
        Try
            Dim command As OleDb.OleDbCommand
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            transazione = connessione.BeginTransaction
            command = New OleDb.OleDbCommand
            command.Connection = connessione

            'eliminazione del record
            query = "DELETE FROM trasporti  WHERE id_trasporto=@id_trasporto"
            ' Only the id of the passed object is used; its other fields are ignored.
            aggiungi_parametro(command, "@id_trasporto", OleDbType.Integer, obj.id_trasporto)

            command.CommandText = query
            command.Transaction = transazione
            'eseguo la query
            command.ExecuteNonQuery()
            transazione.Commit()

            command.Dispose()
            command = Nothing
            transazione.Dispose()
            transazione = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing

            'valore di ritorno
            elimina_record = True
        Catch ex As Exception
            If transazione IsNot Nothing Then transazione.Rollback()
            If connessione IsNot Nothing Then connessione.Close() : connessione.Dispose()
            elimina_record = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Elimina record")
        End Try
    End Function

    Public Function elenco_record() As List(Of tabella_trasporti)
        ' Stays Nothing when the table has no rows, so callers get Nothing rather than an empty
        ' list both for an empty table and after an error.
        elenco_record = Nothing
        Try
            query = "SELECT id_trasporto,descrizione_trasporto,ppred FROM trasporti "
            Dim oleconnessione As New OleDb.OleDbConnection
            oleconnessione.ConnectionString = stringa_di_connesione
            oleconnessione.Open()
            Dim olecommand As New OleDb.OleDbCommand
            olecommand.Connection = oleconnessione
            olecommand.CommandText = query
            Dim olereader As OleDb.OleDbDataReader = olecommand.ExecuteReader

            If olereader.HasRows = True Then
                elenco_record = New List(Of tabella_trasporti)
                While olereader.Read = True
                    Dim obj As New tabella_trasporti

                    With obj
                        ' A null in any column makes CInt or CBool throw, which drops into the
                        ' catch and discards every row read so far.
                        .id_trasporto = CInt(olereader("id_trasporto"))
                        .descrizione_trasporto = olereader("descrizione_trasporto").ToString
                        .predfinito = CBool(olereader("ppred"))
                    End With

                    elenco_record.Add(obj)
                    obj = Nothing
                End While
            End If

            olereader.Close() : olereader = Nothing
            olecommand.Dispose() : olecommand = Nothing
            oleconnessione.Close() : oleconnessione.Dispose() : oleconnessione = Nothing

            Return elenco_record

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore elenco record")
            Return Nothing
        End Try
    End Function
    Public Function record_predefinito() As tabella_trasporti
        record_predefinito = Nothing
        Try
            ' Matches rows whose ppred is true; the parameter is bound to the literal True.
            query = "SELECT id_trasporto,descrizione_trasporto,ppred FROM trasporti  WHERE ppred=@ppred"
            Dim oleconnessione As New OleDb.OleDbConnection
            oleconnessione.ConnectionString = stringa_di_connesione
            oleconnessione.Open()
            Dim olecommand As New OleDb.OleDbCommand
            aggiungi_parametro(olecommand, "@ppred", OleDbType.Boolean, True)
            olecommand.Connection = oleconnessione
            olecommand.CommandText = query
            Dim olereader As OleDb.OleDbDataReader = olecommand.ExecuteReader
            If olereader.HasRows = True Then
                ' Only the first matching row is read; if several rows carry the flag, which one
                ' comes back depends on the order the database returns them in.
                olereader.Read()
                Dim obj As New tabella_trasporti

                With obj
                    .id_trasporto = CInt(olereader("id_trasporto"))
                    .descrizione_trasporto = olereader("descrizione_trasporto").ToString
                    .predfinito = CBool(olereader("ppred"))
                End With

                record_predefinito = obj
                obj = Nothing

            End If
            olereader.Close() : olereader = Nothing
            olecommand.Dispose() : olecommand = Nothing
            oleconnessione.Close() : oleconnessione.Dispose() : oleconnessione = Nothing
            Return record_predefinito
        Catch ex As Exception
            ' Returns Nothing both when no row is flagged and on error; only the error case shows
            ' a message.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore dettagli record")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Looks up by obj.id_trasporto only and returns a new object filled from the database, leaving
    ''' the argument unchanged; returns Nothing when the id is not found.
    ''' </summary>
    Public Function dettagli_record(ByVal obj As tabella_trasporti) As tabella_trasporti
        dettagli_record = Nothing
        Try
            query = "SELECT id_trasporto,descrizione_trasporto,ppred FROM trasporti  WHERE id_trasporto=@id_trasporto"
            Dim oleconnessione As New OleDb.OleDbConnection
            oleconnessione.ConnectionString = stringa_di_connesione
            oleconnessione.Open()
            Dim olecommand As New OleDb.OleDbCommand
            aggiungi_parametro(olecommand, "@id_trasporto", OleDbType.Integer, obj.id_trasporto)
            olecommand.Connection = oleconnessione
            olecommand.CommandText = query
            Dim olereader As OleDb.OleDbDataReader = olecommand.ExecuteReader
            If olereader.HasRows = True Then
                olereader.Read()
                Dim objr As New tabella_trasporti

                With objr
                    .id_trasporto = CInt(olereader("id_trasporto"))
                    .descrizione_trasporto = olereader("descrizione_trasporto").ToString
                    .predfinito = CBool(olereader("ppred"))
                End With

                dettagli_record = objr
                objr = Nothing

            End If
            olereader.Close() : olereader = Nothing
            olecommand.Dispose() : olecommand = Nothing
            oleconnessione.Close() : oleconnessione.Dispose() : oleconnessione = Nothing
            Return dettagli_record
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore dettagli record")
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Hands out the next number from a counter row in the indici table: it reads the current
    ''' value, adds one, writes it back and returns the new value, all within one transaction.
    ''' </summary>
    Public Function contatore_record() As Integer
        Dim transazione As OleDbTransaction = Nothing
        Dim oleconnessione As New OleDb.OleDbConnection
        Dim olereader0 As OleDb.OleDbDataReader = Nothing
        Try
            ' Set first so that any failure before the final assignment leaves -1 as the result.
            contatore_record = -1
            oleconnessione.ConnectionString = stringa_di_connesione
            oleconnessione.Open()
            transazione = oleconnessione.BeginTransaction
            Dim olecommand0 As New OleDb.OleDbCommand
            ' The counter row is fixed at idindice 52 and is read together with all its columns,
            ' of which only numeroindice is used.
            query = "SELECT * FROM indici WHERE idindice=52"
            olecommand0.Connection = oleconnessione
            olecommand0.CommandText = query
            olecommand0.Transaction = transazione
            olereader0 = olecommand0.ExecuteReader
            Dim codice As Integer = 0
            ' If the row is missing, Read returns False and reading numeroindice throws, so the
            ' catch returns -1 without changing the table.
            olereader0.Read()
            codice = CInt(olereader0("numeroindice"))
            ' Example: a stored numeroindice of 7 becomes 8, which is both written back and
            ' returned, so the next call returns 9.
            codice = codice + 1
            ' The reader is closed before the UPDATE runs, since the same connection cannot run
            ' another command while this reader is still open.
            olereader0.Close() : olereader0 = Nothing

            Dim olecommand As New OleDb.OleDbCommand
            query = "UPDATE indici SET numeroindice=@numeroindice WHERE idindice=52"
            aggiungi_parametro(olecommand, "@numeroindice", OleDbType.Integer, codice)
            olecommand.Connection = oleconnessione
            olecommand.CommandText = query
            olecommand.Transaction = transazione
            olecommand.ExecuteNonQuery()
            olecommand0.Dispose() : olecommand0 = Nothing
            olecommand.Dispose() : olecommand = Nothing
            ' The read and the write become durable together; a failure between them rolls back
            ' and leaves the counter at its old value.
            transazione.Commit()
            transazione.Dispose() : transazione = Nothing
            oleconnessione.Dispose() : oleconnessione.Close() : oleconnessione = Nothing

            contatore_record = codice
        Catch ex As Exception
            If olereader0 IsNot Nothing Then olereader0.Close()
            If transazione IsNot Nothing Then
                transazione.Rollback()
                transazione.Dispose() : transazione = Nothing
            End If
            If oleconnessione IsNot Nothing Then oleconnessione.Close() : oleconnessione.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Contatore record")
            ' -1 can never be a valid counter value that a call returns, since a successful call
            ' adds one to the stored number.
            Return -1
        End Try
    End Function

End Class
''' <summary>
''' Plain data holder for one trasporti row; it does no validation of its own, so checks such as the
''' id and description ones live in the manager.
''' </summary>
Public Class tabella_trasporti
    Private pid As Integer
    Private pdesc As String
    ''' <summary>
    ''' Backs predfinito and is read from and written to the ppred column by the manager.
    ''' </summary>
    Private ppred As Boolean
    'proprieta
    Public Property predfinito As Boolean
        Get
            Return ppred
        End Get
        Set(ByVal Value As Boolean)
            ppred = Value
        End Set
    End Property

    Public Property descrizione_trasporto() As String
        Get
            Return pdesc
        End Get
        Set(ByVal Value As String)
            pdesc = Value
        End Set
    End Property

    Public Property id_trasporto() As Integer
        Get
            Return pid
        End Get
        Set(ByVal Value As Integer)
            pid = Value
        End Set
    End Property

End Class
