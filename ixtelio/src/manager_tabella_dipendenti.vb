''' <summary>
''' Manages the anagrafica_dipendenti table through OLE DB. It can create the table, insert, update
''' and delete rows, list all rows, fetch one row by id, and hand out the next id from a counter row
''' in the indici table. Each data method builds its own connection from the string given to the
''' constructor and closes it again, so no connection is kept between calls. New ids come from
''' contatore_record, which returns -1 on failure; inserimento_record takes the id as given and
''' rejects only that -1. Most methods catch errors, show the exception message in a message box and
''' return False, -1 or Nothing instead of rethrowing.
''' </summary>
Public Class manager_tabella_dipendenti
    ''' <summary>
    ''' Scratch holder for the SQL text. Every method assigns it before use, so no method depends on
    ''' the value another one left behind.
    ''' </summary>
    Dim query As String
    ''' <summary>
    ''' Set only by the constructor. Each method creates a fresh OleDbConnection from it instead of
    ''' sharing one open connection.
    ''' </summary>
    Dim stringa_di_connesione As String

    Sub New(ByVal connection_string As String)

        stringa_di_connesione = connection_string

    End Sub

    ''' <summary>
    ''' Creates the table and then registers its counter row 54 in indici through
    ''' manager_tabella_indici, so contatore_record later has a row to read. It returns True only if
    ''' both steps ran without an exception. Open is called before the Try, so a failure to connect
    ''' reaches the caller as an exception rather than as False.
    ''' </summary>
    Function crea_tabella() As Boolean
        Dim valore_ritorno As Boolean = False

        Dim conn As New System.Data.OleDb.OleDbConnection
        conn.ConnectionString = stringa_di_connesione
        conn.Open()

        Try


            ' id_dip is a plain INTEGER with no key or auto-increment, so ids must be supplied by
            ' the caller, normally from contatore_record. ore_dip is a DATE column like the two
            ' real dates, which is why insert and update pass it through the same IsDate test.
            query = "CREATE TABLE anagrafica_dipendenti (id_dip INTEGER ,denominazione_dip VARCHAR(250),tel_dip VARCHAR(50),cell_dip VARCHAR(50),email_dip VARCHAR(250),banca_dip VARCHAR(250),iban_dip VARCHAR(50),bic_dip VARCHAR(50),ore_dip DATE,datainiz_dip DATE,datafin_dip DATE)"

            Dim cmd As New System.Data.OleDb.OleDbCommand(query, conn)

            cmd.ExecuteNonQuery()

            cmd = Nothing

            ' The connection is closed before the counter row is written, since
            ' manager_tabella_indici is built from the same connection string and works with its
            ' own connection.
            conn.Close()
            conn = Nothing

            Dim riga_indice As New tabella_indici

            With riga_indice
                ' Row 54 is the same id hard-coded in the SELECT and UPDATE of contatore_record.
                ' Changing it here without changing it there leaves the counter pointing at a
                ' different row.
                .id = 54
                .tabella = "anagrafica_dipendenti"
                ' The counter starts at 0. contatore_record returns the stored value plus one, so
                ' a fresh counter of 0 gives 1 as the first id.
                .numero = 0
                .anno = 2019
                .contatore_per_anno = False
            End With

            Dim manager As New manager_tabella_indici(stringa_di_connesione)

            manager.inserimento_record(riga_indice)

            riga_indice = Nothing
            manager = Nothing

            valore_ritorno = True

        Catch ex As Exception
            ' Reached if the CREATE TABLE fails, for example because the table already exists, or
            ' if the counter row insert throws. The result stays False.
            valore_ritorno = False
            conn.Close()
            conn = Nothing
        End Try

        Return valore_ritorno

    End Function

    ''' <summary>
    ''' Inserts one employee row inside a transaction and returns True after commit. Errors are
    ''' rolled back, shown in a message box and reported as False.
    ''' </summary>
    Function inserimento_record(ByVal obj As tabella_dipendenti) As Boolean
        Dim result As Boolean = False

        ' -1 is the failure value of contatore_record. This check stops a row with that id before
        ' any connection is opened.
        If obj.id = -1 Then

            MsgBox("Errore contatore", MsgBoxStyle.Critical, "DrateZo")

            Return False
        End If

        Dim trans As System.Data.OleDb.OleDbTransaction = Nothing
        Dim connessione As System.Data.OleDb.OleDbConnection = Nothing
        Try

            connessione = New System.Data.OleDb.OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()

            ' The command is enlisted in this transaction further down. A failing ExecuteNonQuery
            ' is therefore undone by the Rollback in the Catch.
            trans = connessione.BeginTransaction()

            Dim comando_inserimento As New System.Data.OleDb.OleDbCommand
            comando_inserimento.Connection = connessione

            ' OLE DB binds parameters by position, not by name. The @ names serve only as
            ' placeholders, and the order of the aggiungi_parametro and AddWithValue calls below
            ' must follow this column list exactly.
            query = "INSERT INTO anagrafica_dipendenti (id_dip,denominazione_dip,tel_dip,cell_dip,email_dip,banca_dip,iban_dip,bic_dip,ore_dip,datainiz_dip,datafin_dip) " _
                & "VALUES (@id_dip,@denominazione_dip,@tel_dip,@cell_dip,@email_dip,@banca_dip,@iban_dip,@bic_dip,@ore_dip,@datainiz_dip,@datafin_dip)"

            ' The id is added first because @id_dip is the first placeholder. Reordering these
            ' calls would shift every value into the wrong column.
            aggiungi_parametro(comando_inserimento, "@id_dip", System.Data.OleDb.OleDbType.Integer, obj.id)
            ' Concatenating with "" turns a Nothing property into an empty string. A missing text
            ' field is therefore stored as "" rather than NULL.
            aggiungi_parametro(comando_inserimento, "@denominazione_dip", System.Data.OleDb.OleDbType.VarChar, obj.denominazione & "")
            aggiungi_parametro(comando_inserimento, "@tel_dip", System.Data.OleDb.OleDbType.VarChar, obj.telefono & "")
            aggiungi_parametro(comando_inserimento, "@cell_dip", System.Data.OleDb.OleDbType.VarChar, obj.cellulare & "")
            aggiungi_parametro(comando_inserimento, "@email_dip", System.Data.OleDb.OleDbType.VarChar, obj.email & "")
            aggiungi_parametro(comando_inserimento, "@banca_dip", System.Data.OleDb.OleDbType.VarChar, obj.banca & "")
            aggiungi_parametro(comando_inserimento, "@iban_dip", System.Data.OleDb.OleDbType.VarChar, obj.iban & "")
            aggiungi_parametro(comando_inserimento, "@bic_dip", System.Data.OleDb.OleDbType.VarChar, obj.bic & "")

            ' Only values IsDate accepts are passed as Date. Anything else, such as Nothing or an
            ' unparsable string, is stored as DBNull in that position, so the placeholder count
            ' stays the same.
            If IsDate(obj.ore_lavorative) Then
                aggiungi_parametro(comando_inserimento, "@ore_dip", System.Data.OleDb.OleDbType.Date, obj.ore_lavorative)
            Else
                comando_inserimento.Parameters.AddWithValue("@ore_dip", DBNull.Value)
            End If

            If IsDate(obj.data_inizio) Then
                aggiungi_parametro(comando_inserimento, "@datainiz_dip", System.Data.OleDb.OleDbType.Date, obj.data_inizio)
            Else
                comando_inserimento.Parameters.AddWithValue("@datainiz_dip", DBNull.Value)
            End If

            If IsDate(obj.data_fine) Then
                aggiungi_parametro(comando_inserimento, "@datafin_dip", System.Data.OleDb.OleDbType.Date, obj.data_fine)
            Else
                comando_inserimento.Parameters.AddWithValue("@datafin_dip", DBNull.Value)
            End If

            comando_inserimento.CommandText = query
            comando_inserimento.Transaction = trans
            comando_inserimento.ExecuteNonQuery()

            ' The commit happens before the command, transaction and connection are disposed.
            ' Disposing an uncommitted transaction would discard the insert.
            trans.Commit()

            comando_inserimento.Dispose()
            comando_inserimento = Nothing

            trans.Dispose()
            trans = Nothing

            connessione.Close()
            connessione.Dispose()
            connessione = Nothing

            result = True

            ' Runs only on the success path, after the row is committed and the connection closed.
            conferma_inserimento()
        Catch ex As Exception
            ' trans is still Nothing if opening the connection failed, so Rollback is attempted
            ' only once a transaction exists.
            If trans IsNot Nothing Then
                trans.Rollback()
            End If
            If connessione IsNot Nothing Then
                connessione.Close()
                connessione.Dispose()
            End If
            result = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try

        Return result

    End Function

    ''' <summary>
    ''' Rewrites every non-key column of the row whose id_dip equals obj.id. It uses the same
    ''' Nothing-to-empty-string and IsDate-to-DBNull conversions as inserimento_record.
    ''' </summary>
    Function aggiornamento_record(ByVal obj As tabella_dipendenti) As Boolean
        'restituisce true se la modifica è andata a buon fine restituisce false se c'è un problema col database
        Dim result As Boolean = False
        Dim trans As System.Data.OleDb.OleDbTransaction = Nothing
        Dim connessione As System.Data.OleDb.OleDbConnection = Nothing
        Try

            connessione = New System.Data.OleDb.OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()

            trans = connessione.BeginTransaction()

            Dim comando_aggiornamento As New System.Data.OleDb.OleDbCommand
            comando_aggiornamento.Connection = connessione

            ' The WHERE placeholder comes after the ten SET placeholders, so the id parameter has
            ' to be the eleventh one added.
            query = "UPDATE anagrafica_dipendenti SET denominazione_dip=@denominazione_dip,tel_dip=@tel_dip,cell_dip=@cell_dip,email_dip=@email_dip,banca_dip=@banca_dip,iban_dip=@iban_dip,bic_dip=@bic_dip,ore_dip=@ore_dip,datainiz_dip=@datainiz_dip,datafin_dip=@datafin_dip " _
                & "WHERE id_dip=@id_dip"

            aggiungi_parametro(comando_aggiornamento, "@denominazione_dip", System.Data.OleDb.OleDbType.VarChar, obj.denominazione & "")
            aggiungi_parametro(comando_aggiornamento, "@tel_dip", System.Data.OleDb.OleDbType.VarChar, obj.telefono & "")
            aggiungi_parametro(comando_aggiornamento, "@cell_dip", System.Data.OleDb.OleDbType.VarChar, obj.cellulare & "")
            aggiungi_parametro(comando_aggiornamento, "@email_dip", System.Data.OleDb.OleDbType.VarChar, obj.email & "")
            aggiungi_parametro(comando_aggiornamento, "@banca_dip", System.Data.OleDb.OleDbType.VarChar, obj.banca & "")
            aggiungi_parametro(comando_aggiornamento, "@iban_dip", System.Data.OleDb.OleDbType.VarChar, obj.iban & "")
            aggiungi_parametro(comando_aggiornamento, "@bic_dip", System.Data.OleDb.OleDbType.VarChar, obj.bic & "")

            If IsDate(obj.ore_lavorative) Then
                aggiungi_parametro(comando_aggiornamento, "@ore_dip", System.Data.OleDb.OleDbType.Date, obj.ore_lavorative)
            Else
                comando_aggiornamento.Parameters.AddWithValue("@ore_dip", DBNull.Value)
            End If

            If IsDate(obj.data_inizio) Then
                aggiungi_parametro(comando_aggiornamento, "@datainiz_dip", System.Data.OleDb.OleDbType.Date, obj.data_inizio)
            Else
                comando_aggiornamento.Parameters.AddWithValue("@datainiz_dip", DBNull.Value)
            End If

            If IsDate(obj.data_fine) Then
                aggiungi_parametro(comando_aggiornamento, "@datafin_dip", System.Data.OleDb.OleDbType.Date, obj.data_fine)
            Else
                comando_aggiornamento.Parameters.AddWithValue("@datafin_dip", DBNull.Value)
            End If

            ' Added last to match the position of @id_dip in the WHERE clause. Because binding is
            ' positional, adding it first would write the id into denominazione_dip and shift
            ' every other value by one.
            aggiungi_parametro(comando_aggiornamento, "@id_dip", System.Data.OleDb.OleDbType.Integer, obj.id)

            comando_aggiornamento.CommandText = query
            comando_aggiornamento.Transaction = trans
            ' The affected-row count is not examined. An id with no matching row still commits and
            ' returns True.
            comando_aggiornamento.ExecuteNonQuery()

            trans.Commit()

            comando_aggiornamento.Dispose()
            comando_aggiornamento = Nothing

            trans.Dispose()
            trans = Nothing

            connessione.Close()
            connessione.Dispose()
            connessione = Nothing

            result = True

            conferma_aggiornamento()

        Catch ex As Exception
            If trans IsNot Nothing Then
                trans.Rollback()
            End If
            If connessione IsNot Nothing Then
                connessione.Close()
                connessione.Dispose()
            End If
            result = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Asks for confirmation, then deletes the employee row and that employee's
    ''' timbratura_dipendenti rows in one transaction. Unlike insert and update, no confirmation
    ''' routine is called afterwards.
    ''' </summary>
    Function elimina_record(ByVal obj As tabella_dipendenti) As Boolean
        'restituisce true se l'elimazione è andata a buon fine restituisce false se c'è un problema col database
        Dim result As Boolean = False

        ' Answering No returns False before any connection is opened, so a cancelled delete and a
        ' failed delete give the same result.
        If MsgBox("Sei sicuro di voler eliminare il record selezionato", MsgBoxStyle.YesNo, titolo_libreria) = MsgBoxResult.No Then
            result = False
            Return result
        End If

        Dim trans As System.Data.OleDb.OleDbTransaction = Nothing
        Dim connessione As System.Data.OleDb.OleDbConnection = Nothing
        Try

            connessione = New System.Data.OleDb.OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()

            trans = connessione.BeginTransaction()

            Dim comando_eliminazione1 As New System.Data.OleDb.OleDbCommand
            comando_eliminazione1.Connection = connessione

            query = "DELETE FROM anagrafica_dipendenti  WHERE id_dip=@id_dip "

            ' The id is the only field of obj this method reads.
            aggiungi_parametro(comando_eliminazione1, "@id_dip", System.Data.OleDb.OleDbType.Integer, obj.id)

            comando_eliminazione1.CommandText = query
            comando_eliminazione1.Transaction = trans
            comando_eliminazione1.ExecuteNonQuery()

            ' Removes the rows whose fkdip_timb equals the deleted employee's id. It runs on the
            ' same connection and transaction as the first DELETE.
            Dim comando_eliminazione_timbrature As New System.Data.OleDb.OleDbCommand
            comando_eliminazione_timbrature.Connection = connessione

            query = "DELETE FROM timbratura_dipendenti  WHERE fkdip_timb=@fkdip_timb"

            aggiungi_parametro(comando_eliminazione_timbrature, "@fkdip_timb", System.Data.OleDb.OleDbType.Integer, obj.id)

            comando_eliminazione_timbrature.CommandText = query
            comando_eliminazione_timbrature.Transaction = trans
            comando_eliminazione_timbrature.ExecuteNonQuery()

            ' A single commit covers both DELETEs. If the second one throws, the Catch rolls back
            ' the first as well, so the employee row survives too.
            trans.Commit()

            comando_eliminazione1.Dispose()
            comando_eliminazione1 = Nothing

            trans.Dispose()
            trans = Nothing

            connessione.Close()
            connessione.Dispose()
            connessione = Nothing

            result = True

        Catch ex As Exception
            If trans IsNot Nothing Then
                trans.Rollback()
            End If
            If connessione IsNot Nothing Then
                connessione.Close()
                connessione.Dispose()
            End If
            result = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Returns every row of the table as tabella_dipendenti objects, in whatever order the provider
    ''' yields without an ORDER BY. It returns Nothing both when the table is empty and on error, so
    ''' callers must test for Nothing, not for an empty list.
    ''' </summary>
    Function elenco_record() As List(Of tabella_dipendenti)
        Dim innerList As List(Of tabella_dipendenti) = Nothing
        Dim conn As System.Data.OleDb.OleDbConnection = Nothing
        Dim cmd As System.Data.OleDb.OleDbCommand = Nothing
        Dim dr As System.Data.OleDb.OleDbDataReader = Nothing
        Try
            query = "SELECT id_dip ," _
                & "denominazione_dip," _
                & "tel_dip," _
                & "cell_dip," _
                & "email_dip," _
                 & "banca_dip," _
                & "iban_dip," _
                & "bic_dip," _
                & "ore_dip," _
                & "datainiz_dip," _
                & "datafin_dip" _
                & " FROM anagrafica_dipendenti "

            conn = New System.Data.OleDb.OleDbConnection
            conn.ConnectionString = stringa_di_connesione

            conn.Open()
            cmd = New System.Data.OleDb.OleDbCommand
            cmd.Connection = conn

            cmd.CommandText = query

            dr = cmd.ExecuteReader()

            ' The list is created only when rows exist. An empty table therefore leaves innerList
            ' as Nothing rather than an empty list.
            If dr.HasRows Then
                innerList = New List(Of tabella_dipendenti)
                While dr.Read

                    Dim riga As New tabella_dipendenti
                    With riga
                        ' id_dip is assigned without any null check, unlike the text columns read
                        ' through ToString and the date columns tested with IsDate.
                        .id = dr("id_dip")
                        .denominazione = dr("denominazione_dip").ToString
                        .telefono = dr("tel_dip").ToString
                        .cellulare = dr("cell_dip").ToString
                        .email = dr("email_dip").ToString
                        .iban = dr("iban_dip").ToString
                        .banca = dr("banca_dip").ToString
                        .bic = dr("bic_dip").ToString

                        ' A NULL column arrives as DBNull, which IsDate rejects, so the property
                        ' gets Nothing. This mirrors the DBNull written by inserimento_record.
                        If IsDate(dr("ore_dip")) Then
                            .ore_lavorative = dr("ore_dip")
                        Else
                            .ore_lavorative = Nothing
                        End If

                        If IsDate(dr("datainiz_dip")) Then
                            .data_inizio = dr("datainiz_dip")
                        Else
                            .data_inizio = Nothing
                        End If

                        If IsDate(dr("datafin_dip")) Then
                            .data_fine = dr("datafin_dip")
                        Else
                            .data_fine = Nothing
                        End If

                    End With

                    innerList.Add(riga)
                    riga = Nothing

                End While

            End If
            dr.Close()
            dr = Nothing
            cmd.Dispose()
            cmd = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
        Catch ex As Exception
            If dr IsNot Nothing Then dr.Close()
            If cmd IsNot Nothing Then cmd.Dispose()
            If conn IsNot Nothing Then
                conn.Close()
                conn.Dispose()
            End If
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            innerList = Nothing
        End Try
        Return innerList
    End Function

    ''' <summary>
    ''' Looks up a single row by obj.id and returns a new object filled from it, leaving obj itself
    ''' unchanged. It returns Nothing when no row matches or when an error occurs.
    ''' </summary>
    Function dettagli_record(ByVal obj As tabella_dipendenti) As tabella_dipendenti
        Dim innerList As tabella_dipendenti = Nothing
        Dim conn As System.Data.OleDb.OleDbConnection = Nothing
        Dim cmd As System.Data.OleDb.OleDbCommand = Nothing
        Dim dr As System.Data.OleDb.OleDbDataReader = Nothing
        Try
            query = "SELECT id_dip ," _
                & "denominazione_dip," _
                & "tel_dip," _
                & "cell_dip," _
                & "email_dip," _
                & "banca_dip," _
                & "iban_dip," _
                & "bic_dip," _
                & "ore_dip," _
                & "datainiz_dip," _
                & "datafin_dip" _
                & " FROM anagrafica_dipendenti WHERE id_dip=@id_dip"

            conn = New System.Data.OleDb.OleDbConnection
            conn.ConnectionString = stringa_di_connesione

            conn.Open()
            cmd = New System.Data.OleDb.OleDbCommand
            cmd.Connection = conn

            aggiungi_parametro(cmd, "@id_dip", System.Data.OleDb.OleDbType.Integer, obj.id)

            cmd.CommandText = query

            dr = cmd.ExecuteReader()

            If dr.HasRows Then
                innerList = New tabella_dipendenti
                ' Read is called once, so only the first matching row is loaded. HasRows above
                ' guarantees this Read has a row to land on.
                dr.Read()

                With innerList
                    .id = dr("id_dip")
                    .denominazione = dr("denominazione_dip").ToString
                    .telefono = dr("tel_dip").ToString
                    .cellulare = dr("cell_dip").ToString
                    .email = dr("email_dip").ToString
                    .iban = dr("iban_dip").ToString
                    .banca = dr("banca_dip").ToString
                    .bic = dr("bic_dip").ToString

                    If IsDate(dr("ore_dip")) Then
                        .ore_lavorative = dr("ore_dip")
                    Else
                        .ore_lavorative = Nothing
                    End If

                    If IsDate(dr("datainiz_dip")) Then
                        .data_inizio = dr("datainiz_dip")
                    Else
                        .data_inizio = Nothing
                    End If

                    If IsDate(dr("datafin_dip")) Then
                        .data_fine = dr("datafin_dip")
                    Else
                        .data_fine = Nothing
                    End If

                End With

            End If
            dr.Close()
            dr = Nothing
            cmd.Dispose()
            cmd = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
        Catch ex As Exception
            If dr IsNot Nothing Then dr.Close()
            If cmd IsNot Nothing Then cmd.Dispose()
            If conn IsNot Nothing Then
                conn.Close()
                conn.Dispose()
            End If
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            innerList = Nothing
        End Try
        Return innerList
    End Function

    ''' <summary>
    ''' Reads the counter in indici row 54, adds one, writes the new value back and returns it. Both
    ''' steps run in one transaction, so they commit together or not at all. Any failure returns -1,
    ''' the value inserimento_record rejects.
    ''' </summary>
    Function contatore_record() As Integer
        'richiama il numero successivo da utlizzare per inserire un record anagrafica dipendenti e incrmenta il numero su database indici

        Dim result As Integer
        Dim trans As System.Data.OleDb.OleDbTransaction = Nothing
        Dim connessione As System.Data.OleDb.OleDbConnection = Nothing
        Dim dr As System.Data.OleDb.OleDbDataReader = Nothing
        Try
            result = -1
            'imposta valore di ritorno come errore

            connessione = New System.Data.OleDb.OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()

            trans = connessione.BeginTransaction()

            Dim comando_righe_indice As New System.Data.OleDb.OleDbCommand
            ' The SELECT is enlisted in the same transaction as the UPDATE below, so the read and
            ' the write happen as one unit.
            query = "SELECT * FROM indici WHERE idindice=54"
            'query per estrarre valore indice anagrafica dipendenti

            comando_righe_indice.Connection = connessione
            comando_righe_indice.CommandText = query
            comando_righe_indice.Transaction = trans

            dr = comando_righe_indice.ExecuteReader()

            Dim prossimo_id As Integer = 0

            ' The result of Read is not tested. If row 54 is missing, reading numeroindice throws,
            ' the Catch runs and -1 is returned.
            dr.Read()
            'read mi restituisce il primo valore presente nel data reader

            prossimo_id = CInt(dr("numeroindice")) + 1
            'nuovo valore di indice

            dr.Close()
            dr = Nothing


            ' The reader was closed just above because an OLE DB connection allows only one open
            ' data reader. Running this UPDATE with the reader still open would fail.
            Dim comando_aggiornamento_riga_indici As New System.Data.OleDb.OleDbCommand
            query = "UPDATE indici SET numeroindice=@numeroindice WHERE idindice=54"
            'aggiorna il valore di indice nel database

            aggiungi_parametro(comando_aggiornamento_riga_indici, "@numeroindice", System.Data.OleDb.OleDbType.Integer, prossimo_id)

            comando_aggiornamento_riga_indici.Connection = connessione
            comando_aggiornamento_riga_indici.CommandText = query
            comando_aggiornamento_riga_indici.Transaction = trans

            comando_aggiornamento_riga_indici.ExecuteNonQuery()

            comando_righe_indice.Dispose()
            comando_righe_indice = Nothing

            comando_aggiornamento_riga_indici.Dispose()
            comando_aggiornamento_riga_indici = Nothing


            ' Example: a stored numeroindice of 7 gives prossimo_id 8. That 8 is written back and
            ' committed here, so the next call returns 9.
            trans.Commit()

            trans.Dispose()
            trans = Nothing

            connessione.Dispose()
            connessione.Close()
            connessione = Nothing

            ' The result is set only after the commit and cleanup succeed. Any exception before
            ' this point leaves the -1 set at the start of the Try.
            result = prossimo_id
            'imposta valore di ritorno come valore corretto di indice

        Catch ex As Exception
            ' The reader is closed first so that the Rollback and Close that follow work on a
            ' connection with no open reader.
            If dr IsNot Nothing Then dr.Close()
            If trans IsNot Nothing Then
                trans.Rollback()
                trans.Dispose()
                trans = Nothing
            End If
            If connessione IsNot Nothing Then
                connessione.Close()
                connessione.Dispose()
            End If
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Contatore record")
            result = -1
            'imposta valore di ritorno come errore
        End Try

        Return result
        'restituisce il valore dell'indice
    End Function

End Class
