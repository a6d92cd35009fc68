' Stand-in for System.Data.OleDb with the Microsoft Jet / MS Access provider (the .mdb database):
' the data reader and the data adapter. Values come back typed by the column's declared Jet type
' (YESNO as Boolean, DATETIME as Date, DOUBLE as Double, INTEGER as Integer, TEXT/MEMO as String).
Imports System.Collections.Generic
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    ''' <summary>
    ''' The rows of a SELECT. They are all read when the command runs and the SQLite statement is
    ''' finished at once, so no reader holds the file: other readers, writes on the same or on
    ''' another connection and closing the connection work as with Jet.
    ''' </summary>
    Public Class OleDbDataReader
        Inherits DbDataReader

        Private ReadOnly _nomi As String()
        Private ReadOnly _tipi As Type()
        Private ReadOnly _righe As New List(Of Object())
        Private ReadOnly _modificati As Integer
        Private _pos As Integer = -1
        Private _chiuso As Boolean
        Private _cn As OleDbConnection

        Friend Sub New(sr As SqliteDataReader, sc As SqliteCommand, cn As OleDbConnection, chiudiConnessione As Boolean)
            If chiudiConnessione Then _cn = cn
            Try
                Dim n = sr.FieldCount
                ReDim _nomi(n - 1)
                ReDim _tipi(n - 1)
                Dim jet(n - 1) As JetTipo
                For k = 0 To n - 1
                    _nomi(k) = sr.GetName(k)
                    jet(k) = JetSql.TipoDichiarato(sr.GetDataTypeName(k))
                    _tipi(k) = TipoNet(jet(k))
                Next
                While sr.Read()
                    Dim riga(n - 1) As Object
                    For k = 0 To n - 1
                        riga(k) = Valore(sr, k, jet(k))
                        ' An expression has no declared type: it takes the type of its first value.
                        If _tipi(k) Is Nothing AndAlso Not TypeOf riga(k) Is DBNull Then _tipi(k) = riga(k).GetType()
                    Next
                    _righe.Add(riga)
                End While
                _modificati = sr.RecordsAffected
            Finally
                sr.Close()
                If sc IsNot Nothing Then sc.Dispose()
            End Try
            For k = 0 To _tipi.Length - 1
                ' A column with no declared type whose values are all null reports Object here.
                ' The real reader reports the provider's type for that column.
                If _tipi(k) Is Nothing Then _tipi(k) = GetType(Object)
            Next
        End Sub

        Private Shared Function TipoNet(t As JetTipo) As Type
            Select Case t
                Case JetTipo.Booleano : Return GetType(Boolean)
                Case JetTipo.Data : Return GetType(Date)
                Case JetTipo.Intero : Return GetType(Integer)
                Case JetTipo.Doppio : Return GetType(Double)
                Case JetTipo.Testo : Return GetType(String)
                Case JetTipo.Binario : Return GetType(Byte())
            End Select
            Return Nothing
        End Function

        Private Shared Function Valore(sr As SqliteDataReader, k As Integer, t As JetTipo) As Object
            If sr.IsDBNull(k) Then Return DBNull.Value
            Dim v As Object
            Try
                v = sr.GetValue(k)
            Catch ex As FormatException
                ' A date column holding something else than a date in the stored form.
                Try
                    v = sr.GetString(k)
                Catch ex2 As InvalidCastException
                    v = sr.GetDouble(k)
                End Try
            End Try
            Return JetSql.Converti(v, t)
        End Function

        Public Overrides Function Read() As Boolean
            Verifica()
            If _pos < _righe.Count Then _pos += 1
            Return _pos < _righe.Count
        End Function

        Public Overrides ReadOnly Property HasRows As Boolean
            Get
                Verifica()
                Return _righe.Count > 0
            End Get
        End Property

        Public Overrides ReadOnly Property FieldCount As Integer
            Get
                Verifica()
                Return _nomi.Length
            End Get
        End Property

        Public Overrides ReadOnly Property IsClosed As Boolean
            Get
                Return _chiuso
            End Get
        End Property

        Public Overrides ReadOnly Property RecordsAffected As Integer
            Get
                Return _modificati
            End Get
        End Property

        Public Overrides ReadOnly Property Depth As Integer
            Get
                Return 0
            End Get
        End Property

        Public Overrides Function NextResult() As Boolean
            Return False
        End Function

        Public Overrides Sub Close()
            If _chiuso Then Return
            _chiuso = True
            If _cn IsNot Nothing Then _cn.Close()
            _cn = Nothing
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub

        Private Sub Verifica()
            If _chiuso Then Throw New InvalidOperationException("Invalid attempt to read when reader is closed.")
        End Sub

        Default Public Overrides ReadOnly Property Item(name As String) As Object
            Get
                Return GetValue(GetOrdinal(name))
            End Get
        End Property

        Default Public Overrides ReadOnly Property Item(ordinal As Integer) As Object
            Get
                Return GetValue(ordinal)
            End Get
        End Property

        Public Overrides Function GetOrdinal(name As String) As Integer
            Verifica()
            For i = 0 To _nomi.Length - 1
                If String.Equals(_nomi(i), name, StringComparison.OrdinalIgnoreCase) Then Return i
            Next
            Throw New IndexOutOfRangeException(name)
        End Function

        Public Overrides Function GetName(ordinal As Integer) As String
            Verifica()
            Return _nomi(ordinal)
        End Function

        Public Overrides Function GetValue(ordinal As Integer) As Object
            Verifica()
            If _pos < 0 OrElse _pos >= _righe.Count Then Throw New InvalidOperationException("No data exists for the row/column.")
            Return _righe(_pos)(ordinal)
        End Function

        Public Overrides Function GetValues(values() As Object) As Integer
            Dim n = Math.Min(values.Length, FieldCount)
            For i = 0 To n - 1
                values(i) = GetValue(i)
            Next
            Return n
        End Function

        Public Overrides Function IsDBNull(ordinal As Integer) As Boolean
            Return TypeOf GetValue(ordinal) Is DBNull
        End Function

        Public Overrides Function GetFieldType(ordinal As Integer) As Type
            Verifica()
            Return _tipi(ordinal)
        End Function

        Public Overrides Function GetDataTypeName(ordinal As Integer) As String
            ' This gives the .NET type's name, such as Int32 or String. The real OleDbDataReader
            ' gives the provider's type name, such as DBTYPE_I4 or DBTYPE_WVARCHAR.
            Return GetFieldType(ordinal).Name
        End Function

        ''' <summary>
        ''' The real OleDbDataReader returns a DataTable that describes each column; here every call
        ''' to GetSchemaTable throws NotSupportedException.
        ''' </summary>
        Public Overrides Function GetSchemaTable() As DataTable
            Throw New NotSupportedException()
        End Function

        Public Overrides Function GetEnumerator() As Collections.IEnumerator
            Return New DbEnumerator(Me)
        End Function

        ''' <summary>
        ''' These getters convert with Visual Basic casts, so GetInt32 on a Double column rounds and
        ''' GetString on a number gives text. The real reader throws InvalidCastException when the
        ''' column's type does not match.
        ''' </summary>
        Public Overrides Function GetBoolean(ordinal As Integer) As Boolean
            Return CBool(GetValue(ordinal))
        End Function

        Public Overrides Function GetByte(ordinal As Integer) As Byte
            Return CByte(GetValue(ordinal))
        End Function

        Public Overrides Function GetBytes(ordinal As Integer, dataOffset As Long, buffer() As Byte, bufferOffset As Integer, length As Integer) As Long
            Dim b = DirectCast(GetValue(ordinal), Byte())
            If buffer Is Nothing Then Return b.Length
            Dim n = CInt(Math.Max(0, Math.Min(length, b.Length - dataOffset)))
            Array.Copy(b, dataOffset, buffer, bufferOffset, n)
            Return n
        End Function

        Public Overrides Function GetChar(ordinal As Integer) As Char
            Return CStr(GetValue(ordinal))(0)
        End Function

        Public Overrides Function GetChars(ordinal As Integer, dataOffset As Long, buffer() As Char, bufferOffset As Integer, length As Integer) As Long
            Dim s = CStr(GetValue(ordinal))
            If buffer Is Nothing Then Return s.Length
            Dim n = CInt(Math.Max(0, Math.Min(length, s.Length - dataOffset)))
            s.CopyTo(CInt(dataOffset), buffer, bufferOffset, n)
            Return n
        End Function

        Public Overrides Function GetDateTime(ordinal As Integer) As Date
            Return CDate(GetValue(ordinal))
        End Function

        Public Overrides Function GetDecimal(ordinal As Integer) As Decimal
            Return CDec(GetValue(ordinal))
        End Function

        Public Overrides Function GetDouble(ordinal As Integer) As Double
            Return CDbl(GetValue(ordinal))
        End Function

        Public Overrides Function GetFloat(ordinal As Integer) As Single
            Return CSng(GetValue(ordinal))
        End Function

        Public Overrides Function GetGuid(ordinal As Integer) As Guid
            ' This parses the stored text into a Guid. The real reader returns a column the
            ' provider already holds as a GUID and throws InvalidCastException on a text column.
            Return New Guid(CStr(GetValue(ordinal)))
        End Function

        Public Overrides Function GetInt16(ordinal As Integer) As Short
            Return CShort(GetValue(ordinal))
        End Function

        Public Overrides Function GetInt32(ordinal As Integer) As Integer
            Return CInt(GetValue(ordinal))
        End Function

        Public Overrides Function GetInt64(ordinal As Integer) As Long
            Return CLng(GetValue(ordinal))
        End Function

        Public Overrides Function GetString(ordinal As Integer) As String
            Return CStr(GetValue(ordinal))
        End Function
    End Class

    ''' <summary>Fills DataTables and DataSets from a Jet SELECT.</summary>
    Public Class OleDbDataAdapter
        Inherits DbDataAdapter

        Public Sub New()
        End Sub

        Public Sub New(selectCommand As OleDbCommand)
            Me.SelectCommand = selectCommand
        End Sub

        Public Sub New(selectCommandText As String, selectConnection As OleDbConnection)
            Me.SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        Public Sub New(selectCommandText As String, selectConnectionString As String)
            Me.SelectCommand = New OleDbCommand(selectCommandText, New OleDbConnection(selectConnectionString))
        End Sub

        Public Shadows Property SelectCommand As OleDbCommand
            Get
                Return DirectCast(MyBase.SelectCommand, OleDbCommand)
            End Get
            Set(value As OleDbCommand)
                MyBase.SelectCommand = value
            End Set
        End Property
    End Class

End Namespace
