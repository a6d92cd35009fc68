''' <summary>
''' Reads and writes rows of the sottoimballo table over OleDb, each row linked to a parent by
''' fk_idimballo. crea_tabella builds the table and registers index entry 62 with a starting number
''' of 0. contatore_record hands out the next number from that entry, and inserimento_record rejects
''' the -1 that it returns on failure. Insert, update, delete and the counter each open their own
''' connection and run their statements in a transaction, committing on success and rolling back in
''' the catch. Validation failures and errors are shown to the user in message boxes and reach
''' callers as False, Nothing or -1.
''' </summary>
Public Class manager_tabella_sottoimballi

    ''' <summary>
    ''' Every method shares this field and overwrites it before running a statement, so it only
    ''' holds the last SQL text built.
    ''' </summary>
    Dim query As String
    Dim stringa_di_connesione As String

    ''' <summary>
    ''' The connection string is kept so that each method can open a fresh connection with it;
    ''' nothing is opened here.
    ''' </summary>
    Public Sub New(connection_string As String)
        stringa_di_connesione = connection_string
    End Sub

    ''' <summary>
    ''' Returns True only if both the CREATE TABLE and the index registration finish without an
    ''' exception; any failure returns False with no message. If the table already exists the CREATE
    ''' throws, so the index entry is not inserted a second time.
    ''' </summary>
    Public Function crea_tabella() As Boolean
        Dim ris As Boolean = False
        Dim tabella_indice As tabella_indici
        Dim manager_t_indici As manager_tabella_indici

        Try
            query = "CREATE TABLE sottoimballo (" +
                    "id_sottoimballo INTEGER PRIMARY KEY," +
                    "fk_idimballo INTEGER," +
                    "descrizione_sottoim VARCHAR(50)," +
                    "qtanetta_sottoim DOUBLE," +
                    "qtalorda_sottoim DOUBLE)"

            Dim con As New OleDb.OleDbConnection
            con.ConnectionString = stringa_di_connesione
            con.Open()

            Dim cmd As New OleDb.OleDbCommand(query, con)
            cmd.ExecuteNonQuery()
            cmd = Nothing

            ' Registers entry 62, the same id that contatore_record reads and increments; because
            ' numero starts at 0, the first counter call returns 1.
            tabella_indice = New tabella_indici
            With tabella_indice
                .id = 62
                .tabella = "sottoimballo"
                .numero = 0
                .anno = 2019
                .contatore_per_anno = False
            End With
            manager_t_indici = New manager_tabella_indici(stringa_di_connesione)
            manager_t_indici.inserimento_record(tabella_indice)
            tabella_indice = Nothing
            manager_t_indici = Nothing

            con.Close()
            con = Nothing

            ris = True
        Catch ex As Exception
            ris = False
        End Try

        Return ris
    End Function

    ''' <summary>
    ''' Returns True when a required field is missing, so True means the record must be rejected. An
    ''' id of 0, which is also the value of a new tabella_sottoimballi, fails first. A description
    ''' that is empty or Nothing fails next, because VB string equality treats Nothing as equal to
    ''' an empty string.
    ''' </summary>
    Private Function campi_obbligatori(obj As tabella_sottoimballi) As Boolean
        Dim ris As Boolean = False

        If obj.id_sottoimballo = 0 Then
            MsgBox("Campo id obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
            ris = True
            Return ris
        Else

            If obj.descrizione_sotto_imballo = "" Then
                MsgBox("Campo descrizione obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
                ris = True
                Return ris
            Else
                Return ris

            End If
        End If
    End Function

    ''' <summary>
    ''' Validates the record, checks the id against the counter's failure value, asks verifica_id
    ''' about it, then inserts the row in one transaction; returns True only when the commit
    ''' succeeds.
    ''' </summary>
    Public Function inserimento_record(obj As tabella_sottoimballi) As Boolean

        Dim ris As Boolean = False

        If campi_obbligatori(obj) = True Then
            ris = False
            Return ris
        End If

        'controllo il contatore, deve essere maggiore di 0
        If obj.id_sottoimballo = -1 Then
            ' -1 is the value contatore_record returns when it fails, so a record numbered from a
            ' failed counter call stops here.
            MsgBox("Errore contatore", MsgBoxStyle.Critical, "DrateZo")
            Return False
        End If

        Dim transazione As OleDb.OleDbTransaction = Nothing

        Try
            Dim con As New OleDb.OleDbConnection
            con.ConnectionString = stringa_di_connesione
            con.Open()

            transazione = con.BeginTransaction()

            Dim cmd As New OleDb.OleDbCommand
            cmd.Connection = con

            query = "INSERT INTO sottoimballo (id_sottoimballo,fk_idimballo,descrizione_sottoim,qtanetta_sottoim,qtalorda_sottoim) VALUES (@id_sottoimballo,fk_idimballo,descrizione_sottoim,qtanetta_sottoim,qtalorda_sottoim)"

            ' verifica_id runs on the open connection and transaction; a False result aborts with
            ' the duplicate-index message before any parameter is added.
            If verifica_id("sottoimballo", "id_sottoimballo", "", obj.id_sottoimballo, 0, con, transazione) = False Then
                MsgBox("Indice già inserito", MsgBoxStyle.Critical, "DrateZo")
                transazione = Nothing
                con.Close()
                con = Nothing
                Return False
            End If

            aggiungi_parametro(cmd, "@id_sottoimballo", OleDb.OleDbType.Integer, obj.id_sottoimballo)
            aggiungi_parametro(cmd, "@fk_idimballo", OleDb.OleDbType.Integer, obj.fk_imballo)
            ' Appending an empty string turns a Nothing description into an empty string before it
            ' is bound.
            aggiungi_parametro(cmd, "@descrizione_sottoim", OleDb.OleDbType.VarChar, obj.descrizione_sotto_imballo + "")
            aggiungi_parametro(cmd, "@qtanetta_sottoim", OleDb.OleDbType.Double, obj.peso_netto)
            aggiungi_parametro(cmd, "@qtalorda_sottoim", OleDb.OleDbType.Double, obj.peso_lordo)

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

            ris = True

            conferma_inserimento()

        Catch ex As Exception
            ' transazione stays Nothing when the failure happens before BeginTransaction, for
            ' example when the connection cannot open, so the rollback is skipped.
            If transazione IsNot Nothing Then
                transazione.Rollback()
            End If
            ris = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try

        Return ris
    End Function

    ''' <summary>
    ''' Updates every column except the key for the row matching id_sottoimballo, after the same
    ''' required-field check as insert; there is no counter check or duplicate check.
    ''' </summary>
    Public Function aggiornamento_record(obj As tabella_sottoimballi) As Boolean

        Dim ris As Boolean = False

        If campi_obbligatori(obj) = True Then
            ris = False
            Return ris
        End If

        Dim transazione As OleDb.OleDbTransaction = Nothing

        Try
            Dim con As New OleDb.OleDbConnection
            con.ConnectionString = stringa_di_connesione
            con.Open()

            transazione = con.BeginTransaction()

            Dim cmd As New OleDb.OleDbCommand
            cmd.Connection = con

            query = "UPDATE sottoimballo SET fk_idimballo=@fk_idimballo,descrizione_sottoim=@descrizione_sottoim,qtanetta_sottoim=@qtanetta_sottoim,qtalorda_sottoim=@qtalorda_sottoim WHERE id_sottoimballo=@id_sottoimballo"

            ' Parameters are added in the order their placeholders appear in the statement, SET
            ' columns first and the key last, because OleDb binds parameters by position rather
            ' than by name.
            aggiungi_parametro(cmd, "@fk_idimballo", OleDb.OleDbType.Integer, obj.fk_imballo)
            aggiungi_parametro(cmd, "@descrizione_sottoim", OleDb.OleDbType.VarChar, obj.descrizione_sotto_imballo + "")
            aggiungi_parametro(cmd, "@qtanetta_sottoim", OleDb.OleDbType.Double, obj.peso_netto)
            aggiungi_parametro(cmd, "@qtalorda_sottoim", OleDb.OleDbType.Double, obj.peso_lordo)
            aggiungi_parametro(cmd, "@id_sottoimballo", OleDb.OleDbType.Integer, obj.id_sottoimballo)

            cmd.CommandText = query
            cmd.Transaction = transazione
            ' An id with no matching row affects zero rows without throwing, and the method still
            ' returns True.
            cmd.ExecuteNonQuery()

            transazione.Commit()

            cmd.Dispose()
            cmd = Nothing

            transazione.Dispose()
            transazione = Nothing

            con.Close()
            con.Dispose()
            con = Nothing

            ris = True

            conferma_aggiornamento()

        Catch ex As Exception
            If transazione IsNot Nothing Then
                transazione.Rollback()
            End If
            ris = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try

        Return ris
    End Function

    ''' <summary>
    ''' Asks for confirmation before deleting and reads only the id from obj. Like the update, it
    ''' returns True even when no row had that id.
    ''' </summary>
    Public Function elimina_record(obj As tabella_sottoimballi) As Boolean

        Dim ris As Boolean = False

        ' MsgBox returns the button pressed; with YesNo only No stops here, and Yes goes on to the
        ' delete.
        Dim scelta As Integer = MsgBox("Sei sicuro di voler eliminare il record selezionato", MsgBoxStyle.YesNo, titolo_libreria)

        If scelta = MsgBoxResult.No Then
            ris = False
            Return ris
        End If

        Dim transazione As OleDb.OleDbTransaction = Nothing

        Try
            Dim con As New OleDb.OleDbConnection
            con.ConnectionString = stringa_di_connesione
            con.Open()

            transazione = con.BeginTransaction()

            Dim cmd As New OleDb.OleDbCommand
            cmd.Connection = con

            query = "DELETE FROM sottoimballo  WHERE id_sottoimballo=@id_sottoimballo"

            aggiungi_parametro(cmd, "@id_sottoimballo", OleDb.OleDbType.Integer, obj.id_sottoimballo)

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

            ris = True

        Catch ex As Exception
            If transazione IsNot Nothing Then
                transazione.Rollback()
            End If
            ris = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try

        Return ris
    End Function

    ''' <summary>
    ''' Lists sub-rows whose fk_idimballo equals obj.fk_imballo; only that property of obj is read.
    ''' Returns Nothing both when no row matches and on error, so callers cannot tell the two cases
    ''' apart from the result.
    ''' </summary>
    Public Function elenco_record(obj As tabella_sottoimballi) As List(Of tabella_sottoimballi)
        Dim listaGenerica As List(Of tabella_sottoimballi) = Nothing

        Try

            ' The integer is concatenated into the SQL text as its digits; for example, fk_imballo
            ' 7 gives WHERE fk_idimballo=7.
            query = "SELECT id_sottoimballo,fk_idimballo,descrizione_sottoim,qtanetta_sottoim,qtalorda_sottoim FROM sottoimballo WHERE fk_idimballo=" & obj.fk_imballo

            Dim con As New OleDb.OleDbConnection
            con.ConnectionString = stringa_di_connesione
            con.Open()

            Dim cmd As New OleDb.OleDbCommand
            cmd.Connection = con
            cmd.CommandText = query

            Dim dr As OleDb.OleDbDataReader = cmd.ExecuteReader()

            If dr.HasRows = True Then
                ' The list is created only when rows exist, so an empty result comes back as
                ' Nothing rather than as an empty list.
                listaGenerica = New List(Of tabella_sottoimballi)
                While dr.Read() = True
                    Dim sottoimballo As tabella_sottoimballi = New tabella_sottoimballi

                    With sottoimballo
                        .id_sottoimballo = dr.Item("id_sottoimballo")
                        .fk_imballo = dr.Item("fk_idimballo")
                        ' ToString turns a DBNull description into an empty string. The numeric
                        ' columns are converted implicitly, so a DBNull in one of them throws and
                        ' the method returns Nothing.
                        .descrizione_sotto_imballo = dr.Item("descrizione_sottoim").ToString
                        .peso_netto = dr.Item("qtanetta_sottoim")
                        .peso_lordo = dr.Item("qtalorda_sottoim")
                    End With

                    listaGenerica.Add(sottoimballo)
                    sottoimballo = Nothing
                End While
            End If

            dr.Close()
            dr = Nothing

            cmd.Dispose()
            cmd = Nothing

            con.Close()
            con.Dispose()
            con = Nothing
        Catch Ex As Exception
            MsgBox(Ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Return Nothing
        End Try

        Return listaGenerica
    End Function

    ''' <summary>
    ''' Looks up one row by obj.id_sottoimballo and returns a new object filled from it, or Nothing
    ''' when no row matches or an error occurs.
    ''' </summary>
    Public Function dettagli_record(obj As tabella_sottoimballi) As tabella_sottoimballi
        Dim sottoimballo As tabella_sottoimballi = Nothing

        Try
            query = "SELECT id_sottoimballo,fk_idimballo,descrizione_sottoim,qtanetta_sottoim,qtalorda_sottoim FROM sottoimballo  WHERE id_sottoimballo=@id_sottoimballo"

            Dim con As New OleDb.OleDbConnection
            con.ConnectionString = stringa_di_connesione
            con.Open()

            Dim cmd As New OleDb.OleDbCommand
            aggiungi_parametro(cmd, "@id_sottoimballo", OleDb.OleDbType.Integer, obj.id_sottoimballo)
            cmd.Connection = con
            cmd.CommandText = query

            Dim dr As OleDb.OleDbDataReader = cmd.ExecuteReader()

            If dr.HasRows = True Then

                ' Only the first row is read; id_sottoimballo is the primary key, so at most one
                ' row can match.
                dr.Read()
                sottoimballo = New tabella_sottoimballi

                With sottoimballo
                    .id_sottoimballo = dr.Item("id_sottoimballo")
                    .fk_imballo = dr.Item("fk_idimballo")
                    .descrizione_sotto_imballo = dr.Item("descrizione_sottoim").ToString
                    .peso_netto = dr.Item("qtanetta_sottoim")
                    .peso_lordo = dr.Item("qtalorda_sottoim")
                End With
            End If

            dr.Close()
            dr = Nothing

            cmd.Dispose()
            cmd = Nothing

            con.Close()
            con.Dispose()
            con = Nothing
        Catch Ex As Exception
            MsgBox(Ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Return Nothing
        End Try

        Return sottoimballo
    End Function

    ''' <summary>
    ''' Reads numeroindice of index entry 62, adds one, writes it back and returns the new value.
    ''' Both statements share one transaction, so a failure rolls back the update. For example, a
    ''' stored 5 becomes 6 and 6 is returned; any failure returns -1.
    ''' </summary>
    Public Function contatore_record() As Integer
        Dim ris As Integer

        Dim transazione As OleDb.OleDbTransaction = Nothing
        Dim cmd, cmd1 As OleDb.OleDbCommand

        Try
            ris = -1

            'apro connessione
            Dim con As New OleDb.OleDbConnection
            con.ConnectionString = stringa_di_connesione
            con.Open()

            transazione = con.BeginTransaction

            cmd = New OleDb.OleDbCommand
            query = "SELECT * FROM indici WHERE idindice=62"

            cmd.Connection = con
            cmd.CommandText = query
            cmd.Transaction = transazione

            Dim dr As OleDb.OleDbDataReader = cmd.ExecuteReader

            Dim numeratore As Integer = 0

            dr.Read()
            ' If entry 62 does not exist, Read returns False and reading the item throws, so the
            ' method ends in the catch and returns -1.
            numeratore = dr.Item("numeroindice")

            numeratore += 1

            dr.Close()
            dr = Nothing

            cmd1 = New OleDb.OleDbCommand
            ' The new number is concatenated as text, for example UPDATE indici SET numeroindice=6
            ' WHERE idindice=62.
            query = "UPDATE indici SET numeroindice=" & numeratore & " WHERE idindice=62"

            cmd1.Connection = con
            cmd1.CommandText = query
            cmd1.Transaction = transazione

            cmd1.ExecuteNonQuery()

            cmd.Dispose()
            cmd = Nothing

            cmd1.Dispose()
            cmd1 = Nothing

            transazione.Commit()

            transazione.Dispose()
            transazione = Nothing

            con.Dispose()
            con.Close()
            con = Nothing

            ris = numeratore

        Catch ex As Exception
            If transazione IsNot Nothing Then
                transazione.Rollback()
                transazione.Dispose()
            End If
            transazione = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            ris = -1
        End Try

        Return ris
    End Function

End Class
