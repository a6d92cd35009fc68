' Stand-in for JRO (Microsoft Jet and Replication Objects, the COM library "JRO.JetEngine") that
' compacts an MS Access/Jet .mdb database. The .mdb files here are SQLite files (see
' stubs/OleDb), so compacting writes a fresh, compacted copy with SQLite's VACUUM INTO.
Imports System.Data.OleDb
Imports Mono.Data.Sqlite

Namespace Global.JRO

    Public Class JetEngine

        ''' <summary>
        ''' Writes a compacted copy of the database named by SourceConnection's Data Source to the
        ''' file named by DestConnection's Data Source. As with Jet, the destination must not exist.
        ''' </summary>
        Public Sub CompactDatabase(SourceConnection As String, DestConnection As String)
            Dim origine = JetSql.PercorsoDa(SourceConnection)
            Dim destinazione = JetSql.PercorsoDa(DestConnection)
            If Not IO.File.Exists(origine) Then Throw New Exception("Could not find file '" & origine & "'.")
            If destinazione = "" Then Throw New ArgumentException("Data Source missing in the connection string.")
            If IO.File.Exists(destinazione) Then Throw New Exception("Database already exists.")
            Using cn = JetSql.ApriSqlite(origine)
                JetSql.Riversa(cn)
                JetSql.Diretto(cn, "PRAGMA busy_timeout=10000")
                JetSql.Diretto(cn, "VACUUM INTO ?", destinazione)
                cn.Close()
            End Using
        End Sub

    End Class

End Namespace
