' Stand-in for System.Data.OleDb with the Microsoft Jet / MS Access provider (the .mdb database):
' the command and its parameters. The Jet SQL text is translated to SQLite (JetSql.vb) and the
' parameters are bound by position, as Jet does, whatever their names.
Imports System.Collections.Generic
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbCommand
        Inherits DbCommand

        Private _testo As String = ""
        Private _cn As OleDbConnection
        Private _tr As OleDbTransaction
        Private ReadOnly _parametri As New OleDbParameterCollection()
        Private _timeout As Integer = 30

        Public Sub New()
        End Sub

        Public Sub New(cmdText As String)
            _testo = cmdText
        End Sub

        Public Sub New(cmdText As String, connection As OleDbConnection)
            _testo = cmdText
            _cn = connection
        End Sub

        Public Sub New(cmdText As String, connection As OleDbConnection, transaction As OleDbTransaction)
            _testo = cmdText
            _cn = connection
            _tr = transaction
        End Sub

        Public Overrides Property CommandText As String
            Get
                Return _testo
            End Get
            Set(value As String)
                _testo = If(value, "")
            End Set
        End Property

        Public Overrides Property CommandTimeout As Integer
            Get
                Return _timeout
            End Get
            Set(value As Integer)
                ' Any value is stored here, a negative one too, while the OLE DB command throws
                ' ArgumentException for a value below zero.
                _timeout = value
            End Set
        End Property

        Public Overrides Property CommandType As CommandType
            Get
                Return CommandType.Text
            End Get
            Set(value As CommandType)
                ' Only CommandType.Text is accepted here, and StoredProcedure or TableDirect throw
                ' NotSupportedException, while the OLE DB command takes all three.
                If value <> CommandType.Text Then Throw New NotSupportedException()
            End Set
        End Property

        Public Shadows Property Connection As OleDbConnection
            Get
                Return _cn
            End Get
            Set(value As OleDbConnection)
                _cn = value
            End Set
        End Property

        Protected Overrides Property DbConnection As DbConnection
            Get
                Return _cn
            End Get
            Set(value As DbConnection)
                _cn = DirectCast(value, OleDbConnection)
            End Set
        End Property

        Public Shadows Property Transaction As OleDbTransaction
            Get
                Return _tr
            End Get
            Set(value As OleDbTransaction)
                _tr = value
            End Set
        End Property

        Protected Overrides Property DbTransaction As DbTransaction
            Get
                Return _tr
            End Get
            Set(value As DbTransaction)
                _tr = DirectCast(value, OleDbTransaction)
            End Set
        End Property

        Public Shadows ReadOnly Property Parameters As OleDbParameterCollection
            Get
                Return _parametri
            End Get
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return _parametri
            End Get
        End Property

        Public Overrides Property DesignTimeVisible As Boolean

        Public Overrides Property UpdatedRowSource As UpdateRowSource

        Public Shadows Function CreateParameter() As OleDbParameter
            Return New OleDbParameter()
        End Function

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return CreateParameter()
        End Function

        ''' <summary>
        ''' Does nothing here, while the OLE DB command asks the provider to cancel the running
        ''' statement.
        ''' </summary>
        Public Overrides Sub Cancel()
        End Sub

        ''' <summary>
        ''' Does nothing here, while the OLE DB command prepares the statement on the provider.
        ''' </summary>
        Public Overrides Sub Prepare()
        End Sub

        Public Overrides Function ExecuteNonQuery() As Integer
            Return JetSql.Esegui(Me, "ExecuteNonQuery", Function(c) c.ExecuteNonQuery())
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Using r = ExecuteReader()
                If r.Read() AndAlso r.FieldCount > 0 Then Return r.GetValue(0)
                Return Nothing
            End Using
        End Function

        Public Shadows Function ExecuteReader() As OleDbDataReader
            Return ExecuteReader(CommandBehavior.Default)
        End Function

        Public Shadows Function ExecuteReader(behavior As CommandBehavior) As OleDbDataReader
            Dim sr As SqliteDataReader = Nothing
            Dim sc As SqliteCommand = Nothing
            JetSql.Esegui(Me, "ExecuteReader", Function(c)
                                                   sr = c.ExecuteReader()
                                                   sc = c
                                                   Return 0
                                               End Function)
            ' Only CommandBehavior.CloseConnection is passed on. Flags such as SingleRow,
            ' SchemaOnly or KeyInfo are ignored here, while the OLE DB command honors them.
            Return New OleDbDataReader(sr, sc, _cn, (behavior And CommandBehavior.CloseConnection) <> 0)
        End Function

        Protected Overrides Function ExecuteDbDataReader(behavior As CommandBehavior) As DbDataReader
            Return ExecuteReader(behavior)
        End Function
    End Class

    ''' <summary>
    ''' A parameter. Its value is converted to OleDbType only when the command runs (with the
    ''' current culture, as the OLE DB provider does), so a bad value fails then.
    ''' </summary>
    Public Class OleDbParameter
        Inherits DbParameter

        Private _tipo As OleDbType = OleDbType.Empty
        Private _nome As String = ""
        Private _sorgente As String = ""

        Public Sub New()
        End Sub

        Public Sub New(name As String, value As Object)
            _nome = name
            Me.Value = value
        End Sub

        Public Sub New(name As String, dataType As OleDbType)
            _nome = name
            _tipo = dataType
        End Sub

        Public Property OleDbType As OleDbType
            Get
                Return _tipo
            End Get
            Set(value As OleDbType)
                _tipo = value
            End Set
        End Property

        Public Overrides Property ParameterName As String
            Get
                Return _nome
            End Get
            Set(value As String)
                _nome = If(value, "")
            End Set
        End Property

        Public Overrides Property DbType As DbType
            Get
                Return JetSql.DbTypeDa(_tipo)
            End Get
            Set(value As DbType)
                _tipo = JetSql.OleDbTypeDa(value)
            End Set
        End Property

        Public Overrides Sub ResetDbType()
            _tipo = OleDbType.Empty
        End Sub

        Public Overrides Property Value As Object

        Public Overrides Property Direction As ParameterDirection = ParameterDirection.Input

        Public Overrides Property IsNullable As Boolean

        Public Overrides Property Size As Integer

        Public Overrides Property SourceColumn As String
            Get
                Return _sorgente
            End Get
            Set(value As String)
                _sorgente = If(value, "")
            End Set
        End Property

        Public Overrides Property SourceColumnNullMapping As Boolean

        Public Overrides Property SourceVersion As DataRowVersion = DataRowVersion.Current
    End Class

    ''' <summary>The parameters of a command, in the order they are added (the binding order).</summary>
    Public Class OleDbParameterCollection
        Inherits DbParameterCollection

        Private ReadOnly _lista As New List(Of OleDbParameter)

        Public Overloads Function Add(value As OleDbParameter) As OleDbParameter
            ' A null, or a parameter already held by another collection, is added here without a
            ' check, while the OLE DB collection throws ArgumentNullException or
            ' ArgumentException.
            _lista.Add(value)
            Return value
        End Function

        Public Overloads Function Add(parameterName As String, oleDbType As OleDbType) As OleDbParameter
            Return Add(New OleDbParameter(parameterName, oleDbType))
        End Function

        Public Overrides Function Add(value As Object) As Integer
            _lista.Add(DirectCast(value, OleDbParameter))
            Return _lista.Count - 1
        End Function

        Public Function AddWithValue(parameterName As String, value As Object) As OleDbParameter
            Return Add(New OleDbParameter(parameterName, value))
        End Function

        Public Overrides Sub AddRange(values As Array)
            For Each v In values
                Add(v)
            Next
        End Sub

        Public Overrides Sub Clear()
            _lista.Clear()
        End Sub

        Public Overrides Function Contains(value As Object) As Boolean
            Return _lista.Contains(TryCast(value, OleDbParameter))
        End Function

        Public Overrides Function Contains(value As String) As Boolean
            Return IndexOf(value) >= 0
        End Function

        Public Overrides Sub CopyTo(array As Array, index As Integer)
            DirectCast(_lista, Collections.ICollection).CopyTo(array, index)
        End Sub

        Public Overrides ReadOnly Property Count As Integer
            Get
                Return _lista.Count
            End Get
        End Property

        Public Overrides Function GetEnumerator() As Collections.IEnumerator
            Return _lista.GetEnumerator()
        End Function

        Protected Overrides Function GetParameter(index As Integer) As DbParameter
            Return _lista(index)
        End Function

        Protected Overrides Function GetParameter(parameterName As String) As DbParameter
            Dim i = IndexOf(parameterName)
            If i < 0 Then Throw New IndexOutOfRangeException(parameterName)
            Return _lista(i)
        End Function

        Default Public Shadows Property Item(index As Integer) As OleDbParameter
            Get
                Return _lista(index)
            End Get
            Set(value As OleDbParameter)
                _lista(index) = value
            End Set
        End Property

        Default Public Shadows Property Item(parameterName As String) As OleDbParameter
            Get
                Return DirectCast(GetParameter(parameterName), OleDbParameter)
            End Get
            Set(value As OleDbParameter)
                SetParameter(parameterName, value)
            End Set
        End Property

        Public Overrides Function IndexOf(value As Object) As Integer
            Return _lista.IndexOf(TryCast(value, OleDbParameter))
        End Function

        Public Overrides Function IndexOf(parameterName As String) As Integer
            For i = 0 To _lista.Count - 1
                If String.Equals(_lista(i).ParameterName, parameterName, StringComparison.OrdinalIgnoreCase) Then Return i
            Next
            Return -1
        End Function

        Public Overrides Sub Insert(index As Integer, value As Object)
            _lista.Insert(index, DirectCast(value, OleDbParameter))
        End Sub

        Public Overrides Sub Remove(value As Object)
            ' A parameter that is not in the list is ignored here, while the OLE DB collection
            ' throws ArgumentException.
            _lista.Remove(DirectCast(value, OleDbParameter))
        End Sub

        Public Overrides Sub RemoveAt(index As Integer)
            _lista.RemoveAt(index)
        End Sub

        Public Overrides Sub RemoveAt(parameterName As String)
            ' An unknown name makes IndexOf return -1, so List.RemoveAt throws
            ' ArgumentOutOfRangeException, while the OLE DB collection throws
            ' IndexOutOfRangeException.
            _lista.RemoveAt(IndexOf(parameterName))
        End Sub

        Protected Overrides Sub SetParameter(index As Integer, value As DbParameter)
            _lista(index) = DirectCast(value, OleDbParameter)
        End Sub

        Protected Overrides Sub SetParameter(parameterName As String, value As DbParameter)
            ' An unknown name here also gives ArgumentOutOfRangeException rather than the
            ' IndexOutOfRangeException of the OLE DB collection.
            _lista(IndexOf(parameterName)) = DirectCast(value, OleDbParameter)
        End Sub

        Public Overrides ReadOnly Property IsFixedSize As Boolean
            Get
                Return False
            End Get
        End Property

        Public Overrides ReadOnly Property IsReadOnly As Boolean
            Get
                Return False
            End Get
        End Property

        Public Overrides ReadOnly Property IsSynchronized As Boolean
            Get
                Return False
            End Get
        End Property

        Public Overrides ReadOnly Property SyncRoot As Object
            Get
                Return _lista
            End Get
        End Property
    End Class

End Namespace
