' Reads and writes rows of the registro_imballaggi_primari table through OLE DB. Each public
' method opens its own connection from the string given to the constructor and closes it before
' returning. Writes run inside a transaction that is committed on success and rolled back on an
' exception, and failures are shown in a message box and returned as False or Nothing instead of
' being rethrown. An insert relies on campi_obbligatori to refuse a record without id or lotto and
' on contatore_record for a new id_registro. Update, delete and detail find a row by the pair
' id_registro and fk_lotto.
Imports System.Data.OleDb

Public Class manager_tabella_registro_imballaggi_primari
    ''' <summary>
    ''' Shared by every method and overwritten on each call, so it only holds the SQL of the most
    ''' recent operation.
    ''' </summary>
    Private query As String
    ''' <summary>
    ''' Set once by the constructor and used to open a fresh connection in every method.
    ''' </summary>
    Private stringa_di_connesione As String
    ''' <summary>
    ''' Returns True when a required field is missing, after telling the user which one, so callers
    ''' stop on True. Comparing an Integer property with Nothing tests for 0. With idregistro at 0
    ''' only the id message appears, and fk_lotto is checked only once the id is non-zero.
    ''' </summary>
    Private Function campi_obbligatori(ByVal obj As tabella_imballaggi_primari) As Boolean
        Dim trovato As Boolean = False
        If obj.idregistro = Nothing Then
            MsgBox("Campo id obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
            trovato = True
            Return trovato
        ElseIf obj.fk_lotto = Nothing Then
            MsgBox("Campo lotto obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
            trovato = True
            Return trovato
        Else
            Return trovato
        End If
    End Function
    ''' <summary>
    ''' Creates the table with id_registro as primary key. Any exception, for example when the table
    ''' already exists or the connection fails, gives False and shows no message.
    ''' </summary>
    Public Function crea_tabella() As Boolean
        Dim creata As Boolean = False
        Dim conn As OleDbConnection = Nothing
        Try
            Dim cmd As OleDbCommand
            query = "CREATE TABLE registro_imballaggi_primari (id_registro INTEGER PRIMARY KEY,fk_lotto INTEGER,fk_soggetto INTEGER,fk_imballo INTEGER,fk_aroma INTEGER,lotto VARCHAR(50),ndoc VARCHAR(50),datadoc VARCHAR(50))"
            conn = New OleDbConnection
            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            cmd = New OleDbCommand(query, conn)
            cmd.ExecuteNonQuery()
            cmd = Nothing
            conn.Close()
            conn = Nothing
            creata = True
        Catch ex As Exception
            If conn IsNot Nothing Then conn.Dispose()
            creata = False
        End Try
        Return creata
    End Function
    ''' <summary>
    ''' No connection is opened here; each method builds its own from this string.
    ''' </summary>
    Public Sub New(ByVal connection_string As String)
        Me.stringa_di_connesione = connection_string
    End Sub
    ''' <summary>
    ''' Returns True only after the row is committed. Checks run before any database access: a
    ''' missing field, or an idregistro of -1 (the value contatore_record returns when it fails),
    ''' stops the insert with a message and no connection.
    ''' </summary>
    Public Function inserimento_record(ByVal obj As tabella_imballaggi_primari) As Boolean
        Dim inserito As Boolean = False
        If campi_obbligatori(obj) = True Then
            Return False
        End If
        If obj.idregistro = -1 Then
            MsgBox("Errore contatore", MsgBoxStyle.Critical, "DrateZo")
            Return False
        End If
        Dim conn As OleDbConnection = Nothing
        Dim cmd As OleDbCommand
        Dim trans As OleDbTransaction = Nothing

        Try
            conn = New OleDbConnection
            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            trans = conn.BeginTransaction
            cmd = New OleDbCommand
            cmd.Connection = conn
            ' OLE DB binds parameters by their position in the Parameters collection, not by name,
            ' so they must be added below in the same order as the placeholders in this statement.
            query = "INSERT INTO registro_imballaggi_primari (id_registro,fk_lotto,fk_soggetto,fk_imballo,fk_aroma,lotto,ndoc,datadoc) VALUES (@id_registro,@fk_lotto,@fk_soggetto,@fk_imballo,@fk_aroma,@lotto,@ndoc,@datadoc)"
            aggiungi_parametro(cmd, "@id_registro", OleDbType.Integer, obj.idregistro)
            aggiungi_parametro(cmd, "@fk_lotto", OleDbType.Integer, obj.fk_lotto)
            aggiungi_parametro(cmd, "@fk_soggetto", OleDbType.Integer, obj.fk_soggetto)
            aggiungi_parametro(cmd, "@fk_imballo", OleDbType.Integer, obj.fk_imballaggio)
            aggiungi_parametro(cmd, "@fk_aroma", OleDbType.Integer, obj.fk_aroma)
            ' Appending an empty string turns a Nothing lotto into an empty string, so the
            ' parameter never carries Nothing.
            aggiungi_parametro(cmd, "@lotto", OleDbType.VarChar, obj.lotto & "")
            aggiungi_parametro(cmd, "@ndoc", OleDbType.VarChar, obj.numero_documento & "")
            ' A value is sent as a date only when IsDate accepts it, such as a DateTime or a
            ' parsable date string. Anything else, including a DBNull read back from the table, is
            ' stored as null.
            If IsDate(obj.datadoc) Then
                aggiungi_parametro(cmd, "@datadoc", OleDbType.Date, obj.datadoc)
            Else
                cmd.Parameters.AddWithValue("@datadoc", DBNull.Value)
            End If
            cmd.CommandText = query
            cmd.Transaction = trans
            cmd.ExecuteNonQuery()
            trans.Commit()
            cmd.Dispose()
            cmd = Nothing
            trans.Dispose()
            trans = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
            inserito = True
            ' Reached only after the commit and the cleanup have succeeded.
            conferma_inserimento()
        Catch ex As Exception
            ' trans is Nothing when the failure came before BeginTransaction or after the commit
            ' cleared it, and then no rollback is attempted.
            If trans IsNot Nothing Then
                trans.Rollback()
            End If
            If conn IsNot Nothing Then conn.Dispose()
            inserito = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Inserimento record")
        End Try
        Return inserito
    End Function
    ''' <summary>
    ''' Updates every column except the key pair id_registro and fk_lotto, which only select the row
    ''' and are never changed. The affected-row count is not checked, so True is returned even when
    ''' no row matched.
    ''' </summary>
    Public Function aggiornamento_record(ByVal obj As tabella_imballaggi_primari) As Boolean
        Dim aggiornato As Boolean = False
        If campi_obbligatori(obj) = True Then
            Return False
        End If
        Dim conn As OleDbConnection = Nothing
        Dim cmd As OleDbCommand
        Dim trans As OleDbTransaction = Nothing
        Try
            conn = New OleDbConnection
            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            trans = conn.BeginTransaction
            cmd = New OleDbCommand
            cmd.Connection = conn
            ' Because placeholders bind by position, @id_registro and @fk_lotto are added after
            ' the SET values, in their order within the WHERE clause.
            query = "UPDATE registro_imballaggi_primari SET fk_soggetto=@fk_soggetto,fk_imballo=@fk_imballo,fk_aroma=@fk_aroma,lotto=@lotto,ndoc=@ndoc,datadoc=@datadoc WHERE id_registro=@id_registro AND fk_lotto=@fk_lotto"
            aggiungi_parametro(cmd, "@fk_soggetto", OleDbType.Integer, obj.fk_soggetto)
            aggiungi_parametro(cmd, "@fk_imballo", OleDbType.Integer, obj.fk_imballaggio)
            aggiungi_parametro(cmd, "@fk_aroma", OleDbType.Integer, obj.fk_aroma)
            aggiungi_parametro(cmd, "@lotto", OleDbType.VarChar, obj.lotto & "")
            aggiungi_parametro(cmd, "@ndoc", OleDbType.VarChar, obj.numero_documento & "")
            If IsDate(obj.datadoc) Then
                aggiungi_parametro(cmd, "@datadoc", OleDbType.Date, obj.datadoc)
            Else
                cmd.Parameters.AddWithValue("@datadoc", DBNull.Value)
            End If
            aggiungi_parametro(cmd, "@id_registro", OleDbType.Integer, obj.idregistro)
            aggiungi_parametro(cmd, "@fk_lotto", OleDbType.Integer, obj.fk_lotto)
            cmd.CommandText = query
            cmd.Transaction = trans
            cmd.ExecuteNonQuery()
            trans.Commit()
            cmd.Dispose()
            cmd = Nothing
            trans.Dispose()
            trans = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
            aggiornato = True
            conferma_aggiornamento()
        Catch ex As Exception
            If trans IsNot Nothing Then
                trans.Rollback()
            End If
            If conn IsNot Nothing Then conn.Dispose()
            aggiornato = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Aggiornamento record")
        End Try
        Return aggiornato
    End Function
    ''' <summary>
    ''' The user must confirm first; answering No returns False without touching the database. The
    ''' row is matched on both id_registro and fk_lotto, and True comes back even if nothing was
    ''' deleted.
    ''' </summary>
    Public Function elimina_record(ByVal obj As tabella_imballaggi_primari) As Boolean
        Dim eliminato As Boolean = False
        If MsgBox("Sei sicuro di voler eliminare il record selezionato", MsgBoxStyle.YesNo, titolo_libreria) = vbNo Then
            Return False
        End If
        Dim trans As OleDbTransaction = Nothing
        Dim conn As OleDbConnection = Nothing
        Try
            Dim cmd As OleDbCommand
            conn = New OleDbConnection
            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            trans = conn.BeginTransaction
            cmd = New OleDbCommand
            cmd.Connection = conn
            query = "DELETE FROM registro_imballaggi_primari  WHERE id_registro=@id_registro AND fk_lotto=@fk_lotto"
            aggiungi_parametro(cmd, "@id_registro", OleDbType.Integer, obj.idregistro)
            aggiungi_parametro(cmd, "@fk_lotto", OleDbType.Integer, obj.fk_lotto)
            cmd.CommandText = query
            cmd.Transaction = trans
            cmd.ExecuteNonQuery()
            trans.Commit()
            cmd.Dispose()
            cmd = Nothing
            trans.Dispose()
            trans = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing

            eliminato = True
        Catch ex As Exception
            If trans IsNot Nothing Then
                trans.Rollback()
            End If
            If conn IsNot Nothing Then conn.Dispose()
            eliminato = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Elimina record")
        End Try
        Return eliminato
    End Function
    ''' <summary>
    ''' Lists every row of the lotto given by obj.fk_lotto, with names joined from anagrafica,
    ''' imballi and aromi. Returns Nothing rather than an empty list when there are no rows, and
    ''' Nothing on any error.
    ''' </summary>
    Public Function elenco_record(ByVal obj As tabella_imballaggi_primari) As List(Of tabella_imballaggi_primari)
        Dim elenco As List(Of tabella_imballaggi_primari) = Nothing
        Dim conn As OleDbConnection = Nothing
        Dim reader As OleDbDataReader = Nothing
        Try
            Dim cmd As OleDbCommand
            ' The LEFT JOINs keep rows whose soggetto, imballo or aroma has no match. The missing
            ' description then arrives as DBNull, and ToString turns it into an empty string.
            ' fk_lotto is not selected, so each record built below keeps fk_lotto at 0.
            query = "SELECT id_registro,fk_soggetto,fk_imballo,fk_aroma,lotto,ndoc,datadoc,anagrafica.denominazione AS dsanag ,imballi.descrizione_imballo AS dsimb,aromi.descrizione_aroma AS dsarm FROM ((registro_imballaggi_primari LEFT JOIN anagrafica ON anagrafica.id_anagrafica=registro_imballaggi_primari.fk_soggetto) LEFT JOIN imballi ON imballi.id_imballo=registro_imballaggi_primari.fk_imballo) LEFT JOIN aromi ON aromi.id_aroma=registro_imballaggi_primari.fk_aroma " & " WHERE fk_lotto = " & obj.fk_lotto
            conn = New OleDbConnection
            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            cmd = New OleDbCommand
            cmd.Connection = conn
            cmd.CommandText = query
            reader = cmd.ExecuteReader
            If reader.HasRows Then
                elenco = New List(Of tabella_imballaggi_primari)
                Dim rec As tabella_imballaggi_primari = Nothing
                Do While reader.Read
                    rec = New tabella_imballaggi_primari
                    With rec
                        ' Assigning a DBNull key column to an Integer property throws, which lands
                        ' in the catch block and makes the whole result Nothing.
                        .idregistro = reader("id_registro")
                        .fk_soggetto = reader("fk_soggetto")
                        .fk_imballaggio = reader("fk_imballo")
                        .fk_aroma = reader("fk_aroma")
                        .lotto = reader("lotto").ToString
                        ' Kept as Object, so a null date arrives as DBNull and later fails IsDate
                        ' when the record is saved again.
                        .datadoc = reader("datadoc")
                        .numero_documento = reader("ndoc").ToString
                        .descrizione_soggetto = reader("dsanag").ToString
                        .descrizione_imballaggio = reader("dsimb").ToString
                        .descrizione_aroma = reader("dsarm").ToString
                    End With
                    elenco.Add(rec)
                    rec = Nothing
                Loop
            End If
            reader.Close()
            reader = Nothing
            cmd.Dispose()
            cmd = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
        Catch ex As Exception
            If reader IsNot Nothing Then reader.Close()
            If conn IsNot Nothing Then conn.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore elenco record")
            elenco = Nothing
        End Try
        Return elenco
    End Function
    ''' <summary>
    ''' Returns the row identified by obj.fk_lotto and obj.idregistro, this time including fk_lotto.
    ''' Returns Nothing when no row matches or an error occurs.
    ''' </summary>
    Public Function dettagli_record(ByVal obj As tabella_imballaggi_primari) As tabella_imballaggi_primari
        Dim rec As tabella_imballaggi_primari = Nothing
        Dim conn As OleDbConnection = Nothing
        Dim reader As OleDbDataReader = Nothing
        Try
            Dim cmd As OleDbCommand
            query = "SELECT id_registro,fk_soggetto,fk_imballo,fk_aroma,lotto,ndoc,datadoc,anagrafica.denominazione AS dsanag ,imballi.descrizione_imballo AS dsimb,aromi.descrizione_aroma AS dsarm,fk_lotto FROM ((registro_imballaggi_primari LEFT JOIN anagrafica ON anagrafica.id_anagrafica=registro_imballaggi_primari.fk_soggetto) LEFT JOIN imballi ON imballi.id_imballo=registro_imballaggi_primari.fk_imballo) LEFT JOIN aromi ON aromi.id_aroma=registro_imballaggi_primari.fk_aroma " & " WHERE fk_lotto = " & obj.fk_lotto & " AND id_registro= " & obj.idregistro
            conn = New OleDbConnection
            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            cmd = New OleDbCommand
            aggiungi_parametro(cmd, "@fk_lotto", OleDbType.Integer, obj.fk_lotto)
            aggiungi_parametro(cmd, "@id_registro", OleDbType.Integer, obj.idregistro)
            cmd.Connection = conn
            cmd.CommandText = query
            reader = cmd.ExecuteReader
            If reader.HasRows Then
                ' HasRows guarantees that this first Read succeeds; only that row is used.
                reader.Read()
                rec = New tabella_imballaggi_primari
                With rec
                    .idregistro = reader("id_registro")
                    .fk_lotto = reader("fk_lotto")
                    .fk_soggetto = reader("fk_soggetto")
                    .fk_imballaggio = reader("fk_imballo")
                    .fk_aroma = reader("fk_aroma")
                    .lotto = reader("lotto").ToString
                    .datadoc = reader("datadoc")
                    .numero_documento = reader("ndoc").ToString
                    .descrizione_soggetto = reader("dsanag").ToString
                    .descrizione_imballaggio = reader("dsimb").ToString
                    .descrizione_aroma = reader("dsarm").ToString
                End With
            End If
            reader.Close()
            reader = Nothing
            cmd.Dispose()
            cmd = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
        Catch ex As Exception
            If reader IsNot Nothing Then reader.Close()
            If conn IsNot Nothing Then conn.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore dettagli record")
            rec = Nothing
        End Try
        Return rec
    End Function
    ''' <summary>
    ''' Reserves the next id by reading numeroindice from the indici row whose idindice is 39,
    ''' adding 1 and writing the result back in one transaction. For example, a stored 41 becomes
    ''' 42, which is returned. Any failure, including a missing indici row, rolls back and returns
    ''' -1, which inserimento_record rejects.
    ''' </summary>
    Public Function contatore_record(ByVal idlotto As Integer) As Integer
        Dim nuovo_id As Integer
        Dim trans As OleDbTransaction = Nothing
        Dim conn As OleDbConnection = Nothing
        Dim reader As OleDbDataReader = Nothing
        Try
            nuovo_id = -1
            Dim cmd As OleDbCommand
            conn = New OleDbConnection
            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            trans = conn.BeginTransaction
            cmd = New OleDbCommand
            query = "SELECT * FROM indici WHERE idindice=39"
            cmd.Connection = conn
            cmd.CommandText = query
            cmd.Transaction = trans
            reader = cmd.ExecuteReader
            Dim id As Integer = 0
            ' If the row does not exist, Read returns False and reading numeroindice throws, so
            ' the method ends at -1.
            reader.Read()
            id = reader("numeroindice")
            id = id + 1
            reader.Close()
            reader = Nothing
            Dim cmd1 As New OleDbCommand
            ' The update runs on the same connection and transaction as the read, so the increment
            ' is committed or rolled back as one unit with it.
            query = "UPDATE indici SET numeroindice=" & id & " WHERE idindice=39"
            cmd1.Connection = conn
            cmd1.CommandText = query
            cmd1.Transaction = trans
            cmd1.ExecuteNonQuery()
            cmd.Dispose()
            cmd = Nothing
            cmd1.Dispose()
            cmd1 = Nothing
            trans.Commit()
            trans.Dispose()
            trans = Nothing
            conn.Dispose()
            conn.Close()
            conn = Nothing
            ' Assigned only after the commit, so a caller never receives an id whose increment was
            ' not saved.
            nuovo_id = id
        Catch ex As Exception
            If reader IsNot Nothing Then reader.Close()
            If trans IsNot Nothing Then
                trans.Rollback()
                trans.Dispose()
            End If
            trans = Nothing
            If conn IsNot Nothing Then conn.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Contatore record")
            nuovo_id = -1
        End Try
        Return nuovo_id
    End Function


End Class
