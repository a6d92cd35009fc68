' Creates and maintains the annata table through OleDb and maps each row to a tabella_annata
' object, whose id_annata and descrizione_annata match the id_annata and annata columns. Each
' database method opens its own connection from the string given to the constructor, runs its SQL
' and closes the connection. Each one reports failure through its return value (False, Nothing or
' -1) after showing the error in a message box. crea_tabella is the exception: it fails silently.
' Inserts, updates, deletes and the counter bump run inside a transaction that is rolled back on
' error. contatore_record increments and returns a counter kept in a row of the indici table, and
' the two string helpers shift a "start/end" label by one year.
Imports System.Data.OleDb
Public Class manager_tabella_annata

    ''' <summary>
    ''' Holds the SQL text of whichever method ran last; every method assigns it before building its
    ''' command, so no method relies on a value left by another.
    ''' </summary>
    Private query As String
    ''' <summary>
    ''' Fixed at construction and used to open a new OleDbConnection on each call; no connection
    ''' stays open between calls.
    ''' </summary>
    Private stringa_di_connesione As String

    Public Sub New(connection_string As String)
        stringa_di_connesione = connection_string
    End Sub

    ''' <summary>
    ''' Returns True only if CREATE TABLE succeeds. Any error, including a table that already
    ''' exists, gives False with no message shown.
    ''' </summary>
    Public Function crea_tabella() As Boolean
        crea_tabella = False
        Dim con As New OleDbConnection
        Try
            ' id_annata is the primary key and annata is UNIQUE, so a later insert fails on either
            ' a repeated id or a repeated description.
            query = "CREATE TABLE annata (id_annata INTEGER PRIMARY KEY,annata VARCHAR(50) UNIQUE)"
            Dim cmd As OleDbCommand
            con.ConnectionString = stringa_di_connesione
            con.Open()
            cmd = New OleDbCommand(query, con)
            cmd.ExecuteNonQuery()
            cmd = Nothing
            con.Close()
            con = Nothing
            crea_tabella = True
        Catch ex As Exception
            If con IsNot Nothing Then con.Dispose()
            crea_tabella = False
        End Try
        Return crea_tabella
    End Function

    ''' <summary>
    ''' Inserts obj as one row inside a transaction, then commits, calls
    ''' messaggi.conferma_inserimento and returns True. On any error, such as a duplicate id_annata
    ''' or duplicate annata text, it rolls back, shows the error text and returns False. The id
    ''' comes from obj, since the table generates none.
    ''' </summary>
    Public Function inserimento_record(ByVal obj As tabella_annata) As Boolean
        inserimento_record = False
        Dim transazione As OleDbTransaction = Nothing
        Dim cmd As OleDbCommand = Nothing
        Dim con As New OleDbConnection
        Try
            con.ConnectionString = stringa_di_connesione
            con.Open()
            transazione = con.BeginTransaction
            cmd = New OleDbCommand
            cmd.Connection = con
            query = "INSERT INTO annata (id_annata,annata) VALUES (@id_annata,@annata)"
            ' Parameters are added in the order their placeholders appear in the INSERT, because
            ' OleDb matches command parameters by position rather than by name.
            aggiungi_parametro(cmd, "@id_annata", OleDbType.Integer, obj.id_annata)
            aggiungi_parametro(cmd, "@annata", OleDbType.VarChar, obj.descrizione_annata)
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
            ' Rollback runs only if BeginTransaction was reached; a failure in Open leaves
            ' transazione Nothing and skips it.
            If transazione IsNot Nothing Then transazione.Rollback()
            If cmd IsNot Nothing Then cmd.Dispose()
            If con IsNot Nothing Then con.Dispose()
            inserimento_record = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Inserimento record")
        End Try
        Return inserimento_record
    End Function

    ''' <summary>
    ''' Changes only the annata text of the row whose id_annata equals obj.id_annata. An id matching
    ''' no row is not an error: zero rows are affected, the commit succeeds and True is still
    ''' returned.
    ''' </summary>
    Public Function aggiornamento_record(ByVal obj As tabella_annata) As Boolean
        aggiornamento_record = False
        Dim transazione As OleDbTransaction = Nothing
        Dim con As New OleDbConnection
        Try
            Dim cmd As OleDbCommand
            con.ConnectionString = stringa_di_connesione
            con.Open()
            transazione = con.BeginTransaction
            cmd = New OleDbCommand
            cmd.Connection = con
            query = "UPDATE annata SET annata=@annata WHERE id_annata=@id_annata"
            ' @annata comes before @id_annata to follow the SET-then-WHERE order of the UPDATE;
            ' reversing these two calls would swap the values bound to the placeholders.
            aggiungi_parametro(cmd, "@annata", OleDbType.VarChar, obj.descrizione_annata)
            aggiungi_parametro(cmd, "@id_annata", OleDbType.Integer, obj.id_annata)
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
            If con IsNot Nothing Then con.Dispose()
            aggiornamento_record = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Aggiornamento record")
        End Try
        Return aggiornamento_record
    End Function

    ''' <summary>
    ''' Deletes the row with obj.id_annata, the only field of obj it reads. It asks no confirmation
    ''' and shows no success message. A missing id still returns True because the affected-row count
    ''' is not checked.
    ''' </summary>
    Public Function elimina_record(ByVal obj As tabella_annata) As Boolean
        elimina_record = False
        Dim transazione As OleDbTransaction = Nothing
        Dim con As New OleDbConnection
        Try
            Dim cmd As OleDbCommand
            con.ConnectionString = stringa_di_connesione
            con.Open()
            transazione = con.BeginTransaction
            cmd = New OleDbCommand
            cmd.Connection = con
            query = "DELETE FROM annata WHERE id_annata=@id_annata "
            aggiungi_parametro(cmd, "@id_annata", OleDbType.Integer, obj.id_annata)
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
            If con IsNot Nothing Then con.Dispose()
            elimina_record = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Elimina record")
        End Try
        Return elimina_record
    End Function

    ''' <summary>
    ''' Reads every row of annata into a new list in whatever order the database returns, since
    ''' there is no ORDER BY. Returns Nothing, not an empty list, both for an empty table and on
    ''' error, so callers must test for Nothing before looping.
    ''' </summary>
    Public Function elenco_record() As List(Of tabella_annata)
        elenco_record = Nothing
        Dim con As New OleDbConnection
        Dim rs As OleDbDataReader = Nothing
        Try
            query = "SELECT id_annata,annata FROM annata "
            Dim cmd As OleDbCommand
            con.ConnectionString = stringa_di_connesione
            con.Open()
            cmd = New OleDbCommand
            cmd.Connection = con
            cmd.CommandText = query
            rs = cmd.ExecuteReader
            If rs.HasRows = True Then
                Dim lista As New List(Of tabella_annata)
                Do While rs.Read
                    Dim obj As New tabella_annata
                    With obj
                        .id_annata = rs("id_annata")
                        ' The column value is assigned without ToString, so a NULL here raises a
                        ' DBNull conversion error; that ends in the Catch and the whole result
                        ' becomes Nothing.
                        .descrizione_annata = rs("annata")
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
            If con IsNot Nothing Then con.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore elenco record")
            elenco_record = Nothing
        End Try
        Return elenco_record
    End Function

    ''' <summary>
    ''' Looks up one row by obj.id_annata and returns a new tabella_annata with its values, leaving
    ''' obj unchanged. Returns Nothing when no row matches or on error.
    ''' </summary>
    Public Function dettagli_record(ByVal obj As tabella_annata) As tabella_annata
        dettagli_record = Nothing
        Dim con As New OleDbConnection
        Dim rs As OleDbDataReader = Nothing
        Try
            query = "SELECT id_annata,annata FROM annata  WHERE id_annata=@id_annata"
            Dim cmd As OleDbCommand
            con.ConnectionString = stringa_di_connesione
            con.Open()
            cmd = New OleDbCommand
            aggiungi_parametro(cmd, "@id_annata", OleDbType.Integer, obj.id_annata)
            cmd.Connection = con
            cmd.CommandText = query
            rs = cmd.ExecuteReader
            If rs.HasRows = True Then
                ' Only one Read is done; id_annata is the primary key, so at most one row can
                ' match.
                rs.Read()
                Dim sogg As New tabella_annata
                With sogg
                    .id_annata = rs("id_annata")
                    .descrizione_annata = rs("annata")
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
            If con IsNot Nothing Then con.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore dettagli record")
            dettagli_record = Nothing
        End Try
        Return dettagli_record
    End Function

    ''' <summary>
    ''' Reads numeroindice from the indici row with idindice=4, adds 1, writes the sum back and
    ''' returns it, all in one transaction. Example: a stored 41 becomes 42 in the table and 42 is
    ''' returned. If that row is missing, Read returns False and reading numeroindice throws, so the
    ''' transaction rolls back, the counter is unchanged and -1 is returned.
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
            query = "SELECT * FROM indici WHERE idindice=4"
            cmd.Connection = con
            cmd.CommandText = query
            ' The SELECT is enlisted too, because OleDb refuses to run a command on a connection
            ' with a pending local transaction unless the command's Transaction is set.
            cmd.Transaction = transazione
            rs = cmd.ExecuteReader()
            Dim indice As Integer = 0
            rs.Read()
            indice = rs("numeroindice")
            indice += 1
            ' The reader is closed before cmd2 runs on the same connection, which cannot execute
            ' another command while a reader is still open on it.
            rs.Close()
            rs = Nothing
            Dim cmd2 As New OleDbCommand
            ' indice is an Integer, so only its digits reach the SQL text. Since the read and this
            ' write share one transaction, the new value is committed only as a pair.
            query = "UPDATE indici SET numeroindice=" & indice & " WHERE idindice=4"
            cmd2.Connection = con
            cmd2.CommandText = query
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
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Contatore record")
            contatore_record = -1
        End Try
        Return contatore_record
    End Function

    ''' <summary>
    ''' Moves a "start/end" label back one season by subtracting 1 from both years, for example
    ''' "2020/2021" becomes "2019/2020". Any part after the second "/" is ignored. A single year with
    ''' no "/", such as "2021", becomes "2020".
    ''' </summary>
    Public Function decrementa_annata(ByVal campagna As String) As String
        decrementa_annata = ""
        Dim anno_inizio_campagna As Integer
        Dim anno_fine_campagna As Integer
        Try
            ' Empty input is treated as "0/0", so "" returns "-1/-1".
            If campagna = "" Then
                campagna = "0/0"
            End If
            ' Split of a non-empty string yields at least one element: "2020/2021" gives
            ' {"2020","2021"} and "2021" gives {"2021"}.
            Dim t() = Split(campagna, "/")
            If t.Count > 0 Then
                ' A non-numeric part counts as 0, so "abc/2021" returns "-1/2020".
                If IsNumeric(t(0)) Then
                    anno_inizio_campagna = t(0)
                Else
                    anno_inizio_campagna = 0
                End If
                ' A trailing slash leaves an empty second part that counts as 0, so "2020/"
                ' returns "2019/-1".
                If t.Count > 1 AndAlso IsNumeric(t(1)) Then
                    anno_fine_campagna = t(1)
                Else
                    anno_fine_campagna = 0
                End If
            Else
                anno_inizio_campagna = 0
                anno_fine_campagna = 0
            End If
            anno_inizio_campagna -= 1
            anno_fine_campagna -= 1
            ' The "/end" part is written only when the input had a "/", which keeps a single-year
            ' label as a single year.
            decrementa_annata = anno_inizio_campagna & If(t.Count > 1, "/" & anno_fine_campagna, "")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore")
        End Try
        Return decrementa_annata
    End Function

    ''' <summary>
    ''' Moves a "start/end" label forward one season, for example "2020/2021" becomes "2021/2022".
    ''' Empty input gives "1/1" and a non-numeric part counts as 0. A single year with no "/", such
    ''' as "2021", becomes "2022".
    ''' </summary>
    Public Function incrementa_annata(ByVal campagna As String) As String
        incrementa_annata = ""
        Dim anno_inizio_campagna As Integer
        Dim anno_fine_campagna As Integer
        Try
            If campagna = "" Then
                campagna = "0/0"
            End If
            ' Parsing matches decrementa_annata step for step; only the sign of the final shift
            ' differs.
            Dim t() = Split(campagna, "/")
            If t.Count > 0 Then
                If IsNumeric(t(0)) Then
                    anno_inizio_campagna = t(0)
                Else
                    anno_inizio_campagna = 0
                End If
                ' An empty second part counts as 0 here too, so "2020/" returns "2021/1".
                If t.Count > 1 AndAlso IsNumeric(t(1)) Then
                    anno_fine_campagna = t(1)
                Else
                    anno_fine_campagna = 0
                End If
            Else
                anno_inizio_campagna = 0
                anno_fine_campagna = 0
            End If
            anno_inizio_campagna += 1
            anno_fine_campagna += 1
            incrementa_annata = anno_inizio_campagna & If(t.Count > 1, "/" & anno_fine_campagna, "")
        Catch ex As Exception
            ' On an overflowing part the message is shown and "" is returned, as in
            ' decrementa_annata.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore")
        End Try
        Return incrementa_annata
    End Function
End Class
''' <summary>
''' Holds one annata row with no checks on its values; a new instance has id_annata 0 and
''' descrizione_annata Nothing.
''' </summary>
Public Class tabella_annata
    Private pid As Integer
    Private pdsan As String
    Public Property id_annata() As Integer
        Get
            Return pid
        End Get
        Set(ByVal valore As Integer)
            pid = valore
        End Set
    End Property
    ''' <summary>
    ''' Carries the annata column value, which the table keeps UNIQUE across rows.
    ''' </summary>
    Public Property descrizione_annata() As String
        Get
            Return pdsan
        End Get
        Set(ByVal valore As String)
            pdsan = valore
        End Set
    End Property
End Class
