' Holds record classes for three tables and the manager classes that move agenti and
' annotazioni_documenti rows in and out of an OleDb database. Each manager keeps only a connection
' string. Every method opens its own connection, runs its statements and closes it, so calls share
' no open state and only the constructor must come first. Writes run inside a transaction that is
' rolled back when an exception is thrown, and failures are shown in a message box and returned as
' False, Nothing or -1. New ids come from contatore_record, which advances a counter row in the
' indici table, and inserimento_record expects that id to be set on the record already.
Imports System.Data.OleDb
''' <summary>
''' Plain record with one private backing field per property; no property validates or converts what
''' it stores.
''' </summary>
Public Class tabella_aliquote_iva

    Private pid As Integer
    Private pcd As String
    Private piva As Double
    Private pdescrizione As String
    Private ppred As Boolean
    Private prep As String
    Private pdi As Boolean
    Public Property dichiarazione_dintendo As Boolean
        Get
            Return pdi
        End Get
        Set(value As Boolean)
            pdi = value
        End Set
    End Property
    Public Property reparto As String
        Get
            Return prep
        End Get
        Set(value As String)
            prep = value
        End Set
    End Property
    Public Property predefinita As Boolean
        Get
            Return ppred
        End Get
        Set(value As Boolean)
            ppred = value
        End Set
    End Property
    Public Property descrizione_iva As String
        Get
            Return pdescrizione
        End Get
        Set(value As String)
            pdescrizione = value
        End Set
    End Property
    Public Property iva As Double
        Get
            Return piva
        End Get
        Set(value As Double)
            piva = value
        End Set
    End Property
    Public Property codice_iva As String
        Get
            Return pcd
        End Get
        Set(value As String)
            pcd = value
        End Set
    End Property
    Public Property id_iva As Integer
        Get
            Return pid
        End Get
        Set(value As Integer)
            pid = value
        End Set
    End Property
End Class

''' <summary>
''' Reads and writes rows of the agenti table, mapping each row to a tabella_agenti whose id_gente
''' holds the id_agente column and whose predefinito holds predagente.
''' </summary>
Public Class manager_tabella_agenti

    ''' <summary>
    ''' Every method assigns this before using it, so no value carries over from one call to the
    ''' next.
    ''' </summary>
    Private query As String
    ''' <summary>
    ''' Set once by the constructor and used to open a new connection in each method.
    ''' </summary>
    Private stringa_di_connesione As String
    Sub New(ByVal connection_string As String)
        stringa_di_connesione = connection_string

    End Sub
    ''' <summary>
    ''' Creates the agenti table with id_agente as primary key and returns True on success, or False
    ''' when the command fails, for example because the table already exists.
    ''' </summary>
    Function crea_tabella() As Boolean
        Dim esito As Boolean = False
        Dim c As OleDbConnection
        c = New OleDbConnection
        c.ConnectionString = stringa_di_connesione
        ' Open runs before the Try, so a connection failure is raised to the caller instead of
        ' being returned as False.
        c.Open()
        Try
            ' YESNO is the Access boolean column type, which is read back into the Boolean
            ' predefinito property.
            query = "CREATE TABLE agenti (id_agente INTEGER PRIMARY KEY," &
                        "denominazione_agente VARCHAR(250),codiceagente VARCHAR(255),predagente YESNO" &
                        ")"
            Dim comando As OleDbCommand
            comando = New OleDbCommand(query, c)
            comando.ExecuteNonQuery()
            comando = Nothing
            c.Close()
            c = Nothing
            esito = True
        Catch ex As Exception
            esito = False
            c.Close()
            c = Nothing
        End Try
        Return esito
    End Function
    ''' <summary>
    ''' Returns True when a required value is missing, so callers stop on True. Checks end at the
    ''' first failure, so only one warning is shown. An id of 0 fails, and so does a Nothing name,
    ''' because VB's = treats Nothing as equal to an empty string.
    ''' </summary>
    Private Function campi_obbligatori(ByVal obj As tabella_agenti) As Boolean
        Dim e As Boolean = False
        If obj.id_gente = 0 Then
            MsgBox("Campo id obbligatorio", vbExclamation, titolo_libreria)
            e = True
            Return e
        End If
        If obj.denominazione_agente = "" Then
            MsgBox("Campo denominazione obbligatorio", vbExclamation, titolo_libreria)
            e = True
            Return e
        End If
        Return e
    End Function
    ''' <summary>
    ''' Inserts obj as a new agenti row and returns True once it is committed. The id must be set
    ''' beforehand, normally from contatore_record. An id of 0 is rejected by campi_obbligatori, and
    ''' -1, which contatore_record returns on failure, is rejected here.
    ''' </summary>
    Function inserimento_record(ByVal obj As tabella_agenti) As Boolean
        Dim esito As Boolean = False
        If campi_obbligatori(obj) Then
            esito = False
            Return esito
        End If
        ' campi_obbligatori checks only for 0, so the counter's failure value of -1 needs its own
        ' test.
        If obj.id_gente = -1 Then
            MsgBox("Errore contatore", vbCritical, "DrateZo")
            esito = False
            Return esito
        End If
        Dim transazione As OleDbTransaction = Nothing
        Try
            Dim connessione As OleDbConnection
            connessione = New OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            transazione = connessione.BeginTransaction
            Dim comando As OleDbCommand
            comando = New OleDbCommand
            comando.Connection = connessione
            ' OleDb binds @ placeholders by position, not by name, so the aggiungi_parametro calls
            ' must come in the same order as the placeholders in this statement.
            query = "INSERT INTO agenti (id_agente,denominazione_agente,codiceagente,predagente) VALUES (@id_agente,@denominazione_agente,@codiceagente,@predagente)"
            aggiungi_parametro(comando, "@id_agente", OleDbType.Integer, obj.id_gente)
            ' Concatenating with an empty string turns a Nothing property into "", so the column
            ' receives an empty string rather than NULL.
            aggiungi_parametro(comando, "@denominazione_agente", OleDbType.VarChar, obj.denominazione_agente & "")
            aggiungi_parametro(comando, "@codiceagente", OleDbType.VarChar, obj.codice_agente & "")
            aggiungi_parametro(comando, "@predagente", OleDbType.Boolean, obj.predefinito)
            comando.CommandText = query
            comando.Transaction = transazione
            comando.ExecuteNonQuery()
            ' Commit is reached only if ExecuteNonQuery succeeded. A repeated id_agente breaks the
            ' primary key and throws, and the catch then rolls back and shows the message.
            transazione.Commit()
            comando.Dispose()
            comando = Nothing
            transazione.Dispose()
            transazione = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            esito = True

            conferma_inserimento()
        Catch ex As Exception
            ' transazione is still Nothing if the connection failed before BeginTransaction, and
            ' in that case the rollback is skipped.
            If transazione IsNot Nothing Then transazione.Rollback()
            esito = False
            MsgBox(ex.Message, vbCritical, "Inserimento record")
        End Try
        Return esito
    End Function
    ''' <summary>
    ''' Overwrites the name, code and default flag of the row whose id_agente equals obj.id_gente;
    ''' the id itself never changes. The affected-row count is not read, so an id with no matching
    ''' row still returns True.
    ''' </summary>
    Function aggiornamento_record(ByVal obj As tabella_agenti) As Boolean
        Dim esito As Boolean = False
        If campi_obbligatori(obj) Then
            esito = False
            Return esito
        End If
        Dim transazione As OleDbTransaction = Nothing
        Try
            Dim connessione As OleDbConnection
            connessione = New OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            transazione = connessione.BeginTransaction
            Dim comando As OleDbCommand
            comando = New OleDbCommand
            comando.Connection = connessione
            query = "UPDATE agenti SET denominazione_agente=@denominazione_agente,codiceagente=@codiceagente,predagente=@predagente WHERE id_agente=@id_agente"
            aggiungi_parametro(comando, "@denominazione_agente", OleDbType.VarChar, obj.denominazione_agente & "")
            aggiungi_parametro(comando, "@codiceagente", OleDbType.VarChar, obj.codice_agente & "")
            aggiungi_parametro(comando, "@predagente", OleDbType.Boolean, obj.predefinito)
            ' Added last because @id_agente is the last placeholder, the one in the WHERE clause,
            ' and binding is positional.
            aggiungi_parametro(comando, "@id_agente", OleDbType.Integer, obj.id_gente)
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
            esito = True

            conferma_aggiornamento()
        Catch ex As Exception
            If transazione IsNot Nothing Then transazione.Rollback()
            esito = False
            MsgBox(ex.Message, vbCritical, "Aggiornamento record")
        End Try
        Return esito
    End Function
    ''' <summary>
    ''' Deletes the row whose id_agente equals obj.id_gente after a Yes/No prompt, and only a No
    ''' answer aborts. It does not call campi_obbligatori, so only the id is used and the other
    ''' fields may be empty. A missing id still returns True, since the affected-row count is not
    ''' checked.
    ''' </summary>
    Function elimina_record(ByVal obj As tabella_agenti) As Boolean
        Dim esito As Boolean = False
        esito = False
        If MsgBox("Sei sicuro di voler eliminare il record selezionato", vbYesNo, titolo_libreria) = vbNo Then
            esito = False
            Return esito
        End If
        Dim transazione As OleDbTransaction = Nothing
        Try
            Dim connessione As OleDbConnection
            connessione = New OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            transazione = connessione.BeginTransaction
            Dim comando As OleDbCommand
            comando = New OleDbCommand
            comando.Connection = connessione
            query = "DELETE FROM agenti " &
                    " WHERE id_agente=@id_agente"
            aggiungi_parametro(comando, "@id_agente", OleDbType.Integer, obj.id_gente)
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
            esito = True
        Catch ex As Exception
            If transazione IsNot Nothing Then transazione.Rollback()
            esito = False
            MsgBox(ex.Message, vbCritical, "Elimina record")
        End Try
        Return esito
    End Function
    ''' <summary>
    ''' Returns every agenti row as a list, in whatever order the database gives, since the query
    ''' has no ORDER BY. The list is created only when rows exist, so an empty table yields Nothing,
    ''' the same as an error. Callers must test for Nothing rather than Count = 0.
    ''' </summary>
    Function elenco_record() As List(Of tabella_agenti)
        Dim lista As List(Of tabella_agenti) = Nothing
        Try
            query = "SELECT id_agente,denominazione_agente,codiceagente,predagente" &
                " FROM agenti "
            Dim c As OleDbConnection
            c = New OleDbConnection
            c.ConnectionString = stringa_di_connesione
            c.Open()
            Dim comando As OleDbCommand
            comando = New OleDbCommand
            comando.Connection = c
            comando.CommandText = query
            Dim reader As OleDbDataReader
            reader = comando.ExecuteReader
            If reader.HasRows Then
                lista = New List(Of tabella_agenti)
                Do While reader.Read
                    Dim obj As New tabella_agenti
                    With obj
                        ' These are implicit conversions from the reader's Object values. A DBNull
                        ' in id_agente or predagente throws here, and the catch then discards the
                        ' whole list.
                        .id_gente = reader.Item("id_agente")
                        .denominazione_agente = reader.Item("denominazione_agente").ToString
                        .codice_agente = reader.Item("codiceagente").ToString
                        .predefinito = reader.Item("predagente")
                    End With
                    lista.Add(obj)
                    obj = Nothing
                Loop
            End If
            reader.Close()
            reader = Nothing
            comando.Dispose()
            comando = Nothing
            c.Close()
            c.Dispose()
            c = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "Errore elenco record")
            lista = Nothing
        End Try
        Return lista
    End Function
    ''' <summary>
    ''' Looks up one agent by obj.id_gente, the only field read from the argument, and returns a new
    ''' object. It returns Nothing when no row matches or the query fails.
    ''' </summary>
    Function dettagli_record(ByVal obj As tabella_agenti) As tabella_agenti
        Dim obj_r As tabella_agenti = Nothing
        Try
            query = "SELECT id_agente,denominazione_agente,codiceagente,predagente" &
                " FROM agenti " &
                " WHERE id_agente=@id_agente"
            Dim c As OleDbConnection
            c = New OleDbConnection
            c.ConnectionString = stringa_di_connesione
            c.Open()
            Dim comando As OleDbCommand
            comando = New OleDbCommand
            ' This is added before Connection and CommandText are set, which works because
            ' parameters belong to the command and are only bound at ExecuteReader.
            aggiungi_parametro(comando, "@id_agente", OleDbType.Integer, obj.id_gente)
            comando.Connection = c
            comando.CommandText = query
            Dim reader As OleDbDataReader
            reader = comando.ExecuteReader
            If reader.HasRows Then
                ' id_agente is the primary key, so at most one row can match and a single Read is
                ' enough.
                reader.Read()
                obj_r = New tabella_agenti
                With obj_r
                    .id_gente = reader.Item("id_agente")
                    .denominazione_agente = reader.Item("denominazione_agente").ToString
                    .codice_agente = reader.Item("codiceagente").ToString
                    .predefinito = reader.Item("predagente")
                End With
            End If
            reader.Close()
            reader = Nothing
            comando.Dispose()
            comando = Nothing
            c.Close()
            c.Dispose()
            c = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "Errore dettagli record")
            obj_r = Nothing
        End Try
        Return obj_r
    End Function
    ''' <summary>
    ''' Returns the first agent whose predagente is True, or Nothing if none is flagged. Nothing
    ''' here prevents several rows from being flagged, and without an ORDER BY the database decides
    ''' which one comes first.
    ''' </summary>
    Function record_predefinito() As tabella_agenti
        Dim obj_r As tabella_agenti = Nothing
        Try
            query = "SELECT id_agente,denominazione_agente,codiceagente,predagente" &
                " FROM agenti " &
                " WHERE predagente=@predagente"
            Dim c As OleDbConnection
            c = New OleDbConnection
            c.ConnectionString = stringa_di_connesione
            c.Open()
            Dim comando As OleDbCommand
            comando = New OleDbCommand
            ' True is passed as a Boolean parameter instead of being written into the SQL text, so
            ' the provider handles how the yes/no value is represented.
            aggiungi_parametro(comando, "@predagente", OleDbType.Boolean, True)
            comando.Connection = c
            comando.CommandText = query
            Dim reader As OleDbDataReader
            reader = comando.ExecuteReader
            If reader.HasRows Then
                reader.Read()
                obj_r = New tabella_agenti
                With obj_r
                    .id_gente = reader.Item("id_agente")
                    .denominazione_agente = reader.Item("denominazione_agente").ToString
                    .codice_agente = reader.Item("codiceagente").ToString
                    .predefinito = reader.Item("predagente")
                End With
            End If
            reader.Close()
            reader = Nothing
            comando.Dispose()
            comando = Nothing
            c.Close()
            c.Dispose()
            c = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "Errore dettagli record")
            obj_r = Nothing
        End Try
        Return obj_r
    End Function
    ''' <summary>
    ''' Hands out the next agent id from the indici row with idindice 1. It reads numeroindice, adds
    ''' one, writes that back and returns it. For example, a stored 41 becomes 42, which is both
    ''' saved and returned, so the next call gives 43. The read and the update share one
    ''' transaction, so on failure the counter is left unchanged and -1 is returned.
    ''' </summary>
    Function contatore_record() As Integer
        Dim esito As Integer
        Dim transazione As OleDbTransaction = Nothing
        Try
            ' Preset to -1 so that any exception before the last step leaves the failure value.
            esito = -1
            Dim connessione As OleDbConnection
            connessione = New OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            transazione = connessione.BeginTransaction
            Dim comando As OleDbCommand
            comando = New OleDbCommand
            query = "SELECT * FROM indici WHERE idindice=1"
            comando.Connection = connessione
            comando.CommandText = query
            comando.Transaction = transazione
            Dim reader As OleDbDataReader
            reader = comando.ExecuteReader
            Dim numero As Integer = 0
            ' The result of Read is not checked. If the idindice 1 row is missing, reading
            ' numeroindice throws and the method returns -1.
            reader.Read()
            numero = reader.Item("numeroindice")
            numero = numero + 1
            ' The reader must be closed before comando_u runs, because the same connection cannot
            ' execute a second command while a reader is open on it.
            reader.Close()
            reader = Nothing
            Dim comando_u As OleDbCommand
            comando_u = New OleDbCommand
            ' The new Integer is concatenated into the SQL text, so a count of 42 gives "UPDATE
            ' indici SET numeroindice=42 WHERE idindice=1".
            query = "UPDATE indici SET numeroindice=" & numero & " WHERE idindice=1"
            comando_u.Connection = connessione
            comando_u.CommandText = query
            comando_u.Transaction = transazione
            comando_u.ExecuteNonQuery()
            comando.Dispose()
            comando = Nothing
            comando_u.Dispose()
            comando_u = Nothing
            ' The commit follows both commands, so the increment is saved only if the read and the
            ' write both succeeded.
            transazione.Commit()
            transazione.Dispose()
            transazione = Nothing
            connessione.Dispose()
            connessione.Close()
            connessione = Nothing
            esito = numero
        Catch ex As Exception
            If transazione IsNot Nothing Then
                transazione.Rollback()
                transazione.Dispose()
                transazione = Nothing
            End If
            MsgBox(ex.Message, vbCritical, "Contatore record")
            esito = -1
        End Try
        Return esito
    End Function
End Class

''' <summary>
''' Record for one agenti row. id_gente maps to id_agente, denominazione_agente to the column of the
''' same name, codice_agente to codiceagente, and predefinito to predagente.
''' </summary>
Public Class tabella_agenti

    Private pid As Integer
    Private pdn As String
    Private pcodag As String
    Private ppredag As Boolean
    Public Property predefinito() As Boolean
        Get
            Return ppredag
        End Get
        Set(value As Boolean)
            ppredag = value
        End Set
    End Property

    Public Property codice_agente() As String
        Get
            Return pcodag
        End Get
        Set(value As String)
            pcodag = value
        End Set
    End Property
    Public Property denominazione_agente() As String
        Get
            Return pdn
        End Get
        Set(value As String)
            pdn = value
        End Set
    End Property
    Public Property id_gente() As Integer
        Get
            Return pid
        End Get
        Set(value As Integer)
            pid = value
        End Set
    End Property
End Class

''' <summary>
''' Applies the same open, run, close pattern as manager_tabella_agenti to annotazioni_documenti,
''' whose rows have only an id and a description. It has no single-row or default lookup, and its
''' counter uses the indici row with idindice 6.
''' </summary>
Public Class manager_tabella_annotazioni_documenti

    Private query As String
    Private stringa_di_connesione As String
    Sub New(ByVal connection_string As String)
        stringa_di_connesione = connection_string

    End Sub
    ''' <summary>
    ''' Here Open is inside the Try, so any failure, including a connection that cannot open, gives
    ''' False. An existing table makes the CREATE fail, and the result is False.
    ''' </summary>
    Function crea_tabella() As Boolean
        Dim esito As Boolean = False
        Try
            query = "CREATE TABLE annotazioni_documenti (id_annotazione INTEGER PRIMARY KEY," &
                        "descrizione_annotazione VARCHAR(250)" &
                        ")"
            Dim c As OleDbConnection
            c = New OleDbConnection
            c.ConnectionString = stringa_di_connesione
            c.Open()
            Dim comando As OleDbCommand
            comando = New OleDbCommand(query, c)
            comando.ExecuteNonQuery()
            comando = Nothing
            c.Close()
            c = Nothing
            esito = True
        Catch ex As Exception
            esito = False
        End Try
        Return esito
    End Function
    ''' <summary>
    ''' Returns True when a value is missing, so callers stop on True. An id of 0 or a Nothing or
    ''' empty description fails, and only the first failure is reported.
    ''' </summary>
    Private Function campi_obbligatori(ByVal obj As tabella_annotazioni_documenti) As Boolean
        Dim e As Boolean = False
        If obj.id_annotazione = 0 Then
            MsgBox("Campo id obbligatorio", vbExclamation, titolo_libreria)
            e = True
            Return e
        End If
        If obj.descrizione_annotazione = "" Then
            MsgBox("Campo descrizione obbligatorio", vbExclamation, titolo_libreria)
            e = True
            Return e
        End If
        Return e
    End Function
    ''' <summary>
    ''' Inserts obj as a new row and returns True after the commit. The id must be set beforehand,
    ''' normally from contatore_record. An id of 0 is rejected by campi_obbligatori and -1, the
    ''' counter's failure value, is rejected here.
    ''' </summary>
    Function inserimento_record(ByVal obj As tabella_annotazioni_documenti) As Boolean
        Dim esito As Boolean = False
        If campi_obbligatori(obj) Then
            esito = False
            Return esito
        End If
        If obj.id_annotazione = -1 Then
            MsgBox("Errore contatore", vbCritical, "DrateZo")
            esito = False
            Return esito
        End If
        Dim transazione As OleDbTransaction = Nothing
        Try
            Dim connessione As OleDbConnection
            connessione = New OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            transazione = connessione.BeginTransaction
            Dim comando As OleDbCommand
            comando = New OleDbCommand
            comando.Connection = connessione
            query = "INSERT INTO annotazioni_documenti (id_annotazione,descrizione_annotazione) VALUES (@id_annotazione,@descrizione_annotazione)"
            ' Binding is positional in OleDb, so the id must be added first to match the order of
            ' the VALUES placeholders.
            aggiungi_parametro(comando, "@id_annotazione", OleDbType.Integer, obj.id_annotazione)
            aggiungi_parametro(comando, "@descrizione_annotazione", OleDbType.VarChar, obj.descrizione_annotazione & "")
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
            esito = True

            conferma_inserimento()
        Catch ex As Exception
            ' Rollback runs only if BeginTransaction was reached, and a primary-key clash on
            ' id_annotazione ends up here.
            If transazione IsNot Nothing Then transazione.Rollback()
            esito = False
            MsgBox(ex.Message, vbCritical, "Inserimento record")
        End Try

        Return esito
    End Function
    ''' <summary>
    ''' Replaces the description of the row whose id_annotazione equals obj.id_annotazione and
    ''' returns True even when no row matches, since the affected-row count is not read.
    ''' </summary>
    Function aggiornamento_record(ByVal obj As tabella_annotazioni_documenti) As Boolean
        Dim esito As Boolean = False
        If campi_obbligatori(obj) Then
            esito = False
            Return esito
        End If
        Dim transazione As OleDbTransaction = Nothing
        Try
            Dim connessione As OleDbConnection
            connessione = New OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            transazione = connessione.BeginTransaction
            Dim comando As OleDbCommand
            comando = New OleDbCommand
            comando.Connection = connessione
            ' The SET placeholder is @descrizione_causale and the parameter added is
            ' @descrizione_annotazione. OleDb binds by position, so the first parameter fills it,
            ' and the two calls below must stay in this order.
            query = "UPDATE annotazioni_documenti SET descrizione_annotazione=@descrizione_causale WHERE id_annotazione=@id_annotazione"
            aggiungi_parametro(comando, "@descrizione_annotazione", OleDbType.VarChar, obj.descrizione_annotazione & "")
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
            esito = True
            conferma_aggiornamento()
        Catch ex As Exception
            If transazione IsNot Nothing Then transazione.Rollback()
            esito = False
            MsgBox(ex.Message, vbCritical, "Aggiornamento record")
        End Try

        Return esito
    End Function
    ''' <summary>
    ''' Deletes the row with obj.id_annotazione after a Yes/No prompt, and only No aborts. Required
    ''' fields are not checked, so only the id is used.
    ''' </summary>
    Function elimina_record(ByVal obj As tabella_annotazioni_documenti) As Boolean

        Dim esito As Boolean = False
        esito = False
        If MsgBox("Sei sicuro di voler eliminare il record selezionato", vbYesNo, titolo_libreria) = vbNo Then
            esito = False
            Return esito
        End If

        Dim transazione As OleDbTransaction = Nothing
        Try
            Dim connessione As OleDbConnection
            connessione = New OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            transazione = connessione.BeginTransaction
            Dim comando As OleDbCommand
            comando = New OleDbCommand
            comando.Connection = connessione
            query = "DELETE FROM annotazioni_documenti " &
                    " WHERE id_annotazione=@id_annotazione"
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
            esito = True
        Catch ex As Exception
            If transazione IsNot Nothing Then transazione.Rollback()
            esito = False
            MsgBox(ex.Message, vbCritical, "Elimina record")
        End Try
        Return esito
    End Function
    ''' <summary>
    ''' Returns all annotazioni_documenti rows in the database's order, or Nothing both for an empty
    ''' table and on error. Callers must check for Nothing before iterating.
    ''' </summary>
    Function elenco_record() As List(Of tabella_annotazioni_documenti)
        Dim lista As List(Of tabella_annotazioni_documenti) = Nothing
        Try
            query = "SELECT id_annotazione,descrizione_annotazione" &
                " FROM annotazioni_documenti "

            Dim c As OleDbConnection
            c = New OleDbConnection
            c.ConnectionString = stringa_di_connesione
            c.Open()
            Dim comando As OleDbCommand
            comando = New OleDbCommand
            comando.Connection = c
            comando.CommandText = query
            Dim reader As OleDbDataReader
            reader = comando.ExecuteReader
            If reader.HasRows Then
                lista = New List(Of tabella_annotazioni_documenti)
                Do While reader.Read
                    Dim obj As New tabella_annotazioni_documenti
                    With obj
                        ' A DBNull id fails the implicit Integer conversion and sends control to
                        ' the catch, which drops the list. A null description becomes "" through
                        ' ToString.
                        .id_annotazione = reader.Item("id_annotazione")
                        .descrizione_annotazione = reader.Item("descrizione_annotazione").ToString
                    End With
                    lista.Add(obj)
                    obj = Nothing
                Loop
            End If
            reader.Close()
            reader = Nothing
            comando.Dispose()
            comando = Nothing
            c.Close()
            c.Dispose()
            c = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "Errore elenco record")
            lista = Nothing
        End Try
        Return lista
    End Function
    ''' <summary>
    ''' Hands out the next annotation id from the indici row with idindice 6. It reads numeroindice,
    ''' adds one, stores it and returns it within one transaction, so a stored 9 gives 10 now and 11
    ''' on the next call. On any failure it rolls back and returns -1.
    ''' </summary>
    Function contatore_record() As Integer
        Dim esito As Integer
        Dim transazione As OleDbTransaction = Nothing
        Try
            esito = -1
            Dim connessione As OleDbConnection
            connessione = New OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            transazione = connessione.BeginTransaction
            Dim comando As OleDbCommand
            comando = New OleDbCommand
            query = "SELECT * FROM indici WHERE idindice=6"
            comando.Connection = connessione
            comando.CommandText = query
            comando.Transaction = transazione
            Dim reader As OleDbDataReader
            reader = comando.ExecuteReader
            Dim numero As Integer = 0
            ' If the idindice 6 row is missing, Read returns False and the Item access below
            ' throws, which gives -1.
            reader.Read()
            numero = reader.Item("numeroindice")
            numero = numero + 1
            reader.Close()
            reader = Nothing
            Dim comando_u As OleDbCommand
            comando_u = New OleDbCommand
            ' The incremented Integer is written straight into the SQL text, for example "UPDATE
            ' indici SET numeroindice=10 WHERE idindice=6".
            query = "UPDATE indici SET numeroindice=" & numero & " WHERE idindice=6"
            comando_u.Connection = connessione
            comando_u.CommandText = query
            comando_u.Transaction = transazione
            comando_u.ExecuteNonQuery()
            comando.Dispose()
            comando = Nothing
            comando_u.Dispose()
            comando_u = Nothing
            ' The commit comes after both commands, so the stored counter moves only when the
            ' returned number is valid.
            transazione.Commit()
            transazione.Dispose()
            transazione = Nothing
            connessione.Dispose()
            connessione.Close()
            connessione = Nothing
            esito = numero
        Catch ex As Exception
            If transazione IsNot Nothing Then
                transazione.Rollback()
                transazione.Dispose()
                transazione = Nothing
            End If
            MsgBox(ex.Message, vbCritical, "Contatore record")
            esito = -1
        End Try
        Return esito
    End Function
End Class

''' <summary>
''' Record for one annotazioni_documenti row, and both properties map directly to the table's two
''' columns.
''' </summary>
Public Class tabella_annotazioni_documenti

    Private pid As Integer
    Private pds As String
    Public Property descrizione_annotazione() As String
        Get
            Return pds
        End Get
        Set(value As String)
            pds = value
        End Set
    End Property
    Public Property id_annotazione() As Integer
        Get
            Return pid
        End Get
        Set(value As Integer)
            pid = value
        End Set
    End Property
End Class
