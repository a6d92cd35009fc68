''' <summary>
''' Manages the etichette table of an OleDb database through a connection string given once to the
''' constructor: it creates the table, inserts a row, updates a row and reads one row back by its
''' id. Each method opens its own connection, runs a single statement, then closes and disposes what
''' it opened, so no connection is kept between calls. Data moves in tabelle_etichette objects:
''' insert and update bind its values as typed parameters, and dettagli_record copies a result row
''' into a new instance. Inserts and updates run inside a transaction that is rolled back on error,
''' and errors are shown in a message box and reported as False or Nothing rather than thrown.
''' crea_tabella is the exception, since a failure to open its connection reaches the caller; it
''' also seeds the new table with a row whose id is 1.
''' </summary>
Public Class manager_tabella_etichette
    ''' <summary>
    ''' Holds the SQL text of the statement being built; every method overwrites it before use, so
    ''' it only ever reflects the most recent statement and carries nothing from one call to the
    ''' next.
    ''' </summary>
    Private query As String
    ''' <summary>
    ''' Set once by the constructor; every method builds a fresh OleDbConnection from it.
    ''' </summary>
    Private stringa_di_connesione As String

    'metodo costruttore
    Public Sub New(connection_string As String)
        stringa_di_connesione = connection_string
    End Sub
    'metodo che crea la tabella a database
    Public Function crea_tabella() As Boolean
        Dim flag_creazione_tabella As Boolean = False
        Dim connessione_a_database As OleDb.OleDbConnection = New OleDb.OleDbConnection
        Dim comando_database_sql As OleDb.OleDbCommand

        connessione_a_database.ConnectionString = stringa_di_connesione
        ' The connection is opened before the Try, so a bad connection string or an unreachable
        ' database throws to the caller instead of making the method return False.
        connessione_a_database.Open()

        Try
            '-------------------creazione della tabella passaggio 2
            query = "CREATE TABLE etichette (id INTEGER ,letic DOUBLE,aetic DOUBLE,btop DOUBLE,bsx DOUBLE,sph DOUBLE,spv DOUBLE,mxcol DOUBLE,mxrg DOUBLE,clpar DOUBLE,rgpar DOUBLE,lfgl DOUBLE,afgl DOUBLE)"
            ' Every measure column is DOUBLE and id is a plain INTEGER with no key clause, so the
            ' table itself does not stop two rows from sharing an id.
            comando_database_sql = New OleDb.OleDbCommand(query, connessione_a_database)
            comando_database_sql.ExecuteNonQuery()
            comando_database_sql = Nothing
            ' The connection is closed before seeding because inserimento_record opens its own
            ' connection instead of reusing this one.
            connessione_a_database.Close()
            connessione_a_database = Nothing
            '-------------------creazione della tabella passaggio 1       

            Dim obj As tabelle_etichette

            ' Seeds one row with id 1; every other property keeps its default of 0, so the new
            ' table starts with a row of zeros.
            obj = New tabelle_etichette
            With obj
                .id = 1
            End With
            inserimento_record(obj)
            obj = Nothing

            ' Reached only if the CREATE TABLE statement ran without throwing.
            flag_creazione_tabella = True
        Catch ex As Exception
            ' A failing CREATE TABLE, for example when the table already exists, lands here and
            ' makes the method return False.
            flag_creazione_tabella = False
            connessione_a_database.Close()
            connessione_a_database = Nothing
        End Try

        Return flag_creazione_tabella
    End Function

    'metodo che inserisce un record nel database
    Public Function inserimento_record(ByVal obj As tabelle_etichette) As Boolean
        Dim flag_inserimento_record As Boolean = False
        ' An id of -1 is rejected before any connection is opened: the user sees an error box and
        ' the method returns False.
        If (obj.id = -1) Then
            MsgBox("Errore contatore", MsgBoxStyle.Critical, "DrateZo")
            flag_inserimento_record = False
            Exit Function
        End If

        Dim transazione As OleDb.OleDbTransaction = Nothing
        Dim connessione_a_database As OleDb.OleDbConnection = New OleDb.OleDbConnection
        Dim comando_database_sql_insert As OleDb.OleDbCommand = Nothing
        Try

            connessione_a_database.ConnectionString = stringa_di_connesione
            connessione_a_database.Open()

            ' The INSERT runs in a transaction so the Catch can roll it back if execution fails.
            transazione = connessione_a_database.BeginTransaction

            comando_database_sql_insert = New OleDb.OleDbCommand
            comando_database_sql_insert.Connection = connessione_a_database

            query = "INSERT INTO etichette (id,letic,aetic,btop,bsx,sph,spv,mxcol,mxrg,clpar,rgpar,lfgl,afgl) VALUES (id,@letic,@aetic,@btop,@bsx,@sph,@spv,@mxcol,@mxrg,@clpar,@rgpar,@lfgl,@afgl)"

            ' Each value is converted to text with CStr and passed along with its OleDb type; the
            ' Integer properties such as mxcol are declared here as Double to match their columns.
            function_dll.aggiungi_parametro(comando_database_sql_insert, "@id", OleDb.OleDbType.Integer, CStr(obj.id))
            function_dll.aggiungi_parametro(comando_database_sql_insert, "@letic", OleDb.OleDbType.Double, CStr(obj.letic))
            function_dll.aggiungi_parametro(comando_database_sql_insert, "@aetic", OleDb.OleDbType.Double, CStr(obj.aetic))
            function_dll.aggiungi_parametro(comando_database_sql_insert, "@btop", OleDb.OleDbType.Double, CStr(obj.btop))
            function_dll.aggiungi_parametro(comando_database_sql_insert, "@bsx", OleDb.OleDbType.Double, CStr(obj.bsx))
            function_dll.aggiungi_parametro(comando_database_sql_insert, "@sph", OleDb.OleDbType.Double, CStr(obj.sph))
            function_dll.aggiungi_parametro(comando_database_sql_insert, "@spv", OleDb.OleDbType.Double, CStr(obj.spv))
            function_dll.aggiungi_parametro(comando_database_sql_insert, "@mxcol", OleDb.OleDbType.Double, CStr(obj.mxcol))
            function_dll.aggiungi_parametro(comando_database_sql_insert, "@mxrg", OleDb.OleDbType.Double, CStr(obj.mxrg))
            function_dll.aggiungi_parametro(comando_database_sql_insert, "@clpar", OleDb.OleDbType.Double, CStr(obj.clpar))
            function_dll.aggiungi_parametro(comando_database_sql_insert, "@rgpar", OleDb.OleDbType.Double, CStr(obj.rgpar))
            function_dll.aggiungi_parametro(comando_database_sql_insert, "@lfgl", OleDb.OleDbType.Double, CStr(obj.lfgl))
            function_dll.aggiungi_parametro(comando_database_sql_insert, "@afgl", OleDb.OleDbType.Double, CStr(obj.afgl))


            comando_database_sql_insert.CommandText = query
            comando_database_sql_insert.Transaction = transazione
            comando_database_sql_insert.ExecuteNonQuery()

            ' The commit happens only after ExecuteNonQuery returned without error; the cleanup
            ' below runs only on this path.
            transazione.Commit()

            comando_database_sql_insert.Dispose()
            comando_database_sql_insert = Nothing

            transazione.Dispose()
            transazione = Nothing

            connessione_a_database.Close()
            connessione_a_database.Dispose()
            connessione_a_database = Nothing

            flag_inserimento_record = True
        Catch ex As Exception
            ' The IsNot Nothing checks let the cleanup skip objects never created, for example
            ' when Open failed before the transaction began.
            If transazione IsNot Nothing Then transazione.Rollback()
            If comando_database_sql_insert IsNot Nothing Then comando_database_sql_insert.Dispose()
            If transazione IsNot Nothing Then transazione.Dispose()
            If connessione_a_database IsNot Nothing Then connessione_a_database.Dispose()
            flag_inserimento_record = False
            ' The exception is shown to the user and not rethrown, so callers only see False.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return flag_inserimento_record
    End Function

    'metodo che mi modifica un record presente nella tabella del database
    Public Function aggiornamento_record(ByVal obj As tabelle_etichette) As Boolean
        Dim flag_aggiornamento_record As Boolean = False
        Dim transazione As OleDb.OleDbTransaction = Nothing
        Dim connessione_a_database As OleDb.OleDbConnection = New OleDb.OleDbConnection
        Dim comando_database_sql_update As OleDb.OleDbCommand = Nothing
        Try

            connessione_a_database.ConnectionString = stringa_di_connesione
            connessione_a_database.Open()

            transazione = connessione_a_database.BeginTransaction

            comando_database_sql_update = New OleDb.OleDbCommand
            comando_database_sql_update.Connection = connessione_a_database

            ' The number of affected rows is not checked, so an id with no matching row changes
            ' nothing and the method still returns True.
            query = "UPDATE etichette SET letic=@letic,aetic=@aetic,btop=@btop,bsx=@bsx,sph=@sph,spv=@spv,mxcol=@mxcol,mxrg=@mxrg,clpar=@clpar,rgpar=@rgpar,lfgl=@lfgl,afgl=@afgl WHERE id=@id"

            function_dll.aggiungi_parametro(comando_database_sql_update, "@letic", OleDb.OleDbType.Double, CStr(obj.letic))
            function_dll.aggiungi_parametro(comando_database_sql_update, "@aetic", OleDb.OleDbType.Double, CStr(obj.aetic))
            function_dll.aggiungi_parametro(comando_database_sql_update, "@btop", OleDb.OleDbType.Double, CStr(obj.btop))
            function_dll.aggiungi_parametro(comando_database_sql_update, "@bsx", OleDb.OleDbType.Double, CStr(obj.bsx))
            function_dll.aggiungi_parametro(comando_database_sql_update, "@sph", OleDb.OleDbType.Double, CStr(obj.sph))
            function_dll.aggiungi_parametro(comando_database_sql_update, "@spv", OleDb.OleDbType.Double, CStr(obj.spv))
            function_dll.aggiungi_parametro(comando_database_sql_update, "@mxcol", OleDb.OleDbType.Double, CStr(obj.mxcol))
            function_dll.aggiungi_parametro(comando_database_sql_update, "@mxrg", OleDb.OleDbType.Double, CStr(obj.mxrg))
            function_dll.aggiungi_parametro(comando_database_sql_update, "@clpar", OleDb.OleDbType.Double, CStr(obj.clpar))
            function_dll.aggiungi_parametro(comando_database_sql_update, "@rgpar", OleDb.OleDbType.Double, CStr(obj.rgpar))
            function_dll.aggiungi_parametro(comando_database_sql_update, "@lfgl", OleDb.OleDbType.Double, CStr(obj.lfgl))
            function_dll.aggiungi_parametro(comando_database_sql_update, "@afgl", OleDb.OleDbType.Double, CStr(obj.afgl))
            ' @id is added last because OleDb binds parameters by position, not by name, and the
            ' WHERE id=@id placeholder comes after the twelve SET placeholders; moving it would
            ' shift every value into the wrong column.
            function_dll.aggiungi_parametro(comando_database_sql_update, "@id", OleDb.OleDbType.Integer, CStr(obj.id))

            comando_database_sql_update.CommandText = query
            comando_database_sql_update.Transaction = transazione
            comando_database_sql_update.ExecuteNonQuery()

            transazione.Commit()

            comando_database_sql_update.Dispose()
            comando_database_sql_update = Nothing

            transazione.Dispose()
            transazione = Nothing

            connessione_a_database.Close()
            connessione_a_database.Dispose()
            connessione_a_database = Nothing

            flag_aggiornamento_record = True
        Catch ex As Exception
            If transazione IsNot Nothing Then transazione.Rollback()
            If comando_database_sql_update IsNot Nothing Then comando_database_sql_update.Dispose()
            If transazione IsNot Nothing Then transazione.Dispose()
            If connessione_a_database IsNot Nothing Then connessione_a_database.Dispose()
            flag_aggiornamento_record = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try

        Return flag_aggiornamento_record
    End Function

    'metodo che ritorna l'elemento delle etichette presente nel database in base alla chiave primaria 'id'
    Public Function dettagli_record(ByVal obj As tabelle_etichette) As tabelle_etichette
        Dim read_obj As tabelle_etichette = Nothing
        Dim comando_database_sql_select As OleDb.OleDbCommand = Nothing
        Dim connessione_a_database_letto As OleDb.OleDbConnection = Nothing
        Dim reader_risultati_query As OleDb.OleDbDataReader = Nothing
        Try


            ' Only obj.id is used, and because it is an Integer the concatenation yields plain
            ' digits, e.g. id 1 gives "...FROM etichette WHERE id=1".
            query = "SELECT id,letic,aetic,btop,bsx,sph,spv,mxcol,mxrg,clpar,rgpar,lfgl,afgl FROM etichette WHERE id=" & obj.id

            connessione_a_database_letto = New OleDb.OleDbConnection
            connessione_a_database_letto.ConnectionString = stringa_di_connesione
            connessione_a_database_letto.Open()
            comando_database_sql_select = New OleDb.OleDbCommand
            comando_database_sql_select.Connection = connessione_a_database_letto
            comando_database_sql_select.CommandText = query
            reader_risultati_query = comando_database_sql_select.ExecuteReader()

            ' With no matching row this block is skipped, dettagli_record keeps its default
            ' Nothing, and Nothing is returned.
            If (reader_risultati_query.HasRows) Then
                read_obj = New tabelle_etichette
                ' Only the first row is read; any further rows with the same id are ignored.
                reader_risultati_query.Read()
                With read_obj
                    ' Reader values are converted implicitly to each property's type, so a DOUBLE
                    ' column read into an Integer property is rounded (2.5 becomes 2), and a
                    ' DBNull in any column throws, which the Catch turns into a message and a
                    ' Nothing result.
                    .id = reader_risultati_query("id")
                    .letic = reader_risultati_query("letic")
                    .aetic = reader_risultati_query("aetic")
                    .btop = reader_risultati_query("btop")
                    .bsx = reader_risultati_query("bsx")
                    .sph = reader_risultati_query("sph")
                    .spv = reader_risultati_query("spv")
                    .mxcol = reader_risultati_query("mxcol")
                    .mxrg = reader_risultati_query("mxrg")
                    .clpar = reader_risultati_query("clpar")
                    .rgpar = reader_risultati_query("rgpar")
                    .lfgl = reader_risultati_query("lfgl")
                    .afgl = reader_risultati_query("afgl")
                End With
                ' The result is assigned to the function's implicit return variable, which the
                ' final Return hands back.
                dettagli_record = read_obj
                read_obj = Nothing
            End If

            ' The reader is closed before its command and connection are released.
            reader_risultati_query.Close()
            reader_risultati_query = Nothing
            comando_database_sql_select.Dispose()
            comando_database_sql_select = Nothing
            connessione_a_database_letto.Close()
            connessione_a_database_letto.Dispose()
            connessione_a_database_letto = Nothing
        Catch ex As Exception
            If reader_risultati_query IsNot Nothing Then reader_risultati_query.Close()
            If comando_database_sql_select IsNot Nothing Then comando_database_sql_select.Dispose()
            If connessione_a_database_letto IsNot Nothing Then connessione_a_database_letto.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            ' Any failure, including an unreadable column value, gives the caller Nothing, the
            ' same as a missing row.
            dettagli_record = Nothing
        End Try
        Return dettagli_record
    End Function


End Class
