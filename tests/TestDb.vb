''' <summary>
''' Each test works on its own copy of the template database, made from the SQL that ships with the
''' program (qualera/src/db_vuoto/db.sql), the same file the build turns into db_vuoto\db.mdb.
''' </summary>
Public Module TestDb

    Public Function CartellaProgetto() As String
        Dim d As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        Do While d IsNot Nothing AndAlso Not Directory.Exists(Path.Combine(d.FullName, "qualera"))
            d = d.Parent
        Loop
        Return d.FullName
    End Function

    ''' <summary>Path of a fresh copy of the template database in a folder of its own.</summary>
    Public Function NuovaCopia() As String
        Dialoghi.Avvia()
        Dim cartella = Path.Combine(Path.GetTempPath(), "qualera_test_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(cartella)
        Dim percorso = Path.Combine(cartella, "db.mdb")
        Dim sql = File.ReadAllText(Path.Combine(CartellaProgetto(), "qualera", "src", "db_vuoto", "db.sql"))
        Using cn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & percorso)
            cn.Open()
            Using cmd = cn.CreateCommand()
                cmd.CommandText = sql
                cmd.ExecuteNonQuery()
            End Using
        End Using
        Return percorso
    End Function

    ''' <summary>The connection string the program builds for a database path (view_avvio).</summary>
    Public Function Connessione(percorso As String) As String
        Return "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & percorso & ";Jet OLEDB:Database Password=<DB_PASSWORD>"
    End Function

    ''' <summary>Runs SQL on the test database (data the program reads but the job under test does not write).</summary>
    Public Sub sql(cs As String, testo As String)
        Using cn As New System.Data.OleDb.OleDbConnection(cs)
            cn.Open()
            Using cmd As New System.Data.OleDb.OleDbCommand(testo, cn)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>Reads one value from the test database.</summary>
    Public Function valore(cs As String, testo As String) As Object
        Using cn As New System.Data.OleDb.OleDbConnection(cs)
            cn.Open()
            Using cmd As New System.Data.OleDb.OleDbCommand(testo, cn)
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

End Module
