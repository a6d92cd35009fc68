' Stores and reads rows of the pedane table through OleDb (id, description and a default flag),
' mapping each row to a tabella_pedane object. Every public method opens its own connection from
' the string given to the constructor and releases it before returning, so no connection outlives
' a call. Insert, update, delete and the two counters run inside a transaction that is committed
' after their statements and rolled back if one throws. Most errors are shown in a message box and
' reported as False, Nothing or -1, and inserimento_record refuses the -1 that both counters
' return on failure.
Imports System.Math
Public Class manager_tabella_pedane
    ''' <summary>
    ''' Each method assigns its statement here before use, so the field only holds the most recent
    ''' SQL text.
    ''' </summary>
    Dim query As String 'dichiaro la stringa che conterr l'istruzione sql
    Dim stringa_di_connesione As String 'dichiaro la stringa di connessione
    ''' <summary>
    ''' The string is used unchanged to open a fresh connection in every method; it is not checked
    ''' here, so a bad string only surfaces at Open, inside each method's Try.
    ''' </summary>
    Sub New(ByVal connection_string As String) 'impostazione stringa di connessione
        stringa_di_connesione = connection_string
    End Sub
    'funzione crea_tabella, crea la tabella pedane
    Public Function crea_tabella() As Boolean
        ' Returns True only when both the CREATE TABLE and the registration in the indici table
        ' complete without an exception; any exception, including one for an already existing
        ' table, is swallowed with no message and gives False.
        Dim istruzione_sql As OleDb.OleDbCommand  'oggetto comando, consente l'esecuzione di istruzioni sql
        Dim connessione_al_database As OleDb.OleDbConnection = Nothing 'oggetto connessione: consente la connessione al database
        Dim risposta_crea_tabella As Boolean = False
        Try
            query = "CREATE TABLE pedane (id_pedane INTEGER PRIMARY KEY,ds_pedane VARCHAR(50),pred_pedane YESNO)"
            connessione_al_database = New OleDb.OleDbConnection 'assegno un istanza
            connessione_al_database.ConnectionString = stringa_di_connesione 'informazioni di connessione
            connessione_al_database.Open() 'apro la connessione
            istruzione_sql = New OleDb.OleDbCommand(query, connessione_al_database)
            istruzione_sql.ExecuteNonQuery()
            istruzione_sql = Nothing
            'costruzione record nella tabella indici
            Dim oggetto_record As New tabella_indici
            With oggetto_record
                ' The id 58 matches the idindice literal hard-coded in the query and update of
                ' contatore_record1.
                .id = 58
                .tabella = "pedane"
                .numero = 0
                .anno = 2019
                .contatore_per_anno = False
            End With
            Dim lavora_record_tabella_indici As New manager_tabella_indici(stringa_di_connesione)
            ' Its Boolean result is not checked; only an exception from it makes crea_tabella
            ' return False.
            lavora_record_tabella_indici.inserimento_record(oggetto_record)

            oggetto_record = Nothing
            lavora_record_tabella_indici = Nothing
            connessione_al_database.Close()
            connessione_al_database = Nothing
            risposta_crea_tabella = True
        Catch ex As Exception
            ' Also reached when the table was created but a later step threw, so False does not
            ' prove the table is absent.
            If connessione_al_database IsNot Nothing Then connessione_al_database.Dispose()
            risposta_crea_tabella = False
        End Try
        Return risposta_crea_tabella
    End Function
    ''' <summary>
    ''' Returns True when a required value is missing and warns about the first missing field only.
    ''' Because id is an Integer, comparing it with Nothing tests for 0, so an id of 0 counts as
    ''' missing; a Nothing descrizione also equals "" in VB string comparison and is rejected too.
    ''' </summary>
    Private Function campi_obbligatori(ByVal obj As tabella_pedane) As Boolean
        Dim trovato As Boolean = False
        If obj.id = Nothing Then
            MsgBox("Campo id obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
            trovato = True
            Return trovato
        End If
        If obj.descrizione = "" Then
            MsgBox("Campo descrizione obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
            trovato = True
            Return trovato
        End If
        Return trovato
    End Function
    ''' <summary>
    ''' The id is taken from obj as given and nothing here generates it; True is returned only after
    ''' the commit and the call to conferma_inserimento.
    ''' </summary>
    Public Function inserimento_record(ByVal obj As tabella_pedane) As Boolean
        Dim risposta As Boolean = False
        If campi_obbligatori(obj) Then
            risposta = False
            Return risposta
        End If
        ' -1 is the value contatore_record and contatore_record1 return on failure, so an id from
        ' a failed counter call is stopped before the database is touched.
        If obj.id = -1 Then
            MsgBox("Errore contatore", MsgBoxStyle.Critical, "DrateZo")
            risposta = False
            Return risposta
        End If
        Dim transazione As OleDb.OleDbTransaction = Nothing
        Dim connessione_al_database As New OleDb.OleDbConnection 'assegno un istanza
        Dim istruzione_sql As New OleDb.OleDbCommand
        Try
            connessione_al_database.ConnectionString = stringa_di_connesione 'informazioni di connessione
            connessione_al_database.Open() 'apro la connessione
            transazione = connessione_al_database.BeginTransaction
            istruzione_sql.Connection = connessione_al_database
            query = "INSERT INTO pedane (id_pedane,ds_pedane,pred_pedane) VALUES (@id_pedane,@ds_pedane,@pred_pedane)"
            ' Parameters are added in the order their placeholders appear in the INSERT, since
            ' OleDb binds them by position rather than by name.
            aggiungi_parametro(istruzione_sql, "@id_pedane", OleDb.OleDbType.Integer, obj.id)
            ' Concatenating with "" turns a Nothing description into an empty string, so a string
            ' is always passed.
            aggiungi_parametro(istruzione_sql, "@ds_pedane", OleDb.OleDbType.VarChar, obj.descrizione & "")
            aggiungi_parametro(istruzione_sql, "@pred_pedane", OleDb.OleDbType.Boolean, obj.predefinito)

            istruzione_sql.CommandText = query
            istruzione_sql.Transaction = transazione
            ' A duplicate id_pedane violates the primary key and throws, ending in the Catch that
            ' rolls back and shows the provider's message.
            istruzione_sql.ExecuteNonQuery()
            transazione.Commit()
            istruzione_sql.Dispose()
            istruzione_sql = Nothing
            transazione.Dispose()
            transazione = Nothing
            connessione_al_database.Close()
            connessione_al_database.Dispose()
            connessione_al_database = Nothing
            risposta = True
            ' Runs after the commit; if it throws, the Catch turns the result into False although
            ' the row is already stored, and no rollback happens because transazione is already
            ' Nothing.
            conferma_inserimento()
        Catch ex As Exception
            If transazione IsNot Nothing Then transazione.Rollback()
            If istruzione_sql IsNot Nothing Then istruzione_sql.Dispose()
            If connessione_al_database IsNot Nothing Then connessione_al_database.Dispose()
            risposta = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return risposta
    End Function
    ''' <summary>
    ''' Same flow as inserimento_record but without the -1 check; it rewrites description and flag
    ''' of the row whose id matches obj.id. The affected-row count is ignored, so an id with no
    ''' matching row still returns True.
    ''' </summary>
    Public Function aggiornamento_record(ByVal obj As tabella_pedane) As Boolean
        Dim risposta As Boolean = False
        If campi_obbligatori(obj) Then
            risposta = False
            Return risposta
        End If
        Dim transazione As OleDb.OleDbTransaction = Nothing
        Dim connessione_al_database As New OleDb.OleDbConnection 'assegno un istanza
        Try
            connessione_al_database.ConnectionString = stringa_di_connesione 'informazioni di connessione
            connessione_al_database.Open() 'apro la connessione
            transazione = connessione_al_database.BeginTransaction
            Dim istruzione_sql As New OleDb.OleDbCommand
            istruzione_sql.Connection = connessione_al_database
            query = "UPDATE pedane SET ds_pedane=@ds_pedane,pred_pedane=@pred_pedane WHERE id_pedane=@id_pedane"
            aggiungi_parametro(istruzione_sql, "@ds_pedane", OleDb.OleDbType.VarChar, obj.descrizione & "")
            aggiungi_parametro(istruzione_sql, "@pred_pedane", OleDb.OleDbType.Boolean, obj.predefinito)
            ' id goes last because @id_pedane is the last placeholder in the UPDATE text and OleDb
            ' matches parameters by position.
            aggiungi_parametro(istruzione_sql, "@id_pedane", OleDb.OleDbType.Integer, obj.id)

            istruzione_sql.CommandText = query
            istruzione_sql.Transaction = transazione
            istruzione_sql.ExecuteNonQuery()
            transazione.Commit()
            istruzione_sql.Dispose()
            istruzione_sql = Nothing
            transazione.Dispose()
            transazione = Nothing
            connessione_al_database.Close()
            connessione_al_database.Dispose()
            connessione_al_database = Nothing
            risposta = True
            conferma_aggiornamento()
        Catch ex As Exception
            If transazione IsNot Nothing Then transazione.Rollback()
            If connessione_al_database IsNot Nothing Then connessione_al_database.Dispose()
            risposta = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return risposta
    End Function

    ''' <summary>
    ''' Deletes by obj.id only and makes no required-field check; an id that does not exist still
    ''' returns True because the affected-row count is not read.
    ''' </summary>
    Public Function elimina_record(ByVal obj As tabella_pedane) As Boolean
        Dim risposta As Boolean = False
        risposta = False

        ' With vbYesNo the only other answer is Yes, which goes on to the delete.
        Dim conferma_eliminazione As Integer = MsgBox("Sei sicuro di voler eliminare il record selezionato", vbYesNo, titolo_libreria)
        If conferma_eliminazione = vbNo Then
            risposta = False
            Return risposta
        End If

        Dim transazione As OleDb.OleDbTransaction = Nothing
        Dim connessione_al_database As New OleDb.OleDbConnection 'assegno un istanza
        Try
            connessione_al_database.ConnectionString = stringa_di_connesione 'informazioni di connessione
            connessione_al_database.Open() 'apro la connessione
            transazione = connessione_al_database.BeginTransaction
            Dim istruzione_sql As New OleDb.OleDbCommand
            istruzione_sql.Connection = connessione_al_database
            query = "DELETE FROM pedane  WHERE id_pedane=@id_pedane"
            aggiungi_parametro(istruzione_sql, "@id_pedane", OleDb.OleDbType.Integer, obj.id)
            istruzione_sql.CommandText = query
            istruzione_sql.Transaction = transazione
            istruzione_sql.ExecuteNonQuery()
            transazione.Commit()
            istruzione_sql.Dispose()
            istruzione_sql = Nothing
            transazione.Dispose()
            transazione = Nothing
            connessione_al_database.Close()
            connessione_al_database.Dispose()
            connessione_al_database = Nothing
            risposta = True
        Catch ex As Exception
            If transazione IsNot Nothing Then transazione.Rollback()
            If connessione_al_database IsNot Nothing Then connessione_al_database.Dispose()
            risposta = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try

        Return risposta
    End Function
    ''' <summary>
    ''' Returns the rows in whatever order the database yields, as the SELECT has no ORDER BY. An
    ''' empty table gives Nothing rather than an empty list, and so does any error, so callers must
    ''' test for Nothing before iterating.
    ''' </summary>
    Public Function elenco_record() As List(Of tabella_pedane)
        Dim risposta As List(Of tabella_pedane) = Nothing
        Dim connessione_al_database As New OleDb.OleDbConnection
        Dim lettore_record As OleDb.OleDbDataReader = Nothing
        Try
            query = "SELECT id_pedane,ds_pedane,pred_pedane FROM pedane "

            connessione_al_database.ConnectionString = stringa_di_connesione
            connessione_al_database.Open()
            Dim istruzione_sql As New OleDb.OleDbCommand
            istruzione_sql.Connection = connessione_al_database
            istruzione_sql.CommandText = query
            lettore_record = istruzione_sql.ExecuteReader
            If lettore_record.HasRows Then
                Dim elenco As New List(Of tabella_pedane)
                Do While lettore_record.Read
                    Dim record As New tabella_pedane
                    With record
                        .id = lettore_record("id_pedane")
                        ' ToString turns a Null ds_pedane into an empty string, since
                        ' DBNull.ToString returns one; id and flag are converted implicitly from
                        ' Object.
                        .descrizione = lettore_record("ds_pedane").ToString
                        .predefinito = lettore_record("pred_pedane")
                    End With
                    elenco.Add(record)
                    record = Nothing
                Loop
                risposta = elenco
            End If
            lettore_record.Close()
            lettore_record = Nothing
            istruzione_sql.Dispose()
            istruzione_sql = Nothing
            connessione_al_database.Close()
            connessione_al_database.Dispose()
            connessione_al_database = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            risposta = Nothing
        End Try
        ' On success both variables were already set to Nothing, so these lines only act after an
        ' exception, closing what the Try left open.
        If lettore_record IsNot Nothing Then lettore_record.Close()
        If connessione_al_database IsNot Nothing Then connessione_al_database.Dispose()
        Return risposta
    End Function
    ''' <summary>
    ''' Only obj.id is read, and a new object is returned while obj stays unchanged; the result is
    ''' Nothing when no row has that id or on error.
    ''' </summary>
    Public Function dettagli_record(ByVal obj As tabella_pedane) As tabella_pedane
        Dim risposta As tabella_pedane = Nothing
        Dim connessione_al_database As New OleDb.OleDbConnection
        Dim lettore_record As OleDb.OleDbDataReader = Nothing
        Try
            query = "SELECT id_pedane,ds_pedane,pred_pedane FROM pedane  WHERE id_pedane=@id_pedane"

            connessione_al_database.ConnectionString = stringa_di_connesione
            connessione_al_database.Open()
            Dim istruzione_sql As New OleDb.OleDbCommand
            aggiungi_parametro(istruzione_sql, "@id_pedane", OleDb.OleDbType.Integer, obj.id)
            istruzione_sql.Connection = connessione_al_database
            istruzione_sql.CommandText = query
            lettore_record = istruzione_sql.ExecuteReader
            If lettore_record.HasRows Then
                lettore_record.Read()
                Dim record As New tabella_pedane
                With record
                    .id = lettore_record("id_pedane")
                    .descrizione = lettore_record("ds_pedane").ToString
                    .predefinito = lettore_record("pred_pedane")
                End With
                risposta = record
                record = Nothing
            End If
            lettore_record.Close()
            lettore_record = Nothing
            istruzione_sql.Dispose()
            istruzione_sql = Nothing
            connessione_al_database.Close()
            connessione_al_database.Dispose()
            connessione_al_database = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            risposta = Nothing
        End Try
        If lettore_record IsNot Nothing Then lettore_record.Close()
        If connessione_al_database IsNot Nothing Then connessione_al_database.Dispose()
        Return risposta
    End Function

    ''' <summary>
    ''' Returns the first row whose pred_pedane is True, or Nothing when none is flagged or on
    ''' error. Nothing here keeps the flag unique: if several rows are flagged, which one comes back
    ''' depends on the database's order, as the query has no ORDER BY.
    ''' </summary>
    Public Function record_predefinito() As tabella_pedane
        Dim risposta As tabella_pedane = Nothing
        Dim connessione_al_database As New OleDb.OleDbConnection
        Dim lettore_record As OleDb.OleDbDataReader = Nothing
        Try
            query = "SELECT id_pedane,ds_pedane,pred_pedane FROM pedane  WHERE pred_pedane=@pred_pedane"

            connessione_al_database.ConnectionString = stringa_di_connesione
            connessione_al_database.Open()
            Dim istruzione_sql As New OleDb.OleDbCommand
            aggiungi_parametro(istruzione_sql, "@pred_pedane", OleDb.OleDbType.Boolean, True)
            istruzione_sql.Connection = connessione_al_database
            istruzione_sql.CommandText = query
            lettore_record = istruzione_sql.ExecuteReader
            If lettore_record.HasRows Then
                lettore_record.Read()
                Dim record As New tabella_pedane
                With record
                    .id = lettore_record("id_pedane")
                    .descrizione = lettore_record("ds_pedane").ToString
                    .predefinito = lettore_record("pred_pedane")
                End With
                risposta = record
                record = Nothing
            End If
            lettore_record.Close()
            lettore_record = Nothing
            istruzione_sql.Dispose()
            istruzione_sql = Nothing
            connessione_al_database.Close()
            connessione_al_database.Dispose()
            connessione_al_database = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            risposta = Nothing
        End Try
        If lettore_record IsNot Nothing Then lettore_record.Close()
        If connessione_al_database IsNot Nothing Then connessione_al_database.Dispose()
        Return risposta
    End Function
    ''' <summary>
    ''' Computes the next id as the highest id_pedane plus one, or -1 on error. With ids 3, 4 and 9
    ''' the descending TOP 1 query returns 9 and the result is 10; on an empty table ExecuteScalar
    ''' returns Nothing, which becomes 0 when assigned to an Integer, giving 1.
    ''' </summary>
    Public Function contatore_record() As Integer
        Dim transazione As OleDb.OleDbTransaction = Nothing
        Dim conn As New OleDb.OleDbConnection
        Try
            Dim risposta As Integer = -1
            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            transazione = conn.BeginTransaction
            Dim comando As New OleDb.OleDbCommand
            query = "SELECT TOP 1 id_pedane FROM pedane ORDER BY id_pedane DESC"
            comando.Connection = conn
            comando.CommandText = query
            comando.Transaction = transazione
            Dim elemento As Integer = comando.ExecuteScalar
            ' This branch covers the empty-table case; a real highest id of 0 also lands here and
            ' gives 1, the same as 0 + 1.
            If elemento = 0 Then
                elemento = 1
            Else
                elemento += 1
            End If
            comando.Dispose()
            comando = Nothing
            transazione.Commit()
            transazione.Dispose()
            transazione = Nothing
            conn.Dispose()
            ' Dispose has already closed the connection, so this Close has no further effect.
            conn.Close()
            conn = Nothing
            risposta = elemento
            Return risposta
        Catch ex As Exception
            If transazione IsNot Nothing Then
                transazione.Rollback()
                transazione.Dispose()
            End If
            If conn IsNot Nothing Then conn.Dispose()
            transazione = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Return -1
        End Try
    End Function
    ''' <summary>
    ''' Draws the next number from the indici row with idindice 58 rather than from pedane: it reads
    ''' numeroindice, adds one, writes the new value back and returns it, in one transaction so the
    ''' read and the update commit together. Starting from a stored 0, the first call stores and
    ''' returns 1 and the next 2. If the row is missing, Read returns False and reading the column
    ''' throws, so the method rolls back and returns -1.
    ''' </summary>
    Public Function contatore_record1() As Integer
        Dim transazione As OleDb.OleDbTransaction = Nothing
        Dim conn As New OleDb.OleDbConnection
        Dim lettore As OleDb.OleDbDataReader = Nothing
        Try
            Dim risposta As Integer = -1
            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            transazione = conn.BeginTransaction
            Dim comando As New OleDb.OleDbCommand
            query = "SELECT * FROM indici WHERE idindice=58"
            comando.Connection = conn
            comando.CommandText = query
            comando.Transaction = transazione
            lettore = comando.ExecuteReader
            Dim numero As Integer = 0
            lettore.Read()
            numero = lettore("numeroindice")
            numero = numero + 1
            ' The reader is closed before the UPDATE runs on the same connection and transaction.
            lettore.Close()
            lettore = Nothing

            Dim comando2 As New OleDb.OleDbCommand
            query = "UPDATE indici SET numeroindice=" & numero & " WHERE idindice=58"
            comando2.Connection = conn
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
            conn.Dispose()
            conn.Close()
            conn = Nothing
            risposta = numero
            Return risposta
        Catch ex As Exception
            ' lettore is non-Nothing only when the failure came before it was closed, so it is
            ' closed before the rollback.
            If lettore IsNot Nothing Then lettore.Close()
            If transazione IsNot Nothing Then
                transazione.Rollback()
                transazione.Dispose()
            End If
            If conn IsNot Nothing Then conn.Dispose()
            transazione = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Return -1
        End Try
    End Function
End Class
