' Creates the analitica table and inserts, updates, deletes and reads its rows through OleDb,
' moving each row in and out of a tabella_analitica object. Each method opens a new
' OleDbConnection from the string given to the constructor rather than keeping one open between
' calls. Writes run as a single statement inside a transaction that is committed on success or
' rolled back in the Catch block. Every method except crea_tabella shows any error in a message
' box, and failures come back as False, Nothing or -1 depending on the method. The database does
' not generate ids: contatore_record returns one more than the highest idanalitica, a value that
' can be given to inserimento_record as the key.
Imports System.Data.OleDb
Public Class manager_tabella_analitica
    ''' <summary>
    ''' Holds the SQL text of the current call; every method assigns it before building its command,
    ''' so a value left by an earlier call is never executed.
    ''' </summary>
    Private query As String
    ''' <summary>
    ''' Set once by the constructor and used to open the connection in every method.
    ''' </summary>
    Private stringa_di_connesione As String

    Public Sub New(ByVal connection_string As String)
        stringa_di_connesione = connection_string
    End Sub
    ''' <summary>
    ''' Creates the analitica table with the integer key idanalitica, the integer fkartc and
    ''' fourteen VARCHAR(50) text columns. Returns True if the statement ran and False on any
    ''' exception, such as when the table already exists, without showing a message.
    ''' </summary>
    Public Function crea_tabella() As Boolean
        Dim ok_tabella As Boolean = False
        Dim Connection As New OleDbConnection
        Try
            ' idanalitica is a plain INTEGER PRIMARY KEY with no autoincrement, so every insert
            ' must supply its own id.
            query = "CREATE TABLE analitica " +
                  "(idanalitica INTEGER PRIMARY KEY," +
                  "fkartc INTEGER," +
                  "acd VARCHAR(50)," +
                  "acdlim VARCHAR(50)," +
                  "peros VARCHAR(50)," +
                  "persoslim VARCHAR(50)," +
                  "k232 VARCHAR(50)," +
                  "k232lim VARCHAR(50)," +
                  "k270 VARCHAR(50)," +
                  "k270lim VARCHAR(50)," +
                  "deltak VARCHAR(50)," +
                  "deltaklim VARCHAR(50)," +
                  "stigma VARCHAR(50)," +
                  "stigmalim VARCHAR(50)," +
                  "alchi VARCHAR(50)," +
                  "alchilim VARCHAR(50))"
            Dim Command As OleDbCommand
            Connection.ConnectionString = stringa_di_connesione
            Connection.Open()
            Command = New OleDbCommand(query, Connection)
            Command.ExecuteNonQuery()
            Command = Nothing
            Connection.Close()
            Connection = Nothing
            ok_tabella = True
        Catch ex As Exception
            If Connection IsNot Nothing Then Connection.Close()
            ok_tabella = False
        End Try
        Return ok_tabella
    End Function

    ''' <summary>
    ''' Inserts one row built from obj, including obj.id as the primary key. Returns True after the
    ''' commit; on any error it rolls back if a transaction was started, disposes the command and
    ''' connection, shows the message and returns False, for example when obj.id is already in use.
    ''' </summary>
    Public Function inserimento_record(ByVal obj As tabella_analitica) As Boolean
        Dim okinseriemnto As Boolean = False
        Dim Transaction As OleDbTransaction = Nothing
        Dim Command As OleDbCommand = Nothing
        Dim Connection As New OleDbConnection
        Try
            Connection.ConnectionString = stringa_di_connesione
            Connection.Open()
            Transaction = Connection.BeginTransaction
            Command = New OleDbCommand()
            Command.Connection = Connection
            ' The column list and the placeholder list are in the same order; note that the column
            ' persoslim receives the property perossidi_lim.
            query = "INSERT INTO analitica " +
                "(idanalitica,fkartc,acd,acdlim,peros,persoslim,k232,k232lim,k270,k270lim,deltak,deltaklim,stigma,stigmalim,alchi,alchilim) " +
                "VALUES (@idanalitica,@fkartc,@acd,@acdlim,@peros,@persoslim,@k232,@k232lim,@k270,@k270lim,@deltak,@deltaklim,@stigma,@stigmalim,@alchi,@alchilim)"
            ' OleDb matches parameters by position rather than by name, so these calls must follow
            ' the placeholder order in the VALUES list.
            aggiungi_parametro(Command, "@idanalitica", OleDbType.Integer, obj.id)
            aggiungi_parametro(Command, "@fkartc", OleDbType.Integer, obj.fk_articolo)
            ' Appending "" turns a Nothing property into an empty string, because VB string
            ' concatenation treats Nothing as "": an unset acidita is stored as '' rather than
            ' NULL.
            aggiungi_parametro(Command, "@acd", OleDbType.VarChar, obj.acidita + "")
            aggiungi_parametro(Command, "@acdlim", OleDbType.VarChar, obj.aciditalimite + "")
            aggiungi_parametro(Command, "@peros", OleDbType.VarChar, obj.perossidi + "")
            aggiungi_parametro(Command, "@persoslim", OleDbType.VarChar, obj.perossidi_lim + "")
            aggiungi_parametro(Command, "@k232", OleDbType.VarChar, obj.k232 + "")
            aggiungi_parametro(Command, "@k232lim", OleDbType.VarChar, obj.k232lim + "")
            aggiungi_parametro(Command, "@k270", OleDbType.VarChar, obj.k270 + "")
            aggiungi_parametro(Command, "@k270lim", OleDbType.VarChar, obj.k270lim + "")
            aggiungi_parametro(Command, "@deltak", OleDbType.VarChar, obj.deltak + "")
            aggiungi_parametro(Command, "@deltaklim", OleDbType.VarChar, obj.deltaklim + "")
            aggiungi_parametro(Command, "@stigma", OleDbType.VarChar, obj.stigma + "")
            aggiungi_parametro(Command, "@stigmalim", OleDbType.VarChar, obj.stigmalim + "")
            aggiungi_parametro(Command, "@alchi", OleDbType.VarChar, obj.alchi + "")
            aggiungi_parametro(Command, "@alchilim", OleDbType.VarChar, obj.alchilim + "")

            Command.CommandText = query
            ' The command must be enlisted in the transaction opened on its connection; OleDb
            ' refuses to execute a command on a connection with a pending local transaction unless
            ' Command.Transaction is set.
            Command.Transaction = Transaction
            Command.ExecuteNonQuery()
            Transaction.Commit()
            Command.Dispose()
            Command = Nothing
            Transaction.Dispose()
            Transaction = Nothing
            Connection.Close()
            Connection.Dispose()
            Connection = Nothing
            okinseriemnto = True
        Catch ex As Exception
            ' Transaction is still Nothing if Open or BeginTransaction failed, so a rollback is
            ' attempted only when a transaction exists.
            If Transaction IsNot Nothing Then Transaction.Rollback()
            If Command IsNot Nothing Then Command.Dispose()
            If Connection IsNot Nothing Then
                Connection.Close()
                Connection.Dispose()
            End If
            okinseriemnto = False
            MsgBox(ex.Message, vbCritical + vbOKOnly, "CytaTia")
        End Try
        Return okinseriemnto
    End Function

    ''' <summary>
    ''' Overwrites every column except the key on the row whose idanalitica equals obj.id. The
    ''' number of affected rows is not checked, so an id with no matching row still returns True.
    ''' </summary>
    Public Function aggiornamento_record(ByVal obj As tabella_analitica) As Boolean
        Dim okaggiornamneto As Boolean = False
        Dim Transaction As OleDbTransaction = Nothing
        Dim Command As OleDbCommand = Nothing
        Dim Connection As New OleDbConnection
        Try
            Connection.ConnectionString = stringa_di_connesione
            Connection.Open()
            Transaction = Connection.BeginTransaction
            Command = New OleDbCommand()
            Command.Connection = Connection
            query = "UPDATE analitica SET " +
                "fkartc=@fkartc,acd=@acd,acdlim=@acdlim,peros=@peros,persoslim=@persoslim,k232=@k232,k232lim=@k232lim,k270=@k270,k270lim=@k270lim,deltak=@deltak,deltaklim=@deltaklim,stigma=@stigma,stigmalim=@stigmalim,alchi=@alchi,alchilim=@alchilim WHERE  idanalitica=@idanalitica"
            ' Parameters are added in the order their placeholders appear in the SET list, which
            ' is why @idanalitica comes last: it is the last placeholder, in the WHERE clause.
            aggiungi_parametro(Command, "@fkartc", OleDbType.Integer, obj.fk_articolo)
            aggiungi_parametro(Command, "@acd", OleDbType.VarChar, obj.acidita + "")
            aggiungi_parametro(Command, "@acdlim", OleDbType.VarChar, obj.aciditalimite + "")
            aggiungi_parametro(Command, "@peros", OleDbType.VarChar, obj.perossidi + "")
            aggiungi_parametro(Command, "@persoslim", OleDbType.VarChar, obj.perossidi_lim + "")
            aggiungi_parametro(Command, "@k232", OleDbType.VarChar, obj.k232 + "")
            aggiungi_parametro(Command, "@k232lim", OleDbType.VarChar, obj.k232lim + "")
            aggiungi_parametro(Command, "@k270", OleDbType.VarChar, obj.k270 + "")
            aggiungi_parametro(Command, "@k270lim", OleDbType.VarChar, obj.k270lim + "")
            aggiungi_parametro(Command, "@deltak", OleDbType.VarChar, obj.deltak + "")
            aggiungi_parametro(Command, "@deltaklim", OleDbType.VarChar, obj.deltaklim + "")
            aggiungi_parametro(Command, "@stigma", OleDbType.VarChar, obj.stigma + "")
            aggiungi_parametro(Command, "@stigmalim", OleDbType.VarChar, obj.stigmalim + "")
            aggiungi_parametro(Command, "@alchi", OleDbType.VarChar, obj.alchi + "")
            aggiungi_parametro(Command, "@alchilim", OleDbType.VarChar, obj.alchilim + "")
            aggiungi_parametro(Command, "@idanalitica", OleDbType.Integer, obj.id)

            Command.CommandText = query
            Command.Transaction = Transaction
            Command.ExecuteNonQuery()
            Transaction.Commit()
            Command.Dispose()
            Command = Nothing
            Transaction.Dispose()
            Transaction = Nothing
            Connection.Close()
            Connection.Dispose()
            Connection = Nothing
            okaggiornamneto = True
        Catch ex As Exception
            If Transaction IsNot Nothing Then Transaction.Rollback()
            If Command IsNot Nothing Then Command.Dispose()
            If Connection IsNot Nothing Then
                Connection.Close()
                Connection.Dispose()
            End If
            okaggiornamneto = False
            MsgBox(ex.Message, vbCritical + vbOKOnly, "DrateZo")
        End Try
        Return okaggiornamneto
    End Function

    ''' <summary>
    ''' Asks the user to confirm, then deletes the row whose idanalitica equals obj.id; no other
    ''' property of obj is read. Answering No returns False without opening a connection. As in the
    ''' update, a missing row still yields True because the affected count is ignored.
    ''' </summary>
    Public Function elimina_record(ByVal obj As tabella_analitica) As Boolean
        Dim okeliminazione As Boolean = False
        Dim message As Integer = MsgBox("Sei sicuro di voler eliminare il record selezionato", vbYesNo, titolo_libreria)
        If message = vbNo Then
            okeliminazione = False
            Return okeliminazione
        End If

        ' Transaction is declared outside Try so the Catch block can roll it back; Command and
        ' Connection are local to the Try block and cannot be reached from the Catch.
        Dim Transaction As OleDbTransaction = Nothing
        Try
            Dim Command As OleDbCommand
            Dim Connection As New OleDbConnection
            Connection.ConnectionString = stringa_di_connesione
            Connection.Open()
            Transaction = Connection.BeginTransaction
            Command = New OleDbCommand()
            Command.Connection = Connection
            query = "DELETE FROM analitica  " +
                "WHERE idanalitica=@idanalitica"
            aggiungi_parametro(Command, "@idanalitica", OleDbType.Integer, obj.id)
            Command.CommandText = query
            Command.Transaction = Transaction
            Command.ExecuteNonQuery()
            Transaction.Commit()
            Command.Dispose()
            Command = Nothing
            Transaction.Dispose()
            Transaction = Nothing
            Connection.Close()
            Connection.Dispose()
            Connection = Nothing
            okeliminazione = True

        Catch ex As Exception
            If Transaction IsNot Nothing Then Transaction.Rollback()
            okeliminazione = False
            MsgBox(ex.Message, vbCritical + vbOKOnly, "DrateZo")
        End Try
        Return okeliminazione
    End Function
    ''' <summary>
    ''' Returns the rows whose fkartc equals idart, each carrying the article description from
    ''' articoli. The result is Nothing rather than an empty list both when no row matches and when
    ''' an error occurs, so callers must test for Nothing.
    ''' </summary>
    Public Function elenco_record(ByVal idart As Integer) As List(Of tabella_analitica)
        Dim lista_analitica As List(Of tabella_analitica) = Nothing
        Dim Connection As New OleDbConnection
        Dim _DataReader As OleDbDataReader = Nothing
        Try
            ' idart is an Integer, so concatenation yields only digits: idart = 12 gives "...
            ' WHERE fkartc=12". The LEFT JOIN keeps analysis rows that have no matching article;
            ' their dsart1 is DBNull and becomes "" through ToString.
            query = "SELECT idanalitica,fkartc,acd,acdlim,peros,persoslim,k232,k232lim,k270,k270lim,deltak,deltaklim,stigma,stigmalim,alchi,alchilim,articoli.descrizione AS dsart1 FROM analitica  LEFT JOIN articoli ON analitica.fkartc=articoli.id_prodotto WHERE fkartc=" & idart
            Connection.ConnectionString = stringa_di_connesione
            Connection.Open()
            Dim Command As New OleDbCommand
            Command.Connection = Connection
            Command.CommandText = query
            _DataReader = Command.ExecuteReader()
            ' The list is created only when at least one row exists; otherwise lista_analitica
            ' stays Nothing and is returned as such.
            If _DataReader.HasRows Then
                lista_analitica = New List(Of tabella_analitica)

                Dim analitica_lista As tabella_analitica
                While _DataReader.Read
                    analitica_lista = New tabella_analitica
                    With analitica_lista
                        ' id and fk_articolo are converted implicitly from the reader's Object
                        ' value, while each text column goes through ToString, so a NULL column
                        ' reads back as an empty string.
                        .id = _DataReader("idanalitica")
                        .fk_articolo = _DataReader("fkartc")
                        .descrizione_articolo = _DataReader("dsart1").ToString
                        .acidita = _DataReader("acd").ToString
                        .aciditalimite = _DataReader("acdlim").ToString
                        .perossidi = _DataReader("peros").ToString
                        .perossidi_lim = _DataReader("persoslim").ToString
                        .k232 = _DataReader("k232").ToString
                        .k232lim = _DataReader("k232lim").ToString
                        .k270 = _DataReader("k270").ToString
                        .k270lim = _DataReader("k270lim").ToString
                        .deltak = _DataReader("deltak").ToString
                        .deltaklim = _DataReader("deltaklim").ToString
                        .stigma = _DataReader("stigma").ToString
                        .stigmalim = _DataReader("stigmalim").ToString
                        .alchi = _DataReader("alchi").ToString
                        .alchilim = _DataReader("alchilim").ToString
                    End With
                    lista_analitica.Add(analitica_lista)
                    analitica_lista = Nothing
                End While
                elenco_record = lista_analitica
            End If
            _DataReader.Close()
            _DataReader = Nothing
            Command.Dispose()
            Command = Nothing
            Connection.Close()
            Connection.Dispose()
            Connection = Nothing
        Catch ex As Exception
            If _DataReader IsNot Nothing Then _DataReader.Close()
            If Connection IsNot Nothing Then Connection.Close()
            MsgBox(ex.Message, vbCritical + vbOKOnly, "DrateZo")
            lista_analitica = Nothing

        End Try
        Return lista_analitica
    End Function
    ''' <summary>
    ''' Looks up the row whose idanalitica equals obj.id and returns it as a new tabella_analitica;
    ''' only obj.id is read. Returns Nothing when no row matches or on error. descrizione_articolo
    ''' is left unset because this query does not join articoli.
    ''' </summary>
    Public Function dettagli_record(ByVal obj As tabella_analitica) As tabella_analitica
        Dim pers As tabella_analitica = Nothing
        Try
            query = "SELECT * FROM analitica  " +
                "WHERE idanalitica=@idanalitica"
            Dim Connection As New OleDbConnection
            Connection.ConnectionString = stringa_di_connesione
            Connection.Open()
            Dim Command As New OleDbCommand
            aggiungi_parametro(Command, "@idanalitica", OleDbType.Integer, obj.id)
            Command.Connection = Connection
            Command.CommandText = query
            Dim _DataReader As OleDbDataReader = Command.ExecuteReader()
            ' idanalitica is the primary key, so at most one row can match and only the first is
            ' read.
            If _DataReader.HasRows Then
                _DataReader.Read()
                pers = New tabella_analitica
                With pers
                    .id = _DataReader("idanalitica")
                    .fk_articolo = _DataReader("fkartc")
                    .acidita = _DataReader("acd").ToString
                    .aciditalimite = _DataReader("acdlim").ToString
                    .perossidi = _DataReader("peros").ToString
                    .perossidi_lim = _DataReader("persoslim").ToString
                    .k232 = _DataReader("k232").ToString
                    .k232lim = _DataReader("k232lim").ToString
                    .k270 = _DataReader("k270").ToString
                    .k270lim = _DataReader("k270lim").ToString
                    .deltak = _DataReader("deltak").ToString
                    .deltaklim = _DataReader("deltaklim").ToString
                    .stigma = _DataReader("stigma").ToString
                    .stigmalim = _DataReader("stigmalim").ToString
                    .alchi = _DataReader("alchi").ToString
                    .alchilim = _DataReader("alchilim").ToString
                End With
                ' The result is held in the implicit function variable dettagli_record, which is
                ' Nothing by default and is what the final Return hands back, so clearing pers
                ' afterwards does not affect it.
                dettagli_record = pers
                pers = Nothing
            End If
            _DataReader.Close()
            _DataReader = Nothing
            Command.Dispose()
            Command = Nothing
            Connection.Close()
            Connection.Dispose()
            Connection = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical + vbOKOnly, "Errore dettagli record")
            dettagli_record = Nothing
        End Try
        Return dettagli_record
    End Function


    ''' <summary>
    ''' Returns the next id: one more than the highest idanalitica, 1 for an empty table, or -1
    ''' after an error. With ids 1, 2 and 5 the query returns 5, so 6 is returned; with no rows
    ''' ExecuteScalar returns Nothing, CInt(Nothing) is 0, and 1 is returned. Nothing reserves the
    ''' number, so it is valid only until another row is inserted.
    ''' </summary>
    Public Function contatore_record() As Integer
        Dim Transaction As OleDbTransaction = Nothing
        Dim nr_fattura As Integer
        Try
            nr_fattura = -1
            Dim Command As OleDbCommand
            Dim Connection As New OleDbConnection
            Connection.ConnectionString = stringa_di_connesione
            Connection.Open()
            Transaction = Connection.BeginTransaction
            Command = New OleDbCommand
            query = "SELECT TOP 1 idanalitica FROM analitica ORDER BY idanalitica DESC"
            Command.Connection = Connection
            Command.CommandText = query
            Command.Transaction = Transaction
            nr_fattura = CInt(Command.ExecuteScalar())
            ' A stored maximum of 0 also leads to 1, the same result as an empty table.
            If (nr_fattura = 0) Then
                nr_fattura = 1
            Else
                nr_fattura = nr_fattura + 1
            End If
            Command.Dispose()
            Command = Nothing
            Transaction.Commit()
            Transaction.Dispose()
            Transaction = Nothing
            Connection.Dispose()
            Connection.Close()
            Connection = Nothing
            contatore_record = nr_fattura
        Catch ex As Exception
            If Transaction IsNot Nothing Then
                Transaction.Rollback()
                Transaction.Dispose()
                Transaction = Nothing
            End If
            MsgBox(ex.Message, vbOKOnly + vbCritical, "DrateZo")
            contatore_record = -1
        End Try
        Return contatore_record
    End Function

End Class
