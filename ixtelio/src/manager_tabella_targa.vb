' Creates and maintains the targhe table through OleDb, where each row ties a targa1 text to an
' fksog value, and maps rows to tabella_targhe objects. As in manager_tabella_annata, each method
' opens its own connection from the constructor string and reports failure through its return
' value after a message box; crea_tabella fails silently. contatore_record hands out numbers from
' the indici row with idindice=64. inserimento_record refuses an id of -1, the value
' contatore_record returns when it fails. Deletion asks the user to confirm first.
Imports System.Data.OleDb

Public Class manager_tabella_targa

    ''' <summary>
    ''' Holds only the SQL of the latest call; every method sets it before use.
    ''' </summary>
    Private query As String
    Private stringa_di_connesione As String

    Public Sub New(connection_string As String)
        stringa_di_connesione = connection_string
    End Sub

    ''' <summary>
    ''' Returns True only when CREATE TABLE succeeds; any error, such as an existing table, returns
    ''' False without a message.
    ''' </summary>
    Public Function crea_tabella() As Boolean
        crea_tabella = False
        Try
            ' idtarga is the primary key; fksog has no constraint or index here, so its values are
            ' whatever callers store.
            query = "CREATE TABLE targhe (idtarga INTEGER PRIMARY KEY,fksog INTEGER,targa1 VARCHAR(50))"
            Dim cmd As OleDbCommand
            Dim con As New OleDbConnection
            con.ConnectionString = stringa_di_connesione
            con.Open()
            cmd = New OleDbCommand(query, con)
            cmd.ExecuteNonQuery()
            cmd = Nothing
            con.Close()
            con = Nothing
            crea_tabella = True
        Catch ex As Exception
            crea_tabella = False
        End Try
        Return crea_tabella
    End Function

    ''' <summary>
    ''' Inserts obj as a new targhe row in a transaction and returns True on commit. An id_targa of
    ''' -1, the failure result of contatore_record, is refused before any connection opens. A
    ''' duplicate idtarga fails in the database instead, rolls back and returns False.
    ''' </summary>
    Public Function inserimento_record(ByVal obj As tabella_targhe) As Boolean
        inserimento_record = False
        If obj.id_targa = -1 Then
            MsgBox("Errore contatore", MsgBoxStyle.Critical, "DrateZo")
            inserimento_record = False
        Else
            Dim transazione As OleDbTransaction = Nothing
            Dim cmd As OleDbCommand = Nothing
            Dim con As New OleDbConnection
            Try
                con.ConnectionString = stringa_di_connesione
                con.Open()
                transazione = con.BeginTransaction
                cmd = New OleDbCommand
                cmd.Connection = con
                query = "INSERT INTO targhe (idtarga,fksog,targa1) VALUES (@idtarga,@fksog,@targa1)"
                aggiungi_parametro(cmd, "@idtarga", OleDbType.Integer, obj.id_targa)
                aggiungi_parametro(cmd, "@fksog", OleDbType.Integer, obj.fksoggetto)
                ' Appending "" turns a Nothing targa into an empty string, so the value passed is
                ' "" instead of Nothing.
                aggiungi_parametro(cmd, "@targa1", OleDbType.VarChar, obj.targa & "")
                cmd.CommandText = query
                cmd.Transaction = transazione
                cmd.ExecuteNonQuery()
                transazione.Commit()
                cmd.Dispose()
                cmd = Nothing
                transazione.Dispose()
                transazione = Nothing
                con.Close()
                con.Dispose()
                con = Nothing
                inserimento_record = True
                messaggi.conferma_inserimento()
            Catch ex As Exception
                If transazione IsNot Nothing Then transazione.Rollback()
                If cmd IsNot Nothing Then cmd.Dispose()
                If con IsNot Nothing Then con.Dispose()
                inserimento_record = False
                MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            End Try
            Return inserimento_record
        End If
    End Function

    ''' <summary>
    ''' Rewrites only targa1 for the row with obj.id_targa, leaving fksog as stored. The
    ''' affected-row count is not checked, so an unknown id still commits and returns True.
    ''' </summary>
    Public Function aggiornamento_record(ByVal obj As tabella_targhe) As Boolean
        aggiornamento_record = False
        Dim transazione As OleDbTransaction = Nothing
        Dim cmd As OleDbCommand = Nothing
        Dim con As New OleDbConnection
        Try
            con.ConnectionString = stringa_di_connesione
            con.Open()
            transazione = con.BeginTransaction
            cmd = New OleDbCommand
            cmd.Connection = con
            query = "UPDATE targhe SET targa1=@targa1 WHERE idtarga=@idtarga"
            ' Parameters follow the placeholder order of the UPDATE, @targa1 then @idtarga,
            ' because OleDb matches them by position.
            aggiungi_parametro(cmd, "@targa1", OleDbType.VarChar, obj.targa & "")
            aggiungi_parametro(cmd, "@idtarga", OleDbType.Integer, obj.id_targa)
            cmd.CommandText = query
            cmd.Transaction = transazione
            cmd.ExecuteNonQuery()
            transazione.Commit()
            cmd.Dispose()
            cmd = Nothing
            transazione.Dispose()
            transazione = Nothing
            con.Close()
            con.Dispose()
            con = Nothing
            aggiornamento_record = True
            messaggi.conferma_aggiornamento()
        Catch ex As Exception
            If transazione IsNot Nothing Then transazione.Rollback()
            If cmd IsNot Nothing Then cmd.Dispose()
            If con IsNot Nothing Then con.Dispose()
            aggiornamento_record = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return aggiornamento_record
    End Function

    ''' <summary>
    ''' Asks for a Yes/No confirmation and returns False without touching the database on No. On Yes
    ''' it deletes the row with obj.id_targa in a transaction and returns True even when no row
    ''' matched.
    ''' </summary>
    Public Function elimina_record(ByVal obj As tabella_targhe) As Boolean
        elimina_record = False
        elimina_record = False
        Dim risposta As Integer
        risposta = MsgBox("Sei sicuro di voler eliminare il record selezionato", MsgBoxStyle.YesNo, titolo_libreria)
        If risposta = vbNo Then
            elimina_record = False
            Return elimina_record
        End If
        Dim transazione As OleDbTransaction = Nothing
        Dim cmd As OleDbCommand = Nothing
        Dim con As New OleDbConnection
        Try
            con.ConnectionString = stringa_di_connesione
            con.Open()
            transazione = con.BeginTransaction
            cmd = New OleDbCommand
            cmd.Connection = con
            query = "DELETE FROM targhe  WHERE idtarga=@idtarga"
            aggiungi_parametro(cmd, "@idtarga", OleDbType.Integer, obj.id_targa)
            cmd.CommandText = query
            cmd.Transaction = transazione
            cmd.ExecuteNonQuery()
            transazione.Commit()
            cmd.Dispose()
            cmd = Nothing
            transazione.Dispose()
            transazione = Nothing
            con.Close()
            con.Dispose()
            con = Nothing
            elimina_record = True
        Catch ex As Exception
            If transazione IsNot Nothing Then transazione.Rollback()
            If cmd IsNot Nothing Then cmd.Dispose()
            If con IsNot Nothing Then con.Dispose()
            elimina_record = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")

        End Try
        Return elimina_record
    End Function

    ''' <summary>
    ''' Returns the rows whose fksog equals idsg, filling only id_targa and targa; fksoggetto stays
    ''' 0 in each object because fksog is not selected. Returns Nothing when no row matches or on
    ''' error, never an empty list.
    ''' </summary>
    Public Function elenco_record(ByVal idsg As Integer) As List(Of tabella_targhe)
        elenco_record = Nothing
        Dim cmd As OleDbCommand = Nothing
        Dim con As New OleDbConnection
        Dim rs As OleDbDataReader = Nothing
        Try
            ' idsg is an Integer, so only its digits enter the SQL text: idsg=7 gives WHERE
            ' fksog=7.
            query = "SELECT idtarga,targa1 FROM targhe WHERE fksog=" & idsg
            con.ConnectionString = stringa_di_connesione
            con.Open()
            cmd = New OleDbCommand
            cmd.Connection = con
            cmd.CommandText = query
            rs = cmd.ExecuteReader
            If rs.HasRows = True Then
                Dim lista As New List(Of tabella_targhe)
                Do While rs.Read
                    Dim obj As New tabella_targhe
                    With obj
                        .id_targa = rs("idtarga")
                        ' ToString turns a NULL targa1 into "", so such a row still loads instead
                        ' of failing the whole list.
                        .targa = rs("targa1").ToString
                    End With

                    lista.Add(obj)
                    obj = Nothing
                Loop
                elenco_record = lista
            End If
            rs.Close()
            rs = Nothing
            cmd.Dispose()
            cmd = Nothing
            con.Close()
            con.Dispose()
            con = Nothing
        Catch ex As Exception
            If rs IsNot Nothing Then rs.Close()
            If cmd IsNot Nothing Then cmd.Dispose()
            If con IsNot Nothing Then con.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            elenco_record = Nothing
        End Try
        Return elenco_record
    End Function

    ''' <summary>
    ''' Returns a new object with all three fields of the row matching obj.id_targa, or Nothing when
    ''' none matches or on error; obj is read only for its id.
    ''' </summary>
    Public Function dettagli_record(ByVal obj As tabella_targhe) As tabella_targhe
        dettagli_record = Nothing
        Dim cmd As OleDbCommand = Nothing
        Dim con As New OleDbConnection
        Dim rs As OleDbDataReader = Nothing
        Try
            query = "SELECT idtarga,fksog,targa1 FROM targhe  WHERE idtarga=@idtarga"
            con.ConnectionString = stringa_di_connesione
            con.Open()
            cmd = New OleDbCommand
            aggiungi_parametro(cmd, "@idtarga", OleDbType.Integer, obj.id_targa)
            cmd.Connection = con
            cmd.CommandText = query
            rs = cmd.ExecuteReader
            If rs.HasRows = True Then
                ' idtarga is the primary key, so the single Read covers the only possible match.
                rs.Read()
                Dim sogg As New tabella_targhe
                With sogg
                    .id_targa = rs("idtarga")
                    .fksoggetto = rs("fksog")
                    .targa = rs("targa1").ToString
                End With
                dettagli_record = sogg
                sogg = Nothing
            End If
            rs.Close()
            rs = Nothing
            cmd.Dispose()
            cmd = Nothing
            con.Close()
            con.Dispose()
            con = Nothing
        Catch ex As Exception
            If rs IsNot Nothing Then rs.Close()
            If cmd IsNot Nothing Then cmd.Dispose()
            If con IsNot Nothing Then con.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            dettagli_record = Nothing
        End Try
        Return dettagli_record
    End Function

    ''' <summary>
    ''' Uses the same counter scheme as manager_tabella_annata, on the indici row with idindice=64:
    ''' read numeroindice, add 1, write it back and return it under one transaction, or roll back
    ''' and return -1. Example: a stored 9 becomes 10 and 10 is returned.
    ''' </summary>
    Public Function contatore_record() As Integer
        Dim transazione As OleDbTransaction = Nothing
        Dim con As New OleDbConnection
        Dim rs As OleDbDataReader = Nothing
        Try
            contatore_record = -1
            con.ConnectionString = stringa_di_connesione
            con.Open()
            transazione = con.BeginTransaction
            Dim cmd As New OleDbCommand
            query = "SELECT * FROM indici WHERE idindice=64"
            cmd.Connection = con
            cmd.CommandText = query
            cmd.Transaction = transazione
            rs = cmd.ExecuteReader()
            Dim indice As Integer = 0
            rs.Read()
            indice = rs("numeroindice")
            indice += 1
            ' The reader is closed before the UPDATE runs on the same connection.
            rs.Close()
            rs = Nothing
            Dim cmd2 As New OleDbCommand
            query = "UPDATE indici SET numeroindice=" & indice & " WHERE idindice=64"
            cmd2.Connection = con
            cmd2.CommandText = query
            ' Both commands carry the same transaction, so the read and the write commit or roll
            ' back together.
            cmd2.Transaction = transazione
            cmd2.ExecuteNonQuery()
            cmd.Dispose()
            cmd = Nothing
            cmd2.Dispose()
            cmd2 = Nothing
            transazione.Commit()
            transazione.Dispose()
            transazione = Nothing
            con.Dispose()
            con.Close()
            con = Nothing
            contatore_record = indice
        Catch ex As Exception
            If rs IsNot Nothing Then rs.Close()
            If transazione IsNot Nothing Then
                transazione.Rollback()
                transazione.Dispose()
            End If
            transazione = Nothing
            If con IsNot Nothing Then con.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical, titolo_libreria)
            contatore_record = -1
        End Try
        Return contatore_record
    End Function

End Class
''' <summary>
''' Holds one targhe row; a new instance starts with id_targa and fksoggetto at 0 and targa Nothing.
''' </summary>
Public Class tabella_targhe

    Private pid As Integer
    Private pfksg As Integer
    Private ptg As String

    Public Property targa() As String
        Get
            Return ptg
        End Get
        Set(ByVal valore As String)
            ptg = valore
        End Set
    End Property
    ''' <summary>
    ''' Carries the fksog value, which elenco_record uses as its filter and only dettagli_record
    ''' reads back.
    ''' </summary>
    Public Property fksoggetto() As Integer
        Get
            Return pfksg
        End Get
        Set(ByVal valore As Integer)
            pfksg = valore
        End Set
    End Property
    Public Property id_targa() As Integer
        Get
            Return pid
        End Get
        Set(ByVal valore As Integer)
            pid = valore
        End Set
    End Property
End Class
