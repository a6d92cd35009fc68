' Stand-in for System.Data.OleDb with the Microsoft Jet / MS Access provider (the .mdb database):
' the translation of the Jet SQL the program sends into SQLite, the binding of parameters by
' position, the conversion of values, the Jet functions YEAR, MONTH, CSTR and VAL, and & joining texts.
' Dates are stored as text 'yyyy-MM-dd HH:mm:ss', Yes/No values as 1/0, text columns are declared
' COLLATE NOCASE (Jet compares text without regard to case).
Imports System.Collections.Generic
Imports System.Globalization
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Friend Enum JetTipo
        Naturale
        Booleano
        Data
        Intero
        Doppio
        Testo
        Binario
    End Enum

    Friend NotInheritable Class JetSql

        Friend Const FormatoData As String = "yyyy-MM-dd HH:mm:ss"
        Private Shared ReadOnly FormatiData As String() = {"yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd HH:mm", "yyyy-MM-dd", "yyyy-MM-ddTHH:mm:ss", "yyyy-MM-dd HH:mm:ss.FFFFFFF"}
        Private Shared ReadOnly FormatiLetterale As String() = {"M/d/yyyy", "M/d/yyyy H:mm", "M/d/yyyy H:mm:ss", "M/d/yyyy H.mm", "M/d/yyyy H.mm.ss", "yyyy-M-d", "yyyy-M-d H:mm:ss", "yyyy-M-d H:mm"}
        Private Shared ReadOnly DataMemorizzata As New Regex("^\d{4}-\d{2}-\d{2} \d{2}:\d{2}:\d{2}$")
        ' Names Jet took for parameters (it could not resolve them), per SQL text.
        Private Shared ReadOnly Ignoti As New Dictionary(Of String, List(Of String))
        Private Shared registrate As Boolean

        Friend Testo As String
        Friend Segnaposti As Integer

        Friend Shared Sub RegistraFunzioni()
            If registrate Then Return
            registrate = True
            SqliteFunction.RegisterFunction(GetType(JetYear))
            SqliteFunction.RegisterFunction(GetType(JetMonth))
            SqliteFunction.RegisterFunction(GetType(JetCStr))
            SqliteFunction.RegisterFunction(GetType(JetVal))
        End Sub

        ''' <summary>The file named by Data Source in a Jet connection string.</summary>
        Friend Shared Function PercorsoDa(connessione As String) As String
            For Each parte In If(connessione, "").Split(";"c)
                Dim k = parte.IndexOf("="c)
                If k > 0 AndAlso parte.Substring(0, k).Trim().Equals("Data Source", StringComparison.OrdinalIgnoreCase) Then
                    Return parte.Substring(k + 1).Trim().Trim(""""c, "'"c)
                End If
            Next
            Return ""
        End Function

        ''' <summary>
        ''' Opens a SQLite file in WAL mode with a 10 s wait on locks, so readers and a writer on
        ''' other connections can work beside each other.
        ''' </summary>
        Friend Shared Function ApriSqlite(percorso As String) As SqliteConnection
            Dim sb As New SqliteConnectionStringBuilder()
            sb.DataSource = percorso
            sb.FailIfMissing = True
            sb.Pooling = False
            sb.Version = 3
            ' Mono.Data.Sqlite sets the journal mode at every Open (Delete unless told otherwise).
            Dim c As New SqliteConnection(sb.ToString() & ";Journal Mode=WAL;Default Timeout=10")
            c.Open()
            Diretto(c, "PRAGMA busy_timeout=10000")
            Return c
        End Function

        ''' <summary>
        ''' Moves what the WAL file holds into the database file and empties it, when no other
        ''' connection is reading (no waiting), so the .mdb file alone is whole: the program copies
        ''' it for backups and replaces it on restore and compaction.
        ''' </summary>
        Friend Shared Sub Riversa(c As SqliteConnection)
            Try
                Diretto(c, "PRAGMA busy_timeout=0")
                Scalare(c, "PRAGMA wal_checkpoint(TRUNCATE)")
            Catch ex As SqliteException
            End Try
        End Sub

        Friend Shared Function Diretto(c As SqliteConnection, sql As String, ParamArray valori As Object()) As Integer
            Using cmd As New SqliteCommand(sql, c)
                For Each v In valori
                    cmd.Parameters.Add(New SqliteParameter() With {.Value = v})
                Next
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        Private Shared Function Scalare(c As SqliteConnection, sql As String, ParamArray valori As Object()) As Object
            Using cmd As New SqliteCommand(sql, c)
                For Each v In valori
                    cmd.Parameters.Add(New SqliteParameter() With {.Value = v})
                Next
                Return cmd.ExecuteScalar()
            End Using
        End Function

        ' ---------------------------------------------------------------- execution

        ''' <summary>
        ''' Runs the command's Jet SQL. A name SQLite cannot resolve in a VALUES list, a SET or a
        ''' WHERE clause is what Jet takes for a parameter: it is made a ? and the statement is run again.
        ''' </summary>
        Friend Shared Function Esegui(cmd As OleDbCommand, nome As String, azione As Func(Of SqliteCommand, Integer)) As Integer
            Dim cn = cmd.Connection
            If cn Is Nothing OrElse cn.State <> ConnectionState.Open Then
                Throw New InvalidOperationException(nome & " requires an open and available Connection. The connection's current state is closed.")
            End If
            Dim sql = cmd.CommandText.Trim()
            If nome <> "ExecuteReader" Then cn.Scritto = True
            Dim speciale = EseguiSpeciale(cn, sql)
            If speciale.HasValue Then
                If nome = "ExecuteReader" Then sql = "SELECT 1 WHERE 0" Else Return speciale.Value
            End If
            sql = TraduciDdl(sql)
            Dim nomi As List(Of String)
            SyncLock Ignoti
                If Not Ignoti.TryGetValue(sql, nomi) Then nomi = New List(Of String)
                nomi = New List(Of String)(nomi)
            End SyncLock
            Dim tr = If(cmd.Transaction, cn.TransazioneAttiva)
            ' Another connection may hold the file's transaction: run inside it, as Jet would let it write.
            If tr Is Nothing Then tr = cn.TransazioneAltrui()
            Dim sq = If(tr IsNot Nothing AndAlso tr.Connection IsNot Nothing, tr.SqliteConnessione, cn.Sqlite)
            Dim j = Traduci(sql, nomi)
            Do
                Dim sc As New SqliteCommand(j.Testo, sq)
                If tr IsNot Nothing AndAlso tr.Sqlite IsNot Nothing Then sc.Transaction = tr.Sqlite
                Try
                    Lega(sc, cmd.Parameters, j.Segnaposti)
                    Dim r = azione(sc)
                    If nome <> "ExecuteReader" Then sc.Dispose()
                    Return r
                Catch ex As SqliteException
                    sc.Dispose()
                    Dim m = Regex.Match(ex.Message, "no such column: ([A-Za-z_][A-Za-z0-9_]*)(?![\w.])")
                    If Not m.Success OrElse nomi.Contains(m.Groups(1).Value) Then Throw
                    Dim altri As New List(Of String)(nomi)
                    altri.Add(m.Groups(1).Value)
                    Dim j2 = Traduci(sql, altri)
                    If j2.Testo = j.Testo Then Throw
                    nomi = altri
                    j = j2
                    SyncLock Ignoti
                        Ignoti(sql) = New List(Of String)(nomi)
                    End SyncLock
                Catch
                    sc.Dispose()
                    Throw
                End Try
            Loop
        End Function

        ''' <summary>Binds the first n parameters by position; Jet ignores the ones beyond.</summary>
        Private Shared Sub Lega(sc As SqliteCommand, parametri As OleDbParameterCollection, n As Integer)
            If parametri.Count < n Then
                Throw New Exception("No value given for one or more required parameters.")
            End If
            For i = 0 To n - 1
                sc.Parameters.Add(New SqliteParameter() With {.Value = ValoreSqlite(parametri(i))})
            Next
        End Sub

        ''' <summary>A parameter's value in its stored form, converted by its OleDbType in the current culture.</summary>
        Friend Shared Function ValoreSqlite(p As OleDbParameter) As Object
            Dim v = p.Value
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
            Dim t = p.OleDbType
            If t = OleDbType.Empty Then t = OleDbTypeDaValore(v)
            Dim cult = CultureInfo.CurrentCulture
            Try
                Select Case t
                    Case OleDbType.Boolean
                        ' Yes is stored here as 1, while Jet stores Yes as -1, so a statement that
                        ' compares a Yes/No column with -1 finds no rows in this stub but does in
                        ' Jet.
                        Return If(ABooleano(v), 1, 0)
                    Case OleDbType.TinyInt, OleDbType.SmallInt, OleDbType.Integer, OleDbType.UnsignedTinyInt, OleDbType.UnsignedSmallInt
                        Return Convert.ToInt32(v, cult)
                    Case OleDbType.BigInt, OleDbType.UnsignedInt, OleDbType.UnsignedBigInt
                        Return Convert.ToInt64(v, cult)
                    Case OleDbType.Double, OleDbType.Single, OleDbType.Decimal, OleDbType.Currency, OleDbType.Numeric, OleDbType.VarNumeric
                        ' Currency, Decimal and Numeric values are stored here as Double, so
                        ' digits beyond Double precision are lost; Jet keeps a Currency value as
                        ' an exact scaled number.
                        Return Convert.ToDouble(v, cult)
                    Case OleDbType.Date, OleDbType.DBDate, OleDbType.DBTimeStamp, OleDbType.DBTime, OleDbType.Filetime
                        Return Convert.ToDateTime(v, cult).ToString(FormatoData, CultureInfo.InvariantCulture)
                    Case OleDbType.Binary, OleDbType.VarBinary, OleDbType.LongVarBinary
                        Return v
                    Case Else
                        Return Convert.ToString(v, cult)
                End Select
            Catch ex As FormatException
                Throw New InvalidCastException("Failed to convert parameter value from a " & v.GetType().Name & " to a " & t.ToString() & ".", ex)
            Catch ex As OverflowException
                Throw New InvalidCastException("Failed to convert parameter value from a " & v.GetType().Name & " to a " & t.ToString() & ".", ex)
            End Try
        End Function

        Private Shared Function ABooleano(v As Object) As Boolean
            If TypeOf v Is String Then
                Dim s = CStr(v).Trim()
                Dim b As Boolean
                If Boolean.TryParse(s, b) Then Return b
                Dim d As Double
                If Double.TryParse(s, NumberStyles.Float, CultureInfo.CurrentCulture, d) Then Return d <> 0
                Throw New FormatException("String was not recognized as a valid Boolean.")
            End If
            Return Convert.ToBoolean(v)
        End Function

        Private Shared Function OleDbTypeDaValore(v As Object) As OleDbType
            If TypeOf v Is Boolean Then Return OleDbType.Boolean
            If TypeOf v Is Byte OrElse TypeOf v Is Short OrElse TypeOf v Is Integer Then Return OleDbType.Integer
            If TypeOf v Is Long Then Return OleDbType.BigInt
            If TypeOf v Is Single OrElse TypeOf v Is Double OrElse TypeOf v Is Decimal Then Return OleDbType.Double
            If TypeOf v Is Date Then Return OleDbType.DBTimeStamp
            If TypeOf v Is Byte() Then Return OleDbType.VarBinary
            Return OleDbType.VarWChar
        End Function

        Friend Shared Function DbTypeDa(t As OleDbType) As DbType
            Select Case t
                Case OleDbType.Boolean : Return DbType.Boolean
                Case OleDbType.Integer : Return DbType.Int32
                Case OleDbType.SmallInt : Return DbType.Int16
                Case OleDbType.BigInt : Return DbType.Int64
                Case OleDbType.Double : Return DbType.Double
                Case OleDbType.Date, OleDbType.DBTimeStamp : Return DbType.DateTime
                Case OleDbType.Binary, OleDbType.VarBinary, OleDbType.LongVarBinary : Return DbType.Binary
                Case OleDbType.VarChar, OleDbType.LongVarChar, OleDbType.Char : Return DbType.AnsiString
                Case Else : Return DbType.String
            End Select
        End Function

        Friend Shared Function OleDbTypeDa(t As DbType) As OleDbType
            Select Case t
                Case DbType.Boolean : Return OleDbType.Boolean
                Case DbType.Int32 : Return OleDbType.Integer
                Case DbType.Int16 : Return OleDbType.SmallInt
                Case DbType.Int64 : Return OleDbType.BigInt
                Case DbType.Double : Return OleDbType.Double
                Case DbType.DateTime, DbType.Date : Return OleDbType.DBTimeStamp
                Case DbType.Binary : Return OleDbType.VarBinary
                Case DbType.AnsiString : Return OleDbType.VarChar
                Case Else : Return OleDbType.VarWChar
            End Select
        End Function

        ' ---------------------------------------------------------------- reading

        ''' <summary>The .NET type Jet gives a column of this declared type.</summary>
        Friend Shared Function TipoDichiarato(dichiarato As String) As JetTipo
            Dim d = If(dichiarato, "").Trim().ToUpperInvariant()
            ' Mono.Data.Sqlite names the storage class when there is no declared type.
            Select Case d
                Case "", "INT64", "DOUBLE", "STRING", "BYTE[]", "DBNULL", "OBJECT"
                    If dichiarato Is Nothing OrElse dichiarato.Length = 0 OrElse dichiarato <> d Then Return JetTipo.Naturale
            End Select
            If d.Contains("CHAR") OrElse d.Contains("TEXT") OrElse d.StartsWith("MEMO") OrElse d.StartsWith("NOTE") OrElse d.StartsWith("STRING") OrElse d.Contains("CLOB") Then Return JetTipo.Testo
            If d.Contains("BLOB") OrElse d.Contains("BINARY") OrElse d.StartsWith("IMAGE") OrElse d.StartsWith("OLEOBJECT") OrElse d.StartsWith("GENERAL") Then Return JetTipo.Binario
            If d.StartsWith("BIT") OrElse d.StartsWith("YESNO") OrElse d.StartsWith("BOOL") OrElse d.StartsWith("LOGICAL") Then Return JetTipo.Booleano
            If d.StartsWith("DATE") OrElse d.StartsWith("TIME") OrElse d.StartsWith("SMALLDATE") Then Return JetTipo.Data
            ' Currency, Decimal and Numeric columns come back here as Double, where the Jet
            ' provider returns Decimal for them. Single columns also come back as Double, where
            ' Jet returns Single.
            If d.StartsWith("DOUB") OrElse d.StartsWith("REAL") OrElse d.StartsWith("FLOA") OrElse d.StartsWith("SINGLE") OrElse d.StartsWith("CURRENCY") OrElse
               d.StartsWith("MONEY") OrElse d.StartsWith("DEC") OrElse d.StartsWith("NUMERIC") Then Return JetTipo.Doppio
            ' Byte, Short and SmallInt columns are read here like Integer and Long ones and come
            ' back as Int32. The Jet provider returns Byte for a Byte column and Int16 for a Short
            ' or SmallInt column.
            If d.Contains("INT") OrElse d.StartsWith("LONG") OrElse d.StartsWith("SHORT") OrElse d.StartsWith("COUNTER") OrElse d.StartsWith("AUTOINCREMENT") OrElse
               d.StartsWith("BYTE") OrElse d.StartsWith("IDENTITY") Then Return JetTipo.Intero
            Return JetTipo.Naturale
        End Function

        ''' <summary>A stored value as Jet returns it for a column of kind t.</summary>
        Friend Shared Function Converti(v As Object, t As JetTipo) As Object
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
            Select Case t
                Case JetTipo.Booleano
                    If TypeOf v Is Boolean Then Return v
                    If TypeOf v Is String Then
                        Dim b As Boolean
                        If Boolean.TryParse(CStr(v).Trim(), b) Then Return b
                        Dim d As Double
                        Return Double.TryParse(CStr(v), NumberStyles.Float, CultureInfo.InvariantCulture, d) AndAlso d <> 0
                    End If
                    Return Convert.ToDouble(v) <> 0
                Case JetTipo.Data
                    If TypeOf v Is Date Then Return v
                    If TypeOf v Is String Then
                        ' An empty text is no date: Jet would hold Null there.
                        If CStr(v).Trim() = "" Then Return DBNull.Value
                        Dim d = DataDa(v)
                        If d.HasValue Then Return d.Value
                        Return v
                    End If
                    Return Date.FromOADate(Convert.ToDouble(v))
                Case JetTipo.Intero
                    If TypeOf v Is String Then
                        Dim d As Double
                        If Not Double.TryParse(CStr(v), NumberStyles.Float, CultureInfo.InvariantCulture, d) Then Return v
                        v = d
                    End If
                    Dim l = Convert.ToInt64(v)
                    If l >= Integer.MinValue AndAlso l <= Integer.MaxValue Then Return CInt(l)
                    ' A whole number beyond the Int32 range comes back here as Int64. A Jet Long
                    ' Integer field holds only 32-bit values, so Jet never returns such a number
                    ' from one.
                    Return l
                Case JetTipo.Doppio
                    If TypeOf v Is String Then
                        Dim d As Double
                        If Double.TryParse(CStr(v), NumberStyles.Float, CultureInfo.InvariantCulture, d) Then Return d
                        Return v
                    End If
                    Return Convert.ToDouble(v)
                Case JetTipo.Testo
                    If TypeOf v Is String Then Return v
                    If TypeOf v Is Date Then Return DirectCast(v, Date).ToString(FormatoData, CultureInfo.InvariantCulture)
                    Return Convert.ToString(v, CultureInfo.InvariantCulture)
                Case JetTipo.Binario
                    Return v
            End Select
            ' An expression (COUNT, MAX, SUM...) carries no declared type: Jet gives Long for
            ' whole numbers and a Date for a date.
            If TypeOf v Is Long Then
                Dim l = CLng(v)
                If l >= Integer.MinValue AndAlso l <= Integer.MaxValue Then Return CInt(l)
                Return l
            End If
            If TypeOf v Is String AndAlso DataMemorizzata.IsMatch(CStr(v)) Then Return DataDa(v).Value
            Return v
        End Function

        Friend Shared Function DataDa(v As Object) As Date?
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return Nothing
            If TypeOf v Is Date Then Return DirectCast(v, Date)
            If TypeOf v Is Long OrElse TypeOf v Is Double Then Return Date.FromOADate(Convert.ToDouble(v))
            Dim s = CStr(v).Trim()
            Dim d As Date
            If Date.TryParseExact(s, FormatiData, CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return d
            If Date.TryParse(s, CultureInfo.CurrentCulture, DateTimeStyles.None, d) Then Return d
            Return Nothing
        End Function

        ' ---------------------------------------------------------------- translation

        Private Shared Function EParola(c As Char) As Boolean
            Return Char.IsLetterOrDigit(c) OrElse c = "_"c
        End Function

        ''' <summary>
        ''' Turns one Jet statement into SQLite: #MM/dd/yyyy [HH:mm[:ss]]# literals become stored date
        ''' text, SELECT [DISTINCT] TOP n becomes LIMIT n, @name / @table.column / ? placeholders and
        ''' the names in nomi (in a VALUES list, as a value after SET, or after WHERE) become
        ''' positional ? marks.
        ''' </summary>
        Friend Shared Function Traduci(sql As String, nomi As ICollection(Of String)) As JetSql
            Dim sb As New StringBuilder(sql.Length + 16)
            Dim n = 0, i = 0, L = sql.Length
            Dim limite As String = Nothing
            Dim parolaPrec = ""
            Dim dopoWhere = False, dopoSet = False, attesaValues = False, inValues = False
            Dim prof = 0, profValues = 0
            While i < L
                Dim c = sql(i)
                If c = "'"c OrElse c = """"c OrElse c = "["c Then
                    Dim chiusa = If(c = "["c, "]"c, c)
                    Dim k = i + 1
                    Do While k < L
                        If sql(k) = chiusa Then
                            If c <> "["c AndAlso k + 1 < L AndAlso sql(k + 1) = chiusa Then
                                k += 2
                                Continue Do
                            End If
                            Exit Do
                        End If
                        k += 1
                    Loop
                    k = Math.Min(k, L - 1)
                    sb.Append(sql, i, k - i + 1)
                    i = k + 1
                ElseIf c = "#"c AndAlso sql.IndexOf("#"c, i + 1) > i Then
                    Dim k = sql.IndexOf("#"c, i + 1)
                    Dim d As Date
                    If Date.TryParseExact(sql.Substring(i + 1, k - i - 1).Trim(), FormatiLetterale, CultureInfo.InvariantCulture, DateTimeStyles.AllowWhiteSpaces, d) Then
                        sb.Append("'"c).Append(d.ToString(FormatoData, CultureInfo.InvariantCulture)).Append("'"c)
                    Else
                        sb.Append(sql, i, k - i + 1)
                    End If
                    i = k + 1
                ElseIf c = "@"c AndAlso i + 1 < L AndAlso EParola(sql(i + 1)) Then
                    Dim k = i + 1
                    Do While k < L AndAlso (EParola(sql(k)) OrElse (sql(k) = "."c AndAlso k + 1 < L AndAlso EParola(sql(k + 1))))
                        k += 1
                    Loop
                    sb.Append("?"c)
                    n += 1
                    i = k
                ElseIf c = "?"c Then
                    sb.Append("?"c)
                    n += 1
                    i += 1
                ElseIf c = "&"c Then
                    ' Jet's & joins texts.
                    sb.Append("||")
                    ' The || written above gives NULL when either side is NULL. Jet's & treats
                    ' Null as empty text, so 'a' & Null gives 'a' in Jet but NULL here.
                    i += 1
                ElseIf Char.IsDigit(c) Then
                    Dim k = i
                    Do While k < L AndAlso (EParola(sql(k)) OrElse sql(k) = "."c)
                        k += 1
                    Loop
                    sb.Append(sql, i, k - i)
                    i = k
                ElseIf EParola(c) Then
                    Dim k = i
                    Do While k < L AndAlso EParola(sql(k))
                        k += 1
                    Loop
                    Dim parola = sql.Substring(i, k - i)
                    Dim su = parola.ToUpperInvariant()
                    i = k
                    If su = "TOP" AndAlso (parolaPrec = "SELECT" OrElse parolaPrec = "DISTINCT") Then
                        Dim m = Regex.Match(sql.Substring(i), "^\s+(\d+)")
                        If m.Success Then
                            limite = m.Groups(1).Value
                            i += m.Length
                            Continue While
                        End If
                    End If
                    If su = "WHERE" Then dopoWhere = True
                    If su = "SET" Then dopoSet = True
                    If su = "VALUES" Then attesaValues = True
                    If nomi.Count > 0 AndAlso Contiene(nomi, parola) AndAlso UltimoSignificativo(sb) <> "."c Then
                        Dim succ = ProssimoSignificativo(sql, i)
                        Dim prec = UltimoSignificativo(sb)
                        ' Jet takes an unresolved name for a parameter wherever it appears, for
                        ' example in a SELECT list or an ORDER BY. Here only a WHERE clause, a
                        ' value after SET, or a bare item of a VALUES list becomes a ? mark, so a
                        ' name in any other position stays an error.
                        If succ <> "."c AndAlso succ <> "("c AndAlso
                           (dopoWhere OrElse (dopoSet AndAlso succ <> "="c) OrElse (inValues AndAlso prof = profValues AndAlso (prec = "("c OrElse prec = ","c) AndAlso (succ = ","c OrElse succ = ")"c))) Then
                            sb.Append("?"c)
                            n += 1
                            parolaPrec = ""
                            Continue While
                        End If
                    End If
                    sb.Append(parola)
                    parolaPrec = su
                Else
                    If c = "("c Then
                        prof += 1
                        If attesaValues Then
                            inValues = True
                            profValues = prof
                            attesaValues = False
                        End If
                    ElseIf c = ")"c Then
                        If inValues AndAlso prof = profValues Then inValues = False
                        prof -= 1
                    End If
                    sb.Append(c)
                    i += 1
                End If
            End While
            Dim testo = sb.ToString().Trim()
            Do While testo.EndsWith(";")
                testo = testo.Substring(0, testo.Length - 1).TrimEnd()
            Loop
            ' LIMIT n returns exactly n rows. Jet's TOP n with an ORDER BY also returns every row
            ' that ties with the last one, so Jet can return more than n rows where this stub
            ' returns n.
            If limite IsNot Nothing Then testo &= " LIMIT " & limite
            Return New JetSql With {.Testo = testo, .Segnaposti = n}
        End Function

        Private Shared Function Contiene(nomi As ICollection(Of String), parola As String) As Boolean
            For Each x In nomi
                If String.Equals(x, parola, StringComparison.OrdinalIgnoreCase) Then Return True
            Next
            Return False
        End Function

        Private Shared Function UltimoSignificativo(sb As StringBuilder) As Char
            For k = sb.Length - 1 To 0 Step -1
                If Not Char.IsWhiteSpace(sb(k)) Then Return sb(k)
            Next
            Return " "c
        End Function

        Private Shared Function ProssimoSignificativo(s As String, i As Integer) As Char
            For k = i To s.Length - 1
                If Not Char.IsWhiteSpace(s(k)) Then Return s(k)
            Next
            Return " "c
        End Function

        ' ---------------------------------------------------------------- DDL

        Private Shared ReadOnly ReCreate As New Regex("^\s*CREATE\s+TABLE\s+([^\s(]+)\s*\((.*)\)\s*;?\s*$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
        Private Shared ReadOnly ReAddUnique As New Regex("^\s*ALTER\s+TABLE\s+([^\s(]+)\s+ADD\s+(?:CONSTRAINT\s+(\w+)\s+)?UNIQUE\s*\(([^)]*)\)\s*;?\s*$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
        Private Shared ReadOnly ReAdd As New Regex("^\s*ALTER\s+TABLE\s+([^\s(]+)\s+ADD\s+(?:COLUMN\s+)?(.*?)\s*;?\s*$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
        Private Shared ReadOnly ReAlter As New Regex("^\s*ALTER\s+TABLE\s+([^\s(]+)\s+ALTER\s+(?:COLUMN\s+)?(\S+)\s+(.*?)\s*;?\s*$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
        Private Shared ReadOnly ReEsterno As New Regex("^\s*INSERT\s+INTO\s+(\w+)\s+SELECT\s+\*\s+FROM\s+(\w+)\s+IN\s+''\s*\[\s*;\s*DATABASE=([^;\]]*)[^\]]*\]\s*;?\s*$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
        Private Shared ReadOnly ReColonna As New Regex("^(\[[^\]]+\]|""[^""]+""|\w+)\s+(\w+)(\s*\(\s*\d+(?:\s*,\s*\d+)?\s*\))?(.*)$", RegexOptions.Singleline)

        ''' <summary>CREATE TABLE with Jet types, ALTER TABLE ADD UNIQUE.</summary>
        Friend Shared Function TraduciDdl(sql As String) As String
            Dim m = ReCreate.Match(sql)
            If m.Success Then
                Dim defs = DividiVirgole(m.Groups(2).Value)
                For k = 0 To defs.Count - 1
                    defs(k) = ColonnaSqlite(defs(k))
                Next
                Return "CREATE TABLE " & m.Groups(1).Value & " (" & String.Join(", ", defs) & ")"
            End If
            m = ReAddUnique.Match(sql)
            If m.Success Then
                Dim tab = m.Groups(1).Value
                Dim cols = m.Groups(3).Value
                Dim nomeIndice = If(m.Groups(2).Success, m.Groups(2).Value, Nudo(tab) & "_" & Regex.Replace(cols, "[^\w]+", "_").Trim("_"c) & "_unique")
                Return "CREATE UNIQUE INDEX " & nomeIndice & " ON " & tab & " (" & cols & ")"
            End If
            Return sql
        End Function

        ''' <summary>One column definition with Jet's types in their SQLite form.</summary>
        Friend Shared Function ColonnaSqlite(def As String) As String
            Dim m = ReColonna.Match(def.Trim())
            If Not m.Success Then Return def.Trim()
            Dim nome = m.Groups(1).Value
            Dim tipo = m.Groups(2).Value.ToUpperInvariant()
            Dim dimensione = m.Groups(3).Value
            Dim resto = m.Groups(4).Value
            Select Case tipo
                Case "COUNTER", "AUTOINCREMENT", "IDENTITY"
                    ' Each COUNTER column becomes the table's SQLite primary key, and any PRIMARY
                    ' KEY written after it is dropped. Jet also allows an AutoNumber column that
                    ' is not the table's key.
                    Return nome & " INTEGER PRIMARY KEY AUTOINCREMENT" & Regex.Replace(resto, "\bPRIMARY\s+KEY\b", "", RegexOptions.IgnoreCase)
                Case "MEMO", "LONGTEXT", "LONGCHAR", "NOTE", "NTEXT"
                    Return nome & " TEXT" & SenzaMaiuscole(resto)
                Case "VARCHAR", "TEXT", "CHAR", "NVARCHAR", "NCHAR", "STRING", "ALPHANUMERIC"
                    ' The declared size stays only as schema text, and SQLite does not enforce it.
                    ' Jet rejects a value longer than the field size, so an over-long text is
                    ' stored here but fails in Jet.
                    Return nome & " " & m.Groups(2).Value & dimensione & SenzaMaiuscole(resto)
            End Select
            If JetTipo.Booleano = TipoDichiarato(tipo) AndAlso Not Regex.IsMatch(resto, "\bDEFAULT\b", RegexOptions.IgnoreCase) Then
                ' A Jet Yes/No column is never Null: No until set.
                Return def.Trim() & " DEFAULT 0"
            End If
            Return def.Trim()
        End Function

        Private Shared Function SenzaMaiuscole(resto As String) As String
            If Regex.IsMatch(resto, "\bCOLLATE\b", RegexOptions.IgnoreCase) Then Return resto
            ' SQLite's NOCASE folds only the ASCII letters A to Z. Accented and other non-ASCII
            ' letters therefore still compare by case here, while Jet compares them without regard
            ' to case.
            Return " COLLATE NOCASE" & resto
        End Function

        Private Shared Function Nudo(nome As String) As String
            Return nome.Trim().Trim("["c, "]"c, """"c, "`"c)
        End Function

        Private Shared Function DividiVirgole(s As String) As List(Of String)
            Dim r As New List(Of String)
            Dim prof = 0, inizio = 0
            Dim stringa = False
            For k = 0 To s.Length - 1
                If s(k) = "'"c Then stringa = Not stringa
                If stringa Then Continue For
                Select Case s(k)
                    Case "("c : prof += 1
                    Case ")"c : prof -= 1
                    Case ","c
                        If prof = 0 Then
                            r.Add(s.Substring(inizio, k - inizio).Trim())
                            inizio = k + 1
                        End If
                End Select
            Next
            r.Add(s.Substring(inizio).Trim())
            r.RemoveAll(Function(x) x = "")
            Return r
        End Function

        Private Shared Function Colonne(c As SqliteConnection, tabella As String) As List(Of String)
            Dim r As New List(Of String)
            Using cmd As New SqliteCommand("PRAGMA table_info(""" & Nudo(tabella).Replace("""", """""") & """)", c)
                Using dr = cmd.ExecuteReader()
                    While dr.Read()
                        r.Add(CStr(dr("name")))
                    End While
                End Using
            End Using
            If r.Count = 0 Then Throw New Exception("The Microsoft Jet database engine cannot find the input table or query '" & Nudo(tabella) & "'.")
            Return r
        End Function

        ''' <summary>
        ''' Statements SQLite has no form for: ALTER TABLE ADD of several columns (all or none, and
        ''' an existing column is an error), ALTER COLUMN, and INSERT ... SELECT * FROM t IN ''
        ''' [;DATABASE=file]. Returns Nothing for any other statement.
        ''' </summary>
        Private Shared Function EseguiSpeciale(cn As OleDbConnection, sql As String) As Integer?
            If Not sql.StartsWith("ALTER", StringComparison.OrdinalIgnoreCase) AndAlso Not sql.StartsWith("INSERT", StringComparison.OrdinalIgnoreCase) Then Return Nothing
            Dim c = cn.Sqlite
            Dim m = ReEsterno.Match(sql)
            If m.Success Then Return CopiaEsterna(c, m.Groups(1).Value, m.Groups(2).Value, m.Groups(3).Value.Trim())
            If ReAddUnique.IsMatch(sql) Then Return Nothing
            m = ReAlter.Match(sql)
            If m.Success Then Return CambiaTipo(c, m.Groups(1).Value, Nudo(m.Groups(2).Value), m.Groups(3).Value)
            m = ReAdd.Match(sql)
            If Not m.Success Then Return Nothing
            Dim tabella = m.Groups(1).Value
            Dim esistenti = Colonne(c, tabella)
            Dim defs = DividiVirgole(m.Groups(2).Value)
            For k = 0 To defs.Count - 1
                defs(k) = Regex.Replace(defs(k), "^COLUMN\s+", "", RegexOptions.IgnoreCase)
                Dim nome = Nudo(ReColonna.Match(defs(k)).Groups(1).Value)
                If Contiene(esistenti, nome) Then
                    Throw New Exception("Field '" & nome & "' already exists in table '" & Nudo(tabella) & "'.")
                End If
            Next
            Diretto(c, "SAVEPOINT jet_alter")
            Try
                For Each d In defs
                    Diretto(c, "ALTER TABLE " & tabella & " ADD COLUMN " & ColonnaSqlite(d))
                Next
                Diretto(c, "RELEASE jet_alter")
            Catch
                Diretto(c, "ROLLBACK TO jet_alter")
                Diretto(c, "RELEASE jet_alter")
                Throw
            End Try
            Return 0
        End Function

        ''' <summary>
        ''' ALTER COLUMN: the declared type is changed in the schema (SQLite keeps any value in any
        ''' column) and the existing values are converted to the new type.
        ''' </summary>
        Private Shared Function CambiaTipo(c As SqliteConnection, tabella As String, colonna As String, nuovoTipo As String) As Integer
            Dim nomeTab = Nudo(tabella)
            Dim crea = Scalare(c, "SELECT sql FROM sqlite_master WHERE type='table' AND name=? COLLATE NOCASE", nomeTab)
            If crea Is Nothing OrElse TypeOf crea Is DBNull Then
                Throw New Exception("The Microsoft Jet database engine cannot find the input table or query '" & nomeTab & "'.")
            End If
            ' The stored CREATE TABLE may carry comments; they would spoil the split into columns.
            Dim testo = Regex.Replace(CStr(crea), "--[^\n]*|/\*.*?\*/", "", RegexOptions.Singleline)
            Dim a = testo.IndexOf("("c), b = testo.LastIndexOf(")"c)
            Dim defs = DividiVirgole(testo.Substring(a + 1, b - a - 1))
            Dim trovata = -1
            For k = 0 To defs.Count - 1
                If String.Equals(Nudo(ReColonna.Match(defs(k)).Groups(1).Value), colonna, StringComparison.OrdinalIgnoreCase) Then trovata = k
            Next
            If trovata < 0 Then Throw New Exception("Field '" & colonna & "' not found in table '" & nomeTab & "'.")
            Dim vecchia = ReColonna.Match(defs(trovata))
            Dim resto = Regex.Replace(vecchia.Groups(4).Value, "\s*COLLATE\s+\w+", "", RegexOptions.IgnoreCase)
            Dim nuova = ColonnaSqlite(vecchia.Groups(1).Value & " " & nuovoTipo.Trim() & resto)
            If String.Equals(Regex.Replace(nuova, "\s+", " "), Regex.Replace(defs(trovata), "\s+", " "), StringComparison.OrdinalIgnoreCase) Then Return 0
            defs(trovata) = nuova
            Dim nuovoTesto = testo.Substring(0, a + 1) & String.Join(", ", defs) & testo.Substring(b)
            Dim versione = Convert.ToInt64(Scalare(c, "PRAGMA schema_version"))
            Diretto(c, "PRAGMA writable_schema=ON")
            Try
                Diretto(c, "UPDATE sqlite_master SET sql=? WHERE type='table' AND name=? COLLATE NOCASE", nuovoTesto, nomeTab)
                Diretto(c, "PRAGMA schema_version=" & (versione + 1).ToString(CultureInfo.InvariantCulture))
            Finally
                Diretto(c, "PRAGMA writable_schema=OFF")
            End Try
            Dim col = """" & colonna & """"
            Dim tab = """" & nomeTab & """"
            Select Case TipoDichiarato(Regex.Match(nuovoTipo.Trim(), "^\w+").Value)
                Case JetTipo.Booleano
                    Diretto(c, "UPDATE " & tab & " SET " & col & " = CASE WHEN " & col & " IS NULL THEN 0 WHEN typeof(" & col & ") IN ('integer','real') THEN " & col & " <> 0 " &
                               "WHEN upper(trim(" & col & ")) IN ('TRUE','YES','ON','SI','VERO') THEN 1 WHEN CAST(" & col & " AS REAL) <> 0 THEN 1 ELSE 0 END")
                Case JetTipo.Intero
                    Diretto(c, "UPDATE " & tab & " SET " & col & " = CASE WHEN trim(" & col & ") = '' THEN NULL ELSE CAST(replace(" & col & ", ',', '.') AS INTEGER) END WHERE typeof(" & col & ") = 'text'")
                Case JetTipo.Doppio
                    Diretto(c, "UPDATE " & tab & " SET " & col & " = CASE WHEN trim(" & col & ") = '' THEN NULL ELSE CAST(replace(" & col & ", ',', '.') AS REAL) END WHERE typeof(" & col & ") = 'text'")
                Case JetTipo.Testo
                    Diretto(c, "UPDATE " & tab & " SET " & col & " = CAST(" & col & " AS TEXT) WHERE typeof(" & col & ") IN ('integer','real')")
            End Select
            Diretto(c, "REINDEX " & tab)
            Return 0
        End Function

        ''' <summary>
        ''' INSERT INTO t SELECT * FROM s IN '' [;DATABASE=file]: the rows of s in the other file are
        ''' copied into t, column by column of the same name, inside the current transaction.
        ''' </summary>
        Private Shared Function CopiaEsterna(c As SqliteConnection, destinazione As String, origine As String, file As String) As Integer
            If Not IO.File.Exists(file) Then Throw New Exception("Could not find file '" & file & "'.")
            Dim colDest = Colonne(c, destinazione)
            Dim dr As OleDbDataReader
            Using est = ApriSqlite(file)
                Using cmd As New SqliteCommand("SELECT * FROM """ & origine & """", est)
                    dr = New OleDbDataReader(cmd.ExecuteReader(), Nothing, Nothing, False)
                End Using
                est.Close()
            End Using
            Dim indici As New List(Of Integer)
            Dim nomi As New List(Of String)
            For k = 0 To dr.FieldCount - 1
                If Contiene(colDest, dr.GetName(k)) Then
                    indici.Add(k)
                    nomi.Add("""" & dr.GetName(k) & """")
                End If
            Next
            Dim ins = "INSERT INTO """ & destinazione & """ (" & String.Join(",", nomi) & ") VALUES (" & String.Join(",", nomi.ConvertAll(Function(x) "?")) & ")"
            Dim righe = 0
            While dr.Read()
                Dim valori(indici.Count - 1) As Object
                For k = 0 To indici.Count - 1
                    Dim v = dr.GetValue(indici(k))
                    If TypeOf v Is Date Then v = DirectCast(v, Date).ToString(FormatoData, CultureInfo.InvariantCulture)
                    If TypeOf v Is Boolean Then v = If(CBool(v), 1, 0)
                    valori(k) = v
                Next
                righe += Diretto(c, ins, valori)
            End While
            Return righe
        End Function
    End Class

    ' ---------------------------------------------------------------- Jet functions

    <SqliteFunction(Name:="YEAR", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend NotInheritable Class JetYear
        Inherits SqliteFunction
        Public Overrides Function Invoke(args() As Object) As Object
            Dim d = JetSql.DataDa(args(0))
            If Not d.HasValue Then Return DBNull.Value
            Return CLng(d.Value.Year)
        End Function
    End Class

    <SqliteFunction(Name:="MONTH", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend NotInheritable Class JetMonth
        Inherits SqliteFunction
        Public Overrides Function Invoke(args() As Object) As Object
            Dim d = JetSql.DataDa(args(0))
            If Not d.HasValue Then Return DBNull.Value
            Return CLng(d.Value.Month)
        End Function
    End Class

    ''' <summary>CStr: numbers in the current culture, dates as stored, text as it is.</summary>
    <SqliteFunction(Name:="CSTR", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend NotInheritable Class JetCStr
        Inherits SqliteFunction
        Public Overrides Function Invoke(args() As Object) As Object
            Dim v = args(0)
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
            If TypeOf v Is Byte() Then Return DBNull.Value
            ' A date column arrives here as its stored text 'yyyy-MM-dd HH:mm:ss' and comes back
            ' unchanged. Jet's CStr formats a date by the regional settings instead.
            Return Convert.ToString(v, CultureInfo.CurrentCulture)
        End Function
    End Class

    ''' <summary>Val: the number a text begins with ("." as decimal point, blanks skipped), 0 when there is none.</summary>
    <SqliteFunction(Name:="VAL", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend NotInheritable Class JetVal
        Inherits SqliteFunction
        Public Overrides Function Invoke(args() As Object) As Object
            Dim v = args(0)
            If v Is Nothing OrElse TypeOf v Is DBNull OrElse TypeOf v Is Byte() Then Return DBNull.Value
            Return Microsoft.VisualBasic.Conversion.Val(Convert.ToString(v, CultureInfo.InvariantCulture))
        End Function
    End Class

End Namespace
