' Wraps create, insert, update, delete and read operations on the annotazioni_rigo table, plus a
' counter kept in the indici table, behind one class built with a connection string;
' tabella_annotazione_rigo is the row object passed in and returned. Each method opens its own
' OleDbConnection, runs its statement and closes it, so calls can come in any order once
' crea_tabella has made the table. Inserts and updates first run campi_obbligatori and stop if it
' finds a missing field. Writes run inside a transaction that is rolled back on error. Failures
' are shown to the user in a message box and reported through the return value rather than thrown.
Imports System.Data.OleDb

Public Class manager_tabella_annotazione_rigo
    ''' <summary>
    ''' Holds the last SQL text built by any method; each method overwrites it before running, so
    ''' its value between calls carries no meaning.
    ''' </summary>
    Private query As String
    Private stringa_di_connesione As String
    Public Sub New(connection_string As String)
        stringa_di_connesione = connection_string
    End Sub

    ''' <summary>
    ''' Returns True only when the CREATE TABLE ran without an exception; any failure gives False
    ''' with no message, and the connection is closed if it was created.
    ''' </summary>
    Public Function crea_tabella() As Boolean
        Dim creato As Boolean = False
        Dim connessione As OleDbConnection = Nothing

        Try
            query = "CREATE TABLE annotazioni_rigo " _
                    & "(id_annotazione INTEGER PRIMARY KEY" _
                    & ",descrizione_annotazione VARCHAR(250))"
            connessione = New OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            Dim comando As New OleDbCommand(query, connessione)
            comando.ExecuteNonQuery()
            comando = Nothing
            connessione.Close()
            connessione = Nothing
            creato = True
        Catch ex As Exception
            creato = False
            If connessione IsNot Nothing Then connessione.Close()
        End Try

        Return creato
    End Function

    ''' <summary>
    ''' Returns True when a required field is missing, so callers abort on True. It stops at the
    ''' first problem and shows one message: an id of 0 fails first, then an empty description; a
    ''' Nothing description also fails because VB's = treats Nothing as "".
    ''' </summary>
    Private Function campi_obbligatori(obj As tabella_annotazione_rigo) As Boolean
        Dim errore As Boolean = False
        If obj.id_annotazione = 0 Then
            MsgBox("Campo id obbligatorio", vbExclamation, titolo_libreria)
            errore = True
            Return errore
        End If
        If obj.descrizione_annotazione = "" Then
            MsgBox("Campo descrizione obbligatorio", vbExclamation, titolo_libreria)
            errore = True
            Return errore
        End If
        Return errore
    End Function


    ''' <summary>
    ''' Returns False without touching the database when validation fails; otherwise it inserts one
    ''' row and returns True only after the commit.
    ''' </summary>
    Public Function inserimento_record(obj As tabella_annotazione_rigo) As Boolean
        Dim inserito As Boolean = False

        If campi_obbligatori(obj) Then
            inserito = False
            Return inserito
        End If


        Dim transazione As OleDbTransaction = Nothing
        Dim comando As OleDbCommand = Nothing
        Dim connessione As OleDbConnection = Nothing

        Try
            connessione = New OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            transazione = connessione.BeginTransaction
            comando = New OleDbCommand
            comando.Connection = connessione
            query = "INSERT INTO annotazioni_rigo " _
                   & "(id_annotazione" _
                   & ",descrizione_annotazione" _
                   & ") " _
                   & "VALUES (@id_annotazione" _
                   & ",@descrizione_annotazione" _
                   & ")"

            ' OleDb matches parameters by position, not by name, so these calls must stay in the
            ' same order as the placeholders in the query; appending "" turns a Nothing
            ' description into an empty string.
            aggiungi_parametro(comando, "@id_annotazione", OleDbType.Integer, obj.id_annotazione)
            aggiungi_parametro(comando, "@descrizione_annotazione", OleDbType.LongVarChar, obj.descrizione_annotazione & "")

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
            inserito = True
        Catch ex As Exception
            ' Rolls back only if the transaction was started, so a failure while opening the
            ' connection skips straight to closing it and showing the error.
            If transazione IsNot Nothing Then transazione.Rollback()
            If comando IsNot Nothing Then comando.Dispose()
            If connessione IsNot Nothing Then connessione.Close()
            inserito = False
            MsgBox(ex.Message, vbCritical, "Inserimento record")
        End Try

        Return inserito
    End Function

    ''' <summary>
    ''' Rewrites the description of the row whose id matches; an id with no row still commits and
    ''' returns True, since the affected-row count is not checked.
    ''' </summary>
    Public Function aggiornamento_record(obj As tabella_annotazione_rigo) As Boolean
        Dim aggiornato As Boolean = False

        If campi_obbligatori(obj) Then
            aggiornato = False
            Return aggiornato
        End If


        Dim transazione As OleDbTransaction = Nothing
        Dim connessione As OleDbConnection = Nothing

        Try
            Dim comando As OleDbCommand
            connessione = New OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            transazione = connessione.BeginTransaction
            comando = New OleDbCommand
            comando.Connection = connessione
            query = "UPDATE annotazioni_rigo SET " _
                   & "descrizione_annotazione=@descrizione_causale " _
                   & "WHERE id_annotazione=@id_annotazione"

            ' Placeholder names differ from the parameter names here, but binding is positional:
            ' the description goes first and the id second, matching the SET and WHERE order in
            ' the query.
            aggiungi_parametro(comando, "@descrizione_annotazione", OleDbType.LongVarChar, obj.descrizione_annotazione & "")
            aggiungi_parametro(comando, "@id_annotazione", OleDbType.Integer, obj.id_annotazione)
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
            aggiornato = True
        Catch ex As Exception
            If transazione IsNot Nothing Then transazione.Rollback()
            If connessione IsNot Nothing Then connessione.Close()
            aggiornato = False
            MsgBox(ex.Message, vbCritical, "Aggiornamento record")
        End Try

        Return aggiornato
    End Function

    ''' <summary>
    ''' Asks the user to confirm first; only a No answer cancels, returning False. A confirmed
    ''' delete returns True even if no row had that id.
    ''' </summary>
    Public Function elimina_record(obj As tabella_annotazione_rigo) As Boolean
        Dim eliminato As Boolean = False
        eliminato = False
        Dim risposta As Integer
        risposta = MsgBox("Sei sicuro di voler eliminare il record selezionato", vbYesNo, titolo_libreria)
        If risposta = vbNo Then
            eliminato = False
            Return eliminato
        End If
        Dim transazione As OleDbTransaction = Nothing
        Dim connessione As OleDbConnection = Nothing
        Try
            Dim comando As OleDbCommand
            connessione = New OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            transazione = connessione.BeginTransaction
            comando = New OleDbCommand
            comando.Connection = connessione
            query = "DELETE FROM annotazioni_rigo  WHERE id_annotazione=@id_annotazione"
            aggiungi_parametro(comando, "@id_annotazione", OleDbType.Integer, obj.id_annotazione)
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
            eliminato = True
        Catch ex As Exception
            If transazione IsNot Nothing Then transazione.Rollback()
            If connessione IsNot Nothing Then connessione.Close()
            eliminato = False
            MsgBox(ex.Message, vbCritical, "Elimina record")
        End Try
        Return eliminato
    End Function

    ''' <summary>
    ''' Returns every row in table order as a new list, or Nothing both when the table is empty and
    ''' when the read fails, so callers must check for Nothing rather than an empty list.
    ''' </summary>
    Public Function elenco_record() As List(Of tabella_annotazione_rigo)
        Dim elenco As List(Of tabella_annotazione_rigo) = Nothing
        Dim comando As OleDbCommand = Nothing
        Dim connessione As OleDbConnection = Nothing
        Dim da As OleDbDataReader = Nothing
        Try
            query = "SELECT id_annotazione,descrizione_annotazione " _
                    & "FROM annotazioni_rigo "
            connessione = New OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            comando = New OleDbCommand
            comando.Connection = connessione
            comando.CommandText = query
            da = comando.ExecuteReader
            If da.HasRows Then
                Dim t_elenco As New List(Of tabella_annotazione_rigo)
                While da.Read
                    Dim t_obj As New tabella_annotazione_rigo
                    With t_obj
                        ' The id column is converted implicitly to Integer; the description goes
                        ' through ToString so a database null becomes "".
                        .id_annotazione = da("id_annotazione")
                        .descrizione_annotazione = da("descrizione_annotazione").ToString
                    End With
                    t_elenco.Add(t_obj)
                    t_obj = Nothing
                End While
                elenco = t_elenco
            End If
            da.Close()
            da = Nothing
            comando.Dispose()
            comando = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
        Catch ex As Exception
            If da IsNot Nothing Then da.Close()
            If comando IsNot Nothing Then comando.Dispose()
            If connessione IsNot Nothing Then connessione.Close()
            MsgBox(ex.Message, vbCritical, "Errore elenco record")
            elenco = Nothing
        End Try
        Return elenco
    End Function

    ''' <summary>
    ''' Looks up one row by the id of the object passed in, whose other fields are ignored, and
    ''' returns a new object or Nothing when no row matches or an error occurs.
    ''' </summary>
    Public Function dettagli_record(obj As tabella_annotazione_rigo) As tabella_annotazione_rigo
        Dim t_obj As tabella_annotazione_rigo = Nothing
        Try
            Dim comando As OleDbCommand
            Dim connessione As OleDbConnection
            Dim da As OleDbDataReader
            query = "SELECT id_annotazione,descrizione_annotazione " _
                    & "FROM annotazioni_rigo  WHERE id_annotazione=@id_annotazione"
            connessione = New OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            comando = New OleDbCommand
            aggiungi_parametro(comando, "@id_annotazione", OleDbType.Integer, obj.id_annotazione)
            comando.Connection = connessione
            comando.CommandText = query
            da = comando.ExecuteReader
            If da.HasRows Then
                ' Only the first row read is used; with id_annotazione as primary key at most one
                ' row can match.
                da.Read()
                Dim record As New tabella_annotazione_rigo
                With record
                    .id_annotazione = da("id_annotazione")
                    .descrizione_annotazione = da("descrizione_annotazione").ToString
                End With
                t_obj = record
                record = Nothing
            End If
            da.Close()
            da = Nothing
            comando.Dispose()
            comando = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "Errore dettagli record")
            t_obj = Nothing
        End Try
        Return t_obj
    End Function

    ''' <summary>
    ''' Reads the numeroindice value of the indici row with idindice 7, adds one, writes it back and
    ''' returns the new value; for example a stored 41 becomes 42 and 42 is returned. Read and write
    ''' share one transaction, so a failure leaves the stored value unchanged and returns -1.
    ''' </summary>
    Public Function contatore_record() As Integer
        Dim contatore As Integer = -1

        Dim transazione As OleDbTransaction = Nothing
        Dim da As OleDbDataReader = Nothing
        Dim connessione As OleDbConnection = Nothing
        Try
            Dim comando, comando2 As OleDbCommand

            connessione = New OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            transazione = connessione.BeginTransaction


            comando = New OleDbCommand
            query = "SELECT * " _
                      & "FROM indici WHERE idindice=7"

            comando.Connection = connessione
            comando.CommandText = query
            comando.Transaction = transazione
            da = comando.ExecuteReader

            Dim ultimo_progressivo As Integer = 0
            ' Assumes the row exists: if Read finds nothing, reading the column throws and the
            ' catch returns -1.
            da.Read()
            ultimo_progressivo = CInt(da("numeroindice"))
            ultimo_progressivo += 1
            da.Close()
            da = Nothing

            comando2 = New OleDbCommand
            ' The new value is an Integer built by the code, not user text, so it is concatenated
            ' straight into the SQL.
            query = "UPDATE indici SET numeroindice=" & ultimo_progressivo & " WHERE idindice=7"
            comando2.Connection = connessione
            comando2.CommandText = query
            comando2.Transaction = transazione
            comando2.ExecuteNonQuery()
            comando.Dispose()
            comando = Nothing
            comando2.Dispose()
            comando2 = Nothing
            transazione.Commit()
            transazione.Dispose()
            transazione = Nothing
            connessione.Dispose()
            connessione.Close()
            connessione = Nothing

            contatore = ultimo_progressivo

        Catch ex As Exception
            If da IsNot Nothing Then da.Close()
            If transazione IsNot Nothing Then
                transazione.Rollback()
                transazione.Dispose()
                transazione = Nothing
            End If
            If connessione IsNot Nothing Then connessione.Close()
            MsgBox(ex.Message, vbCritical, "Contatore record")
            contatore = -1
        End Try

        Return contatore
    End Function

End Class

''' <summary>
''' Plain row object for annotazioni_rigo: id_annotazione maps to the key column and
''' descrizione_annotazione to the text column, with no validation in the setters.
''' </summary>
Public Class tabella_annotazione_rigo
    Private pid As Integer
    Private pds As String

    Public Property descrizione_annotazione() As String
        Get
            Return pds
        End Get
        Set(ByVal value As String)
            pds = value
        End Set
    End Property

    Public Property id_annotazione() As Integer
        Get
            Return pid
        End Get
        Set(ByVal value As Integer)
            pid = value
        End Set
    End Property

End Class
