' Wraps every database operation on the tipo_indirizzo table over OleDb: creating the table,
' inserting, updating, deleting, listing and reading one row as tabella_tipo_indirizzo objects,
' plus a counter kept in the indici table. Each public method opens its own connection from the
' string given to the constructor, runs its statements and closes it again, so no connection or
' transaction lives on between calls. Writes run inside a transaction that is committed on success
' and rolled back in the catch. Failures are shown to the user with MsgBox and returned as False,
' Nothing or -1 instead of being rethrown, so callers must check the return value.
Imports System.Data.OleDb
Public Class manager_tabella_tipo_indirizzo


    ''' <summary>
    ''' Scratch holder for the SQL text; every method overwrites it before use, so its value only
    ''' reflects the most recent call.
    ''' </summary>
    Private query As String
    ''' <summary>
    ''' Kept for the lifetime of the instance and used to open a fresh connection in every method.
    ''' </summary>
    Private stringa_di_connesione As String
    Public Sub New(ByVal connection_string As String)
        stringa_di_connesione = connection_string
    End Sub


    ''' <summary>
    ''' Returns True when a required field is missing, so True means the object is invalid and the
    ''' caller must stop. Checks stop at the first failure so only one message is shown; for example
    ''' id 0 with an empty description reports only the id.
    ''' </summary>
    Private Function campi_obbligatori(ByVal obj As tabella_tipo_indirizzo) As Boolean
        campi_obbligatori = False

        If obj.id_tipoindirizzo = 0 Then
            MsgBox("Campo id obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
            campi_obbligatori = True
            Return campi_obbligatori
        End If


        ' Nothing compares equal to "" in Visual Basic, so a description that was never set is
        ' rejected here as well.
        If obj.descrizione = "" Then
            MsgBox("Campo descrizione obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
            campi_obbligatori = True
            Return campi_obbligatori
        End If


        Return campi_obbligatori
    End Function


    ''' <summary>
    ''' Returns False without any message when the CREATE TABLE or the connection fails, so the
    ''' caller cannot tell the cause from the result.
    ''' </summary>
    Public Function crea_tabella() As Boolean
        crea_tabella = False
        Dim connessione_db As OleDb.OleDbConnection = Nothing
        Try

            query = "CREATE TABLE tipo_indirizzo (id_tipoindirizzo INTEGER PRIMARY KEY,descrizione_tipoindirizzo VARCHAR(50))"
            Dim cmddb As OleDb.OleDbCommand
            connessione_db = New OleDb.OleDbConnection
            connessione_db.ConnectionString = stringa_di_connesione
            connessione_db.Open()
            cmddb = New OleDb.OleDbCommand(query, connessione_db)
            cmddb.ExecuteNonQuery()
            cmddb = Nothing
            connessione_db.Close()
            connessione_db = Nothing
            crea_tabella = True
        Catch ex As Exception
            If connessione_db IsNot Nothing Then connessione_db.Close()
            crea_tabella = False
        End Try
        Return crea_tabella
    End Function
    Public Function inserimento_record(ByVal obj As tabella_tipo_indirizzo) As Boolean
        inserimento_record = False
        ' Validation runs before any connection is opened, so an invalid object costs no database
        ' work and the user sees the validation message rather than a database error.
        If campi_obbligatori(obj) = True Then
            inserimento_record = False
            Return inserimento_record
        End If

        Dim Transazione As OleDbTransaction = Nothing
        Dim connessione_db As OleDbConnection = Nothing


        Try
            Dim cmddb As OleDbCommand
            connessione_db = New OleDbConnection
            connessione_db.ConnectionString = stringa_di_connesione
            connessione_db.Open()
            Transazione = connessione_db.BeginTransaction()
            cmddb = New OleDbCommand
            cmddb.Connection = connessione_db

            ' OleDb binds parameters by position, not by name, so the aggiungi_parametro calls
            ' below follow the order id then description, exactly as the placeholders appear in
            ' the VALUES list.
            query = "INSERT INTO tipo_indirizzo (id_tipoindirizzo,descrizione_tipoindirizzo) VALUES (@id_tipoindirizzo,@descrizione_tipoindirizzo)"
            aggiungi_parametro(cmddb, "@id_tipoindirizzo", OleDbType.Integer, obj.id_tipoindirizzo)
            ' Appending "" turns a Nothing description into an empty string, so the parameter
            ' value is never Nothing.
            aggiungi_parametro(cmddb, "@descrizione_tipoindirizzo", OleDbType.VarChar, obj.descrizione & "")
            cmddb.CommandText = query
            cmddb.Transaction = Transazione
            cmddb.ExecuteNonQuery()
            Transazione.Commit()

            cmddb.Dispose()
            cmddb = Nothing
            Transazione.Dispose()
            Transazione = Nothing
            connessione_db.Close()
            connessione_db.Dispose()
            connessione_db = Nothing

            inserimento_record = True
            ' Runs after the commit and after the transaction and connection were set to Nothing;
            ' if it throws, the catch finds nothing to roll back and the method returns False even
            ' though the row is stored.
            conferma_inserimento()
        Catch ex As Exception
            ' Rollback undoes the insert when the failure came before the commit, for example a
            ' duplicate id_tipoindirizzo rejected by the primary key.
            If Transazione IsNot Nothing Then Transazione.Rollback()
            If connessione_db IsNot Nothing Then connessione_db.Close()
            inserimento_record = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Inserimento record")
        End Try
        Return inserimento_record


    End Function
    ''' <summary>
    ''' Same flow as inserimento_record: validate, open, start a transaction, commit, confirm. An id
    ''' that matches no row changes nothing yet still returns True, because the affected-row count
    ''' from ExecuteNonQuery is not read.
    ''' </summary>
    Public Function aggiornamento_record(ByVal obj As tabella_tipo_indirizzo) As Boolean
        aggiornamento_record = False
        If campi_obbligatori(obj) = True Then
            aggiornamento_record = False
            Return aggiornamento_record
        End If

        Dim Transazione As OleDbTransaction = Nothing
        Dim connessione_db As OleDbConnection = Nothing
        Try
            Dim cmddb As OleDbCommand
            connessione_db = New OleDbConnection
            connessione_db.ConnectionString = stringa_di_connesione
            connessione_db.Open()
            Transazione = connessione_db.BeginTransaction()
            cmddb = New OleDbCommand
            cmddb.Connection = connessione_db

            query = "UPDATE tipo_indirizzo SET descrizione_tipoindirizzo=@descrizione_tipoindirizzo WHERE id_tipoindirizzo=@id_tipoindirizzo"
            ' Parameter order is description then id because the SET placeholder comes before the
            ' WHERE placeholder in the text, and OleDb matches them by position.
            aggiungi_parametro(cmddb, "@descrizione_tipoindirizzo", OleDbType.VarChar, obj.descrizione & "")
            aggiungi_parametro(cmddb, "@id_tipoindirizzo", OleDbType.Integer, obj.id_tipoindirizzo)
            cmddb.CommandText = query
            cmddb.Transaction = Transazione
            cmddb.ExecuteNonQuery()
            Transazione.Commit()

            cmddb.Dispose()
            cmddb = Nothing
            Transazione.Dispose()
            Transazione = Nothing
            connessione_db.Close()
            connessione_db.Dispose()
            connessione_db = Nothing

            aggiornamento_record = True
            ' As in the insert, an exception raised here reaches the catch after the commit, so
            ' the method returns False while the change is kept.
            conferma_aggiornamento()
        Catch ex As Exception
            If Transazione IsNot Nothing Then Transazione.Rollback()
            If connessione_db IsNot Nothing Then connessione_db.Close()
            aggiornamento_record = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Aggiornamento record")
        End Try
        Return aggiornamento_record
    End Function

    ''' <summary>
    ''' No field validation is done here and only id_tipoindirizzo is used. The delete runs only
    ''' after the user confirms, and deleting an id that does not exist still returns True.
    ''' </summary>
    Public Function elimina_record(ByVal obj As tabella_tipo_indirizzo) As Boolean
        elimina_record = False
        Dim risp As Integer
        risp = MsgBox("Sei sicuro di voler eliminare il record selezionato", MsgBoxStyle.YesNo, titolo_libreria)
        ' With MsgBoxStyle.YesNo the only answers are Yes and No, so every answer other than No
        ' goes on to the delete.
        If risp = MsgBoxResult.No Then
            elimina_record = False
            Return elimina_record
        End If

        Dim Transazione As OleDbTransaction = Nothing
        Dim connessione_db As OleDbConnection = Nothing
        Try
            Dim cmddb As OleDbCommand
            connessione_db = New OleDbConnection
            connessione_db.ConnectionString = stringa_di_connesione
            connessione_db.Open()
            Transazione = connessione_db.BeginTransaction()
            cmddb = New OleDbCommand
            cmddb.Connection = connessione_db

            query = "DELETE FROM tipo_indirizzo  WHERE id_tipoindirizzo=@id_tipoindirizzo"
            aggiungi_parametro(cmddb, "@id_tipoindirizzo", OleDbType.Integer, obj.id_tipoindirizzo)
            cmddb.CommandText = query
            cmddb.Transaction = Transazione
            cmddb.ExecuteNonQuery()
            Transazione.Commit()


            cmddb.Dispose()
            cmddb = Nothing
            Transazione.Dispose()
            Transazione = Nothing
            connessione_db.Close()
            connessione_db.Dispose()
            connessione_db = Nothing

            elimina_record = True
        Catch ex As Exception
            If Transazione IsNot Nothing Then Transazione.Rollback()
            If connessione_db IsNot Nothing Then connessione_db.Close()
            elimina_record = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Elimina record")
        End Try
        Return elimina_record
    End Function

    ''' <summary>
    ''' Returns Nothing rather than an empty list both when the table has no rows and when an error
    ''' occurs, so callers must test for Nothing before iterating. No ORDER BY is given, so row
    ''' order is whatever the provider returns.
    ''' </summary>
    Public Function elenco_record() As Generic.List(Of tabella_tipo_indirizzo)
        elenco_record = Nothing
        Dim connessione_db As OleDbConnection = Nothing
        Dim GestioneRecord As OleDbDataReader = Nothing
        Try
            Dim cmddb As OleDbCommand
            Dim elenco As Generic.List(Of tabella_tipo_indirizzo)
            Dim tabellatmp As tabella_tipo_indirizzo

            query = "SELECT id_tipoindirizzo,descrizione_tipoindirizzo FROM tipo_indirizzo "
            connessione_db = New OleDbConnection
            connessione_db.ConnectionString = stringa_di_connesione
            connessione_db.Open()

            cmddb = New OleDbCommand
            cmddb.Connection = connessione_db
            cmddb.CommandText = query
            GestioneRecord = cmddb.ExecuteReader()
            ' The list is created only when rows exist; when HasRows is False elenco_record keeps
            ' its initial Nothing.
            If GestioneRecord.HasRows = True Then
                elenco = New Generic.List(Of tabella_tipo_indirizzo)
                Do While GestioneRecord.Read()
                    tabellatmp = New tabella_tipo_indirizzo
                    With tabellatmp
                        ' The field value is an Object converted implicitly to Integer; a NULL id
                        ' would throw and send control to the catch.
                        .id_tipoindirizzo = GestioneRecord("id_tipoindirizzo")
                        ' ToString on a DBNull value gives an empty string, so a NULL description
                        ' becomes "" instead of failing.
                        .descrizione = GestioneRecord("descrizione_tipoindirizzo").ToString
                    End With
                    elenco.Add(tabellatmp)
                    tabellatmp = Nothing
                Loop
                elenco_record = elenco
            End If
            GestioneRecord.Close()
            GestioneRecord = Nothing
            cmddb.Dispose()
            cmddb = Nothing
            connessione_db.Close()
            connessione_db.Dispose()
            connessione_db = Nothing

        Catch ex As Exception
            If GestioneRecord IsNot Nothing Then GestioneRecord.Close()
            If connessione_db IsNot Nothing Then connessione_db.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore elenco record")
            elenco_record = Nothing
        End Try

        Return elenco_record
    End Function

    ''' <summary>
    ''' Looks up by obj.id_tipoindirizzo only and ignores the other fields of obj. Returns a new
    ''' object when the id is found, and Nothing when it is absent or an error occurs.
    ''' </summary>
    Public Function dettagli_record(ByVal obj As tabella_tipo_indirizzo) As tabella_tipo_indirizzo
        dettagli_record = Nothing
        Dim connessione_db As OleDbConnection = Nothing
        Dim GestioneRecord As OleDbDataReader = Nothing
        Try
            Dim cmddb As OleDbCommand

            query = "SELECT id_tipoindirizzo,descrizione_tipoindirizzo FROM tipo_indirizzo  WHERE id_tipoindirizzo=@id_tipoindirizzo"
            connessione_db = New OleDbConnection
            connessione_db.ConnectionString = stringa_di_connesione
            connessione_db.Open()

            cmddb = New OleDbCommand
            ' Adding the parameter before the connection is assigned works because the command
            ' needs both in place only when ExecuteReader runs.
            aggiungi_parametro(cmddb, "@id_tipoindirizzo", OleDbType.Integer, obj.id_tipoindirizzo)
            cmddb.Connection = connessione_db
            cmddb.CommandText = query
            GestioneRecord = cmddb.ExecuteReader()
            If GestioneRecord.HasRows = True Then
                ' Only the first row is read; id_tipoindirizzo is the primary key, so at most one
                ' row can match.
                GestioneRecord.Read()
                Dim tabellatmp As New tabella_tipo_indirizzo
                With tabellatmp
                    .id_tipoindirizzo = GestioneRecord("id_tipoindirizzo")
                    .descrizione = GestioneRecord("descrizione_tipoindirizzo").ToString

                End With
                dettagli_record = tabellatmp
                tabellatmp = Nothing
            End If
            GestioneRecord.Close()
            GestioneRecord = Nothing
            cmddb.Dispose()
            cmddb = Nothing
            connessione_db.Close()
            connessione_db.Dispose()
            connessione_db = Nothing

        Catch ex As Exception
            If GestioneRecord IsNot Nothing Then GestioneRecord.Close()
            If connessione_db IsNot Nothing Then connessione_db.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore dettagli record")
            dettagli_record = Nothing
        End Try

        Return dettagli_record
    End Function

    ''' <summary>
    ''' Reads numeroindice from the indici row with idindice 51, adds one, writes it back and
    ''' returns the new value, all in one transaction so the read and the write are committed
    ''' together. For example a stored 7 is saved as 8 and 8 is returned; any error rolls back and
    ''' returns -1.
    ''' </summary>
    Public Function contatore_record() As Integer
        Dim Transazione As OleDbTransaction = Nothing
        Dim connessione_db As OleDbConnection = Nothing
        Dim GestioneRecord As OleDbDataReader = Nothing
        Try
            contatore_record = -1


            Dim cmddb As OleDbCommand
            Dim cmddb_update As OleDbCommand
            Dim VariInt As Integer


            connessione_db = New OleDbConnection
            connessione_db.ConnectionString = stringa_di_connesione
            connessione_db.Open()
            Transazione = connessione_db.BeginTransaction()

            cmddb = New OleDbCommand
            query = "SELECT * FROM indici WHERE idindice=51"
            cmddb.Connection = connessione_db
            cmddb.CommandText = query
            cmddb.Transaction = Transazione
            GestioneRecord = cmddb.ExecuteReader()
            VariInt = 0
            ' If no row with idindice 51 exists, Read finds no current row, the field access below
            ' throws and the method ends in the catch returning -1.
            GestioneRecord.Read()
            VariInt = GestioneRecord("numeroindice")
            VariInt = VariInt + 1
            ' The reader must be closed before the UPDATE runs, because an OleDb connection cannot
            ' execute another command while a data reader is open on it.
            GestioneRecord.Close()
            GestioneRecord = Nothing

            cmddb_update = New OleDbCommand
            ' The new value is an Integer built by the code, so it is concatenated into the SQL
            ' directly instead of being passed as a parameter.
            query = "UPDATE indici SET numeroindice=" & VariInt & " WHERE idindice=51"
            cmddb_update.Connection = connessione_db
            cmddb_update.CommandText = query
            cmddb_update.Transaction = Transazione
            cmddb_update.ExecuteNonQuery()

            cmddb.Dispose()
            cmddb = Nothing
            cmddb_update.Dispose()
            cmddb_update = Nothing
            Transazione.Commit()
            Transazione.Dispose()
            Transazione = Nothing
            connessione_db.Dispose()
            connessione_db.Close()
            connessione_db = Nothing
            ' The result is set only after the commit succeeds, so any earlier failure leaves -1.
            contatore_record = VariInt
        Catch ex As Exception
            If GestioneRecord IsNot Nothing Then GestioneRecord.Close()
            ' Rollback discards the UPDATE if it had already run, so numeroindice keeps its
            ' previous value.
            If Transazione IsNot Nothing Then
                Transazione.Rollback()
                Transazione.Dispose()
                Transazione = Nothing
            End If
            If connessione_db IsNot Nothing Then connessione_db.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Contatore record")
            contatore_record = -1
        End Try
        Return contatore_record
    End Function


End Class
