' Creates, fills, lists and clears the articoli_mancati table through OLE DB, carrying each row in
' a tabella_articoli_mancanti object. Each method that touches the database opens its own
' connection from the string given to the constructor, runs one statement (writes inside their own
' transaction) and closes the connection before returning, so no connection survives between
' calls. Rows are scoped by fktestata and anno: inserts write both, elenco_record filters on both,
' and elimina_anno_esercizio clears a whole anno. Failures show a message box and give False or
' Nothing, except crea_tabella, which fails without a message.
Imports System.Data.OleDb

#Region "Manager tabella"
Public Class manager_tabella_articoli_mancanti

    ''' <summary>
    ''' Holds only the SQL of the most recent call; every method assigns it before use, so its value
    ''' between calls means nothing.
    ''' </summary>
    Dim query As String
    ''' <summary>
    ''' Kept unchanged from the constructor and used to open a fresh connection in every database
    ''' method.
    ''' </summary>
    Private stringa_di_connesione As String

    Public Sub New(ByVal connection_string As String)
        stringa_di_connesione = connection_string
    End Sub

    ''' <summary>
    ''' Deletes every row with the given anno, whatever its fktestata. The affected-row count from
    ''' ExecuteNonQuery is not read, so a year with no rows still returns True.
    ''' </summary>
    Public Function elimina_anno_esercizio(ByVal anno_esercizio As Integer) As Boolean

        Dim ris As Boolean = False
        Dim transazione As OleDbTransaction = Nothing
        Dim connessione As OleDbConnection = Nothing
        Try
            connessione = New OleDbConnection()
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            transazione = connessione.BeginTransaction()
            Dim comando As New OleDbCommand
            comando.Connection = connessione
            query = "DELETE FROM articoli_mancati "
            ' The leading space keeps the WHERE clause separate from the table name once the two
            ' pieces are joined.
            query = query & " WHERE anno=@anno"
            ixtelio.aggiungi_parametro(comando, "@anno", OleDb.OleDbType.Integer, anno_esercizio)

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
            ris = True
        Catch ex As Exception
            ' The rollback runs only if BeginTransaction was reached. A failure while opening the
            ' connection leaves transazione as Nothing.
            If transazione IsNot Nothing Then transazione.Rollback()
            If connessione IsNot Nothing Then connessione.Dispose()
            ris = False
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Elimina record")
        End Try

        Return ris

    End Function
    ''' <summary>
    ''' The table has no primary key or unique constraint, so repeated fktestata, anno and codice
    ''' combinations are all accepted. Any exception, including a rejected CREATE TABLE, only turns
    ''' into False with no message.
    ''' </summary>
    Public Function crea_tabella() As Boolean
        Dim ris As Boolean = False
        Dim OleDbConnessione As OleDbConnection = Nothing
        Try
            query = "CREATE TABLE articoli_mancati (fktestata INTEGER ,anno integer,codice VARCHAR(50),descrizione MEMO)"
            OleDbConnessione = New OleDbConnection()
            OleDbConnessione.ConnectionString = stringa_di_connesione
            OleDbConnessione.Open()
            Dim command As New OleDbCommand(query, OleDbConnessione)
            command.ExecuteNonQuery()
            command = Nothing
            OleDbConnessione.Close()
            OleDbConnessione = Nothing
            ris = True
        Catch ex As Exception
            If OleDbConnessione IsNot Nothing Then OleDbConnessione.Dispose()
            ris = False
        End Try
        Return ris
    End Function
    ''' <summary>
    ''' Inserts one row as given, with no field validation, inside its own transaction.
    ''' </summary>
    Public Function inserimento_record(ByVal obj As tabella_articoli_mancanti) As Boolean
        Dim ris As Boolean = False
        Dim transazione As OleDbTransaction = Nothing
        Dim connessione As OleDbConnection = Nothing
        Try
            connessione = New OleDbConnection()
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            transazione = connessione.BeginTransaction()
            Dim comando As New OleDbCommand
            comando.Connection = connessione
            query = "INSERT INTO articoli_mancati (fktestata,anno,codice,descrizione) VALUES (@fktestata,@anno,@codice,@descrizione)"
            ' OLE DB binds parameters by position rather than by name, so the calls follow the
            ' order of the placeholders in the VALUES list.
            ixtelio.aggiungi_parametro(comando, "@fktestata", OleDb.OleDbType.Integer, obj.fktestata)
            ixtelio.aggiungi_parametro(comando, "@anno", OleDb.OleDbType.Integer, obj.anno)
            ' Concatenating with an empty string turns a Nothing codice into an empty string, so
            ' unset strings are stored as empty text rather than null.
            ixtelio.aggiungi_parametro(comando, "@codice", OleDb.OleDbType.VarChar, obj.codice & "")
            ixtelio.aggiungi_parametro(comando, "@descrizione", OleDb.OleDbType.LongVarChar, obj.descrizione & "")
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
            ris = True
        Catch ex As Exception
            If transazione IsNot Nothing Then transazione.Rollback()
            If connessione IsNot Nothing Then connessione.Dispose()
            ris = False
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Inserimento record")
        End Try

        Return ris
    End Function
    Public Function elimina_record(ByVal obj As tabella_aspetto) As Boolean
        Return False
    End Function
    ''' <summary>
    ''' Only obj.fktestata and obj.anno are read; they act as the filter. The result is Nothing both
    ''' when no row matches and on error, never an empty list, so callers must test for Nothing.
    ''' </summary>
    Public Function elenco_record(ByVal obj As tabella_articoli_mancanti) As List(Of tabella_articoli_mancanti)
        Dim ris As List(Of tabella_articoli_mancanti) = Nothing
        Dim connessione As OleDbConnection = Nothing
        Dim Rowreader As OleDbDataReader = Nothing
        Try
            query = "SELECT * FROM articoli_mancati WHERE fktestata=@fktestata AND anno=@anno"
            connessione = New OleDbConnection()
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            Dim comando As New OleDbCommand
            comando.Connection = connessione
            ixtelio.aggiungi_parametro(comando, "@fktestata", OleDb.OleDbType.Integer, obj.fktestata)
            ixtelio.aggiungi_parametro(comando, "@anno", OleDb.OleDbType.Integer, obj.anno)
            comando.CommandText = query
            Rowreader = comando.ExecuteReader()
            If Rowreader.HasRows = True Then
                ris = New List(Of tabella_articoli_mancanti)
                While Rowreader.Read()
                    Dim tb_1 As New tabella_articoli_mancanti
                    With tb_1
                        ' The values are converted implicitly to Integer. A null in the column
                        ' cannot convert and throws, which sends the whole call to the Catch and a
                        ' Nothing result.
                        .fktestata = Rowreader.Item("fktestata")
                        .anno = Rowreader.Item("anno")
                        ' ToString on a DBNull value gives an empty string, so null text columns
                        ' come back as "".
                        .codice = Rowreader.Item("codice").ToString
                        .descrizione = Rowreader.Item("descrizione").ToString

                    End With
                    ris.Add(tb_1)
                End While
            End If
            Rowreader.Close()
            Rowreader = Nothing
            comando.Dispose()
            comando = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
        Catch ex As Exception
            ' Closes the reader before disposing the connection it reads from, because either one
            ' may be left open when the exception occurs.
            If Rowreader IsNot Nothing Then Rowreader.Close()
            If connessione IsNot Nothing Then connessione.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Errore elenco record")
            ris = Nothing
        End Try

        Return ris
    End Function

End Class
#End Region
#Region "Tabella"
''' <summary>
''' Plain row holder with no validation; the string properties stay Nothing until they are set.
''' </summary>
Public Class tabella_articoli_mancanti
    Private pcod As String
    Private pds As String
    Private pfktst As Integer
    Private pann As Integer
    Public Property anno() As Integer
        Get
            Return pann
        End Get
        Set(ByVal value As Integer)
            pann = value
        End Set
    End Property
    Public Property fktestata() As Integer
        Get
            Return pfktst
        End Get
        Set(ByVal value As Integer)
            pfktst = value
        End Set
    End Property
    Public Property descrizione() As String
        Get
            Return pds
        End Get
        Set(ByVal value As String)
            pds = value
        End Set
    End Property
    Public Property codice() As String
        Get
            Return pcod
        End Get
        Set(ByVal value As String)
            pcod = value
        End Set
    End Property

End Class
#End Region
