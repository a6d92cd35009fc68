' Stand-in for JRO (Microsoft Jet and Replication Objects, the COM library "JRO.JetEngine") that
' compacts an MS Access/Jet .mdb database. The .mdb files here are SQLite files (see
' stubs/OleDb), so compacting writes a fresh, compacted copy with SQLite's VACUUM INTO.
Imports Mono.Data.Sqlite

Namespace Global.JRO

    Public Class JetEngine

        ''' <summary>
        ''' Writes a compacted copy of the database named by SourceConnection's Data Source to the
        ''' file named by DestConnection's Data Source. As with Jet, the destination must not exist.
        ''' </summary>
        Public Sub CompactDatabase(SourceConnection As String, DestConnection As String)
            Dim origine = Percorso(SourceConnection)
            Dim destinazione = Percorso(DestConnection)
            If Not IO.File.Exists(origine) Then Throw New Exception("Could not find file '" & origine & "'.")
            If IO.File.Exists(destinazione) Then Throw New Exception("Database already exists.")
            Dim sb As New SqliteConnectionStringBuilder()
            sb.DataSource = origine
            sb.FailIfMissing = True
            sb.Pooling = False
            Using cn As New SqliteConnection(sb.ToString() & ";Journal Mode=WAL")
                cn.Open()
                Using cmd As New SqliteCommand("PRAGMA busy_timeout=10000", cn)
                    cmd.ExecuteNonQuery()
                End Using
                Using cmd As New SqliteCommand("VACUUM INTO ?", cn)
                    cmd.Parameters.Add(New SqliteParameter() With {.Value = destinazione})
                    cmd.ExecuteNonQuery()
                End Using
                cn.Close()
            End Using
        End Sub

        Private Shared Function Percorso(connessione As String) As String
            For Each parte In If(connessione, "").Split(";"c)
                Dim k = parte.IndexOf("="c)
                If k > 0 AndAlso parte.Substring(0, k).Trim().Equals("Data Source", StringComparison.OrdinalIgnoreCase) Then
                    Return parte.Substring(k + 1).Trim().Trim(""""c, "'"c)
                End If
            Next
            Throw New ArgumentException("Data Source missing in the connection string.")
        End Function
    End Class

End Namespace
