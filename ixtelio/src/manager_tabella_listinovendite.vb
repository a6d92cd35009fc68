' Stores sales price lists (id, description and markup percentage) in the listino_vendite table
' through OLE DB, and derives article selling prices from a list's markup. Each method opens its
' own connection from the string given to the constructor and closes or disposes it before
' returning, so no connection outlives a call. The only state shared between calls is the
' connection string and the query field. Writes run in one transaction per call and are rolled
' back on any exception. The user then sees a message box, and the method returns False, Nothing
' or -1. Insert and both updates first run campi_obbligatori and stop without touching the
' database when it reports a missing field.
Imports System.Data.OleDb

Public Class manager_tabella_listinovendite
    ''' <summary>
    ''' Shared holder for SQL text. Every method assigns it before building its command, so the
    ''' value left from an earlier call is never reused.
    ''' </summary>
    Dim query As String

    ''' <summary>
    ''' Set once by the constructor. Every method reads it to open a fresh connection.
    ''' </summary>
    Dim stringa_di_connesione As String

    Sub New(ByVal connection_string As String)
        stringa_di_connesione = connection_string
    End Sub

    ''' <summary>
    ''' Returns True when a required field is missing, so callers stop on True. An id of 0 counts as
    ''' missing. A Nothing description also equals "" in VB, so it is rejected too.
    ''' </summary>
    Private Function campi_obbligatori(ByVal obj As tabella_listino_vendite) As Boolean
        ' The checks run id first, then description, and exit at the first failure, so at most one
        ' message box appears per call.
        campi_obbligatori = False
        If obj.id_listino = 0 Then
            MsgBox("Campo id obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
            campi_obbligatori = True
            Exit Function
        End If
        If obj.descrizione_listino = "" Then
            MsgBox("Campo descrizione obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
            campi_obbligatori = True
            Exit Function
        End If
    End Function

    ''' <summary>
    ''' Creates listino_vendite with id_listino as its primary key, so a later insert with a
    ''' duplicate id fails and is rolled back. Any failure here, such as the table already existing,
    ''' returns False with no message, unlike the other methods.
    ''' </summary>
    Function crea_tabella() As Boolean

        crea_tabella = False
        Dim cn As OleDbConnection = Nothing
        Try
            query = "CREATE TABLE listino_vendite (id_listino INTEGER PRIMARY KEY,descrizione_listino VARCHAR(50),ricarico DOUBLE)"
            cn = New OleDbConnection
            cn.ConnectionString = stringa_di_connesione
            cn.Open()
            Dim cm As New OleDbCommand(query, cn)
            cm.ExecuteNonQuery()
            cm = Nothing
            cn.Close()
            cn = Nothing
            crea_tabella = True
        Catch ex As Exception
            If cn IsNot Nothing Then cn.Dispose()
            crea_tabella = False
        End Try

    End Function

    ''' <summary>
    ''' Validates, then inserts one row in its own transaction. It returns True and calls
    ''' conferma_inserimento only after the commit. A duplicate id violates the primary key, which
    ''' lands in the catch, rolls back and shows the provider's error text.
    ''' </summary>
    Function inserimento_record(ByVal obj As tabella_listino_vendite) As Boolean
        inserimento_record = False
        If campi_obbligatori(obj) Then
            inserimento_record = False
            Exit Function
        End If
        Dim trans As OleDbTransaction = Nothing
        Dim cn As OleDbConnection = Nothing
        Try
            cn = New OleDbConnection
            cn.ConnectionString = stringa_di_connesione
            cn.Open()
            trans = cn.BeginTransaction
            Dim cmd As New OleDbCommand
            cmd.Connection = cn
            query = "INSERT INTO listino_vendite (id_listino,descrizione_listino,ricarico) VALUES (@id_listino,@descrizione_listino,@ricarico)"
            ' Parameters are added in the order their placeholders appear in the SQL, because OLE
            ' DB binds them by position, not by name.
            aggiungi_parametro(cmd, "@id_listino", OleDbType.Integer, obj.id_listino)
            aggiungi_parametro(cmd, "@descrizione_listino", OleDbType.VarChar, obj.descrizione_listino & "")
            aggiungi_parametro(cmd, "@ricarico", OleDbType.Double, obj.ricarico)
            cmd.CommandText = query
            cmd.Transaction = trans
            cmd.ExecuteNonQuery()
            trans.Commit()
            cmd.Dispose()
            cmd = Nothing
            trans.Dispose()
            trans = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing
            inserimento_record = True
            conferma_inserimento()
        Catch ex As Exception
            ' Rollback happens only when the transaction was begun. A failure at Open leaves trans
            ' as Nothing, and only the connection is disposed.
            If trans IsNot Nothing Then trans.Rollback()
            If cn IsNot Nothing Then cn.Dispose()
            inserimento_record = False
            MsgBox(ex.Message, vbCritical, "Inserimento record")
        End Try
    End Function

    ''' <summary>
    ''' Overwrites description and markup of the row whose id matches. The row count from
    ''' ExecuteNonQuery is not checked, so an id with no row still returns True and shows the
    ''' confirmation.
    ''' </summary>
    Function aggiornamento_record(ByVal obj As tabella_listino_vendite) As Boolean
        aggiornamento_record = False
        If campi_obbligatori(obj) Then
            aggiornamento_record = False
            Exit Function
        End If
        Dim trans As OleDbTransaction = Nothing
        Dim cn As OleDbConnection = Nothing
        Try
            cn = New OleDbConnection
            cn.ConnectionString = stringa_di_connesione
            cn.Open()
            trans = cn.BeginTransaction
            Dim cmd As New OleDbCommand
            cmd.Connection = cn
            query = "UPDATE listino_vendite SET descrizione_listino=@descrizione_listino,ricarico=@ricarico WHERE id_listino=@id_listino"
            ' The id parameter is added last because its placeholder sits last, in the WHERE
            ' clause, and positional binding must follow the SQL order.
            aggiungi_parametro(cmd, "@descrizione_listino", OleDbType.VarChar, obj.descrizione_listino & "")
            aggiungi_parametro(cmd, "@ricarico", OleDbType.Double, obj.ricarico)
            aggiungi_parametro(cmd, "@id_listino", OleDbType.Integer, obj.id_listino)
            cmd.CommandText = query
            cmd.Transaction = trans
            cmd.ExecuteNonQuery()
            trans.Commit()
            cmd.Dispose()
            cmd = Nothing
            trans.Dispose()
            trans = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing
            aggiornamento_record = True
            conferma_aggiornamento()
        Catch ex As Exception
            If trans IsNot Nothing Then trans.Rollback()
            If cn IsNot Nothing Then cn.Dispose()
            aggiornamento_record = False
            MsgBox(ex.Message, vbCritical, "Aggiornamento record")
        End Try
    End Function

    ''' <summary>
    ''' Performs the same update as aggiornamento_record. Then, for list ids 1 to 9, it recomputes
    ''' the matching column pz1 to pz9 of every row in articoli from prezzo_acquisto_netto. Both
    ''' statements share one transaction, so the list row and the article prices commit or roll back
    ''' together. Any other id only updates the list row.
    ''' </summary>
    Function aggiornamento_articoli_listino(ByVal obj As tabella_listino_vendite) As Boolean
        aggiornamento_articoli_listino = False
        If campi_obbligatori(obj) Then
            aggiornamento_articoli_listino = False
            Exit Function
        End If
        Dim trans As OleDbTransaction = Nothing
        Dim cn As OleDbConnection = Nothing
        Try
            cn = New OleDbConnection
            cn.ConnectionString = stringa_di_connesione
            cn.Open()
            trans = cn.BeginTransaction
            Dim cmd As New OleDbCommand
            cmd.Connection = cn
            query = "UPDATE listino_vendite SET descrizione_listino=@descrizione_listino,ricarico=@ricarico WHERE id_listino=@id_listino"
            aggiungi_parametro(cmd, "@descrizione_listino", OleDbType.VarChar, obj.descrizione_listino & "")
            aggiungi_parametro(cmd, "@ricarico", OleDbType.Double, obj.ricarico)
            aggiungi_parametro(cmd, "@id_listino", OleDbType.Integer, obj.id_listino)
            cmd.CommandText = query
            cmd.Transaction = trans
            cmd.ExecuteNonQuery()
            ' The list id picks the target column; for example, id 3 rewrites pz3. The UPDATE has
            ' no WHERE clause, so every article is repriced.
            Select Case obj.id_listino
                Case 1
                    Dim moltiplicativo As Double
                    ' Converts the markup percentage to a multiplier. ricarico 25 gives (100 + 25)
                    ' / 100 = 1.25, so a net purchase price of 80 becomes 100. ricarico -10 gives
                    ' 0.9, and ricarico 0 leaves the price equal to cost.
                    moltiplicativo = (100 + obj.ricarico) / 100
                    Dim cm As New OleDbCommand
                    cm.Connection = cn
                    ' Enlisting in the open transaction is required. A command on a connection
                    ' with a pending local transaction must carry that transaction, or
                    ' ExecuteNonQuery throws.
                    cm.Transaction = trans
                    query = "UPDATE articoli SET pz1=(prezzo_acquisto_netto * @moltiplicativo)"
                    cm.Parameters.AddWithValue("@moltiplicativo", moltiplicativo)
                    cm.CommandText = query
                    cm.ExecuteNonQuery()
                Case 2
                    Dim moltiplicativo As Double
                    moltiplicativo = (100 + obj.ricarico) / 100

                    Dim cm As New OleDbCommand
                    cm.Connection = cn
                    cm.Transaction = trans
                    query = "UPDATE articoli SET pz2=(prezzo_acquisto_netto * @moltiplicativo)"
                    cm.Parameters.AddWithValue("@moltiplicativo", moltiplicativo)
                    cm.CommandText = query
                    cm.ExecuteNonQuery()
                Case 3
                    Dim moltiplicativo As Double
                    moltiplicativo = (100 + obj.ricarico) / 100

                    Dim cm As New OleDbCommand
                    cm.Connection = cn
                    cm.Transaction = trans
                    query = "UPDATE articoli SET pz3=(prezzo_acquisto_netto * @moltiplicativo)"
                    cm.Parameters.AddWithValue("@moltiplicativo", moltiplicativo)
                    cm.CommandText = query
                    cm.ExecuteNonQuery()
                Case 4
                    Dim moltiplicativo As Double
                    moltiplicativo = (100 + obj.ricarico) / 100

                    Dim cm As New OleDbCommand
                    cm.Connection = cn
                    cm.Transaction = trans
                    query = "UPDATE articoli SET pz4=(prezzo_acquisto_netto * @moltiplicativo)"
                    cm.Parameters.AddWithValue("@moltiplicativo", moltiplicativo)
                    cm.CommandText = query
                    cm.ExecuteNonQuery()
                Case 5
                    Dim moltiplicativo As Double
                    moltiplicativo = (100 + obj.ricarico) / 100

                    Dim cm As New OleDbCommand
                    cm.Connection = cn
                    cm.Transaction = trans
                    query = "UPDATE articoli SET pz5=(prezzo_acquisto_netto * @moltiplicativo)"
                    cm.Parameters.AddWithValue("@moltiplicativo", moltiplicativo)
                    cm.CommandText = query
                    cm.ExecuteNonQuery()
                Case 6
                    Dim moltiplicativo As Double
                    moltiplicativo = (100 + obj.ricarico) / 100

                    Dim cm As New OleDbCommand
                    cm.Connection = cn
                    cm.Transaction = trans
                    query = "UPDATE articoli SET pz6=(prezzo_acquisto_netto * @moltiplicativo)"
                    cm.Parameters.AddWithValue("@moltiplicativo", moltiplicativo)
                    cm.CommandText = query
                    cm.ExecuteNonQuery()
                Case 7
                    Dim moltiplicativo As Double
                    moltiplicativo = (100 + obj.ricarico) / 100

                    Dim cm As New OleDbCommand
                    cm.Connection = cn
                    cm.Transaction = trans
                    query = "UPDATE articoli SET pz7=(prezzo_acquisto_netto * @moltiplicativo)"
                    cm.Parameters.AddWithValue("@moltiplicativo", moltiplicativo)
                    cm.CommandText = query
                    cm.ExecuteNonQuery()
                Case 8
                    Dim moltiplicativo As Double
                    moltiplicativo = (100 + obj.ricarico) / 100

                    Dim cm As New OleDbCommand
                    cm.Connection = cn
                    cm.Transaction = trans
                    query = "UPDATE articoli SET pz8=(prezzo_acquisto_netto * @moltiplicativo)"
                    cm.Parameters.AddWithValue("@moltiplicativo", moltiplicativo)
                    cm.CommandText = query
                    cm.ExecuteNonQuery()
                Case 9
                    Dim moltiplicativo As Double
                    moltiplicativo = (100 + obj.ricarico) / 100

                    Dim cm As New OleDbCommand
                    cm.Connection = cn
                    cm.Transaction = trans
                    query = "UPDATE articoli SET pz9=(prezzo_acquisto_netto * @moltiplicativo)"
                    cm.Parameters.AddWithValue("@moltiplicativo", moltiplicativo)
                    cm.CommandText = query
                    cm.ExecuteNonQuery()
            End Select
            ' The commit comes only after the price recompute, so a failure in the articoli update
            ' also undoes the list change.
            trans.Commit()
            cmd.Dispose()
            cmd = Nothing
            trans.Dispose()
            trans = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing
            aggiornamento_articoli_listino = True
            conferma_aggiornamento()
        Catch ex As Exception
            If trans IsNot Nothing Then trans.Rollback()
            If cn IsNot Nothing Then cn.Dispose()
            aggiornamento_articoli_listino = False
            MsgBox(ex.Message, vbCritical, "Aggiornamento record")
        End Try
    End Function

    ''' <summary>
    ''' Asks for confirmation first, and any answer other than No proceeds. No field check runs and
    ''' the row count is ignored, so an id with no row still returns True. Unlike insert and update,
    ''' no confirmation helper is called afterwards.
    ''' </summary>
    Function elimina_record(ByVal obj As tabella_listino_vendite) As Boolean
        elimina_record = False
        Dim risposta As Integer = MsgBox("Sei sicuro di voler eliminare il record selezionato", vbYesNo, titolo_libreria)
        If risposta = vbNo Then
            elimina_record = False
            Exit Function
        End If
        Dim trans As OleDbTransaction = Nothing
        Dim cn As OleDbConnection = Nothing
        Try
            cn = New OleDbConnection
            cn.ConnectionString = stringa_di_connesione
            cn.Open()
            trans = cn.BeginTransaction
            Dim cmd As New OleDbCommand
            cmd.Connection = cn
            query = "DELETE FROM listino_vendite  WHERE id_listino=@id_listino"
            aggiungi_parametro(cmd, "@id_listino", OleDbType.Integer, obj.id_listino)
            cmd.CommandText = query
            cmd.Transaction = trans
            cmd.ExecuteNonQuery()
            trans.Commit()
            cmd.Dispose()
            cmd = Nothing
            trans.Dispose()
            trans = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing
            elimina_record = True
        Catch ex As Exception
            If trans IsNot Nothing Then trans.Rollback()
            If cn IsNot Nothing Then cn.Dispose()
            elimina_record = False
            MsgBox(ex.Message, vbCritical, "Elimina record")
        End Try

    End Function

    ''' <summary>
    ''' Reads every row of listino_vendite in whatever order the provider returns them, since there
    ''' is no ORDER BY. It returns Nothing, not an empty list, both when the table is empty and
    ''' after an error, so callers must test for Nothing.
    ''' </summary>
    Function elenco_record() As List(Of tabella_listino_vendite)
        elenco_record = Nothing
        Dim cn As OleDbConnection = Nothing
        Dim dr As OleDbDataReader = Nothing
        Try
            query = "SELECT id_listino,descrizione_listino,ricarico FROM listino_vendite "
            cn = New OleDbConnection
            cn.ConnectionString = stringa_di_connesione
            cn.Open()
            Dim cmd As New OleDbCommand
            cmd.Connection = cn
            cmd.CommandText = query
            dr = cmd.ExecuteReader
            If dr.HasRows Then
                elenco_record = New List(Of tabella_listino_vendite)
                While dr.Read
                    Dim obj As New tabella_listino_vendite
                    With obj
                        ' A NULL id or ricarico fails the assignment and sends control to the
                        ' catch. A NULL description becomes an empty string through ToString.
                        .id_listino = dr("id_listino")
                        .descrizione_listino = dr("descrizione_listino").ToString
                        .ricarico = dr("ricarico")
                    End With
                    elenco_record.Add(obj)
                    obj = Nothing
                End While
            End If
            dr.Close()
            dr = Nothing
            cmd.Dispose()
            cmd = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing
        Catch ex As Exception
            If dr IsNot Nothing Then dr.Close()
            If cn IsNot Nothing Then cn.Dispose()
            MsgBox(ex.Message, vbCritical, "Errore elenco record")
            elenco_record = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Looks up the row matching obj.id_listino; only that property of the argument is read. It
    ''' returns a new object built from the row, or Nothing when no row matches or on error. The
    ''' primary key allows at most one match, so a single Read is enough.
    ''' </summary>
    Function dettagli_record(ByVal obj As tabella_listino_vendite) As tabella_listino_vendite
        dettagli_record = Nothing
        Dim cn As OleDbConnection = Nothing
        Dim dr As OleDbDataReader = Nothing
        Try
            query = "SELECT id_listino,descrizione_listino,ricarico FROM listino_vendite  WHERE id_listino=@id_listino"
            cn = New OleDbConnection
            cn.ConnectionString = stringa_di_connesione
            cn.Open()
            Dim cmd As New OleDbCommand
            aggiungi_parametro(cmd, "@id_listino", OleDbType.Integer, obj.id_listino)
            cmd.Connection = cn
            cmd.CommandText = query
            dr = cmd.ExecuteReader
            If dr.HasRows Then
                dr.Read()
                Dim ob As New tabella_listino_vendite
                With ob
                    .id_listino = dr("id_listino")
                    .descrizione_listino = dr("descrizione_listino").ToString
                    .ricarico = dr("ricarico")
                End With
                dettagli_record = ob
                ob = Nothing
            End If
            dr.Close()
            dr = Nothing
            cmd.Dispose()
            cmd = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing
        Catch ex As Exception
            If dr IsNot Nothing Then dr.Close()
            If cn IsNot Nothing Then cn.Dispose()
            MsgBox(ex.Message, vbCritical, "Errore dettagli record")
            dettagli_record = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Hands out the next number from the counter row of indici with idindice 26. It reads
    ''' numeroindice, adds one, writes it back and returns the new value, all in one transaction so
    ''' the read and the write commit together. It returns -1 on any failure, including a missing
    ''' row: Read then returns False and reading the column throws.
    ''' </summary>
    Function contatore_record() As Integer
        Dim trans As OleDbTransaction = Nothing
        Dim cn As OleDbConnection = Nothing
        Dim dr As OleDbDataReader = Nothing
        Try
            contatore_record = -1
            cn = New OleDbConnection
            cn.ConnectionString = stringa_di_connesione
            cn.Open()
            trans = cn.BeginTransaction
            Dim cmd As New OleDbCommand
            query = "SELECT * FROM indici WHERE idindice=26"
            cmd.Connection = cn
            cmd.CommandText = query
            cmd.Transaction = trans
            dr = cmd.ExecuteReader
            Dim num As Integer = 0
            dr.Read()
            num = dr("numeroindice")
            num = num + 1
            ' The reader is closed before the UPDATE runs, because a connection with an open data
            ' reader cannot execute another command.
            dr.Close()
            dr = Nothing
            Dim cmd2 As New OleDbCommand
            query = "UPDATE indici SET numeroindice=@numeroindice WHERE idindice=26"
            cmd2.Parameters.AddWithValue("@numeroindice", num)
            cmd2.Connection = cn
            cmd2.CommandText = query
            cmd2.Transaction = trans
            cmd2.ExecuteNonQuery()
            cmd.Dispose()
            cmd = Nothing
            cmd2.Dispose()
            cmd2 = Nothing
            ' The commit happens before num is returned, so a number is handed out only once its
            ' increment is stored. For example, numeroindice 41 becomes 42 and 42 is returned.
            trans.Commit()
            trans.Dispose()
            trans = Nothing
            cn.Dispose()
            cn.Close()
            cn = Nothing
            contatore_record = num
        Catch ex As Exception
            If dr IsNot Nothing Then dr.Close()
            If trans IsNot Nothing Then
                trans.Rollback()
                trans.Dispose()
            End If
            trans = Nothing
            If cn IsNot Nothing Then cn.Dispose()
            MsgBox(ex.Message, vbCritical, "Contatore record")
            contatore_record = -1
        End Try
    End Function

End Class
