' Stand-in for System.Data.OleDb with the Microsoft Jet / MS Access provider (the .mdb database).
' Mono's own System.Data.OleDb throws, so these classes take its place: the .mdb file is a SQLite
' file opened through Mono.Data.Sqlite, and the Jet SQL the program sends is translated (JetSql.vb).
' Only the members the program calls are here.
Imports System.Collections.Generic
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    ''' <summary>
    ''' A Jet connection: "Provider=...;Data Source=path;Jet OLEDB:Database Password=..." opens the
    ''' file at path (the password is ignored). Each OleDbConnection has its own SQLite connection,
    ''' in WAL mode with a busy timeout, so a second connection can read beside an open transaction.
    ''' </summary>
    Public Class OleDbConnection
        Inherits DbConnection

        Private _stringa As String = ""
        Private _sq As SqliteConnection
        Friend TransazioneAttiva As OleDbTransaction
        ' Set once a statement that may write has run on this connection.
        Friend Scritto As Boolean
        ' The open transaction of each database file in this process. Jet lets another connection
        ' write beside it (it locks pages, not the file); SQLite has one writer per file, so a
        ' command on a connection without a transaction of its own runs inside that one.
        Private Shared ReadOnly Transazioni As New Dictionary(Of String, OleDbTransaction)(StringComparer.Ordinal)

        Friend ReadOnly Property Chiave As String
            Get
                Return IO.Path.GetFullPath(JetSql.PercorsoDa(_stringa))
            End Get
        End Property

        ''' <summary>The open transaction of another connection on the same file, if any.</summary>
        Friend Function TransazioneAltrui() As OleDbTransaction
            SyncLock Transazioni
                Dim t As OleDbTransaction = Nothing
                If Transazioni.TryGetValue(Chiave, t) AndAlso t.Connection IsNot Nothing AndAlso t.Connection IsNot Me Then Return t
            End SyncLock
            Return Nothing
        End Function

        Friend Shared Sub TogliTransazione(t As OleDbTransaction, chiave As String)
            SyncLock Transazioni
                Dim registrata As OleDbTransaction = Nothing
                If Transazioni.TryGetValue(chiave, registrata) AndAlso registrata Is t Then Transazioni.Remove(chiave)
            End SyncLock
        End Sub

        Shared Sub New()
            JetSql.RegistraFunzioni()
        End Sub

        Public Sub New()
        End Sub

        Public Sub New(connectionString As String)
            _stringa = connectionString
        End Sub

        Public Overrides Property ConnectionString As String
            Get
                Return _stringa
            End Get
            Set(value As String)
                _stringa = If(value, "")
            End Set
        End Property

        Public Overrides ReadOnly Property DataSource As String
            Get
                Return JetSql.PercorsoDa(_stringa)
            End Get
        End Property

        Public Overrides ReadOnly Property Database As String
            Get
                Return ""
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion As String
            Get
                Return "04.00.0000"
            End Get
        End Property

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                If _sq IsNot Nothing AndAlso _sq.State = ConnectionState.Open Then Return ConnectionState.Open
                Return ConnectionState.Closed
            End Get
        End Property

        Friend ReadOnly Property Sqlite As SqliteConnection
            Get
                Return _sq
            End Get
        End Property

        Public Overrides Sub Open()
            If State = ConnectionState.Open Then
                Throw New InvalidOperationException("The connection was not closed. The connection's current state is open.")
            End If
            Dim percorso = JetSql.PercorsoDa(_stringa)
            If percorso = "" Then
                Throw New InvalidOperationException("The ConnectionString property has not been initialized.")
            End If
            If Not IO.File.Exists(percorso) Then
                ' Jet cannot create a database by opening it.
                Throw New Exception("Could not find file '" & percorso & "'.")
            End If
            _sq = JetSql.ApriSqlite(percorso)
        End Sub

        Public Overrides Sub Close()
            If TransazioneAttiva IsNot Nothing Then
                ' Jet rolls back what was not committed when the connection closes.
                Try
                    TransazioneAttiva.Rollback()
                Catch
                End Try
                TransazioneAttiva = Nothing
            End If
            If _sq IsNot Nothing Then
                If Scritto Then JetSql.Riversa(_sq)
                _sq.Close()
                _sq.Dispose()
                _sq = Nothing
            End If
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub

        Public Overrides Sub ChangeDatabase(databaseName As String)
            Throw New NotSupportedException()
        End Sub

        Public Shadows Function BeginTransaction() As OleDbTransaction
            Return BeginTransaction(IsolationLevel.ReadCommitted)
        End Function

        Public Shadows Function BeginTransaction(isolationLevel As IsolationLevel) As OleDbTransaction
            Return DirectCast(BeginDbTransaction(isolationLevel), OleDbTransaction)
        End Function

        Protected Overrides Function BeginDbTransaction(isolationLevel As IsolationLevel) As DbTransaction
            If State <> ConnectionState.Open Then
                Throw New InvalidOperationException("BeginTransaction requires an open and available Connection.")
            End If
            ' A deferred BEGIN: the write lock is taken at the first write, so a second
            ' connection may still read (Jet's ReadUncommitted is served the same way).
            Dim altra = TransazioneAltrui()
            If altra IsNot Nothing Then
                ' Another connection holds the file's transaction: this one is a savepoint inside it.
                TransazioneAttiva = New OleDbTransaction(Me, altra, isolationLevel)
                Return TransazioneAttiva
            End If
            Dim t As New OleDbTransaction(Me, _sq.BeginTransaction(IsolationLevel.ReadCommitted), isolationLevel)
            TransazioneAttiva = t
            SyncLock Transazioni
                If Not Transazioni.ContainsKey(Chiave) Then Transazioni(Chiave) = t
            End SyncLock
            Return t
        End Function

        Public Shadows Function CreateCommand() As OleDbCommand
            Return New OleDbCommand("", Me)
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return CreateCommand()
        End Function
    End Class

    ''' <summary>A Jet transaction on one OleDbConnection.</summary>
    Public Class OleDbTransaction
        Inherits DbTransaction

        Private _cn As OleDbConnection
        Private _tr As SqliteTransaction
        Private ReadOnly _livello As IsolationLevel
        ' A transaction begun beside another connection's open one is a savepoint inside it.
        Private _ospite As OleDbTransaction
        Private _punto As String
        Private Shared _punti As Integer

        Friend Sub New(cn As OleDbConnection, tr As SqliteTransaction, livello As IsolationLevel)
            _cn = cn
            _tr = tr
            _livello = livello
        End Sub

        Friend Sub New(cn As OleDbConnection, ospite As OleDbTransaction, livello As IsolationLevel)
            _cn = cn
            _ospite = ospite
            _livello = livello
            _punti += 1
            _punto = "jet_" & _punti
            Punto("SAVEPOINT " & _punto)
        End Sub

        Private Sub Punto(sql As String)
            Using c As New SqliteCommand(sql, _ospite.SqliteConnessione)
                c.ExecuteNonQuery()
            End Using
        End Sub

        Friend ReadOnly Property Sqlite As SqliteTransaction
            Get
                If _ospite IsNot Nothing Then Return _ospite.Sqlite
                Return _tr
            End Get
        End Property

        ''' <summary>The SQLite connection the transaction's commands run on.</summary>
        Friend ReadOnly Property SqliteConnessione As SqliteConnection
            Get
                If _ospite IsNot Nothing Then Return _ospite.SqliteConnessione
                Return _cn.Sqlite
            End Get
        End Property

        Public Shadows ReadOnly Property Connection As OleDbConnection
            Get
                Return _cn
            End Get
        End Property

        Protected Overrides ReadOnly Property DbConnection As DbConnection
            Get
                Return _cn
            End Get
        End Property

        Public Overrides ReadOnly Property IsolationLevel As IsolationLevel
            Get
                Return _livello
            End Get
        End Property

        Private Sub Verifica()
            If _tr Is Nothing AndAlso _punto Is Nothing Then
                Throw New InvalidOperationException("This OleDbTransaction has completed; it is no longer usable.")
            End If
        End Sub

        Public Overrides Sub Commit()
            Verifica()
            If _punto IsNot Nothing Then Punto("RELEASE " & _punto) Else _tr.Commit()
            Fine()
        End Sub

        Public Overrides Sub Rollback()
            Verifica()
            Try
                If _punto IsNot Nothing Then
                    Punto("ROLLBACK TO " & _punto)
                    Punto("RELEASE " & _punto)
                Else
                    _tr.Rollback()
                End If
            Finally
                Fine()
            End Try
        End Sub

        Private Sub Fine()
            If _tr IsNot Nothing Then _tr.Dispose()
            _tr = Nothing
            _punto = Nothing
            _ospite = Nothing
            If _cn IsNot Nothing Then OleDbConnection.TogliTransazione(Me, _cn.Chiave)
            If _cn IsNot Nothing AndAlso _cn.TransazioneAttiva Is Me Then _cn.TransazioneAttiva = Nothing
            _cn = Nothing
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso (_tr IsNot Nothing OrElse _punto IsNot Nothing) Then
                Try
                    Rollback()
                Catch
                End Try
            End If
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
