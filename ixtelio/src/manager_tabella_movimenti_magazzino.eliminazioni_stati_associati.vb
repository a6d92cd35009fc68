' Removes and flags rows of the magazzino table through OLE DB, and checks whether a bin or a
' container is tied to a subject other than a given one. Each writing method opens its own
' connection from stringa_di_connesione, builds its SQL in query (declared outside these methods,
' so shared), runs its statements, then returns True after success or shows the exception message
' and returns False. All writers except elimina_dal_al run inside one transaction that is
' committed at the end or rolled back in the Catch. Rows are addressed by the pair id_magazzino
' and anno. bins_associato and recipiente_associato only read, grouping rows per subject up to a
' cut-off time.
Imports System.Data.OleDb

Partial Public Class manager_tabella_movimenti_magazzino
    'Variabili ambiente

    Public Function elimina_molitura_conto_terzi(ByVal objscarico_olive As tabella_movimenti_magazzino, ByVal objcarico_olio As tabella_movimenti_magazzino, ByVal objscarico_olio As tabella_movimenti_magazzino, ByVal objcarico_sansa As tabella_movimenti_magazzino, ByVal objcarico_acqua As tabella_movimenti_magazzino, ByVal obj As List(Of tabella_movimenti_magazzino)) As Boolean
        ' Undoes a milling in one transaction by deleting two movement rows by key, deleting the
        ' rows tied to the milling trace by fk_nomeclatore value, and resetting the milling
        ' columns of each row in obj. objcarico_olio must not be Nothing, because its trace id and
        ' year drive the linked deletes.
        query = ""
        Dim flag As Boolean = False
        Dim transaction As OleDbTransaction = Nothing
        Dim conn As New OleDbConnection
        conn.ConnectionString = stringa_di_connesione
        ' Open runs before the Try, so a failure to connect reaches the caller as an exception
        ' instead of a False result.
        conn.Open()
        Try
            ' Every command below is given this transaction, because OLE DB refuses to execute a
            ' command on a connection with a pending local transaction unless the command carries
            ' it.
            transaction = conn.BeginTransaction()

            'definisco comando per eseguire le query
            Dim comm_delete_scarico_olive As New OleDbCommand
            comm_delete_scarico_olive.Connection = conn
            query = "DELETE FROM magazzino  WHERE id_magazzino=@id_magazzino AND anno=@anno" 'query da eseguire 
            ' The first delete removes the row keyed by objscarico_olio's id_magazzino and anno.
            Dim oggetto As tabella_movimenti_magazzino = objscarico_olio
            ' The parameter calls follow the placeholders' order in the SQL, since OLE DB binds
            ' parameters by position rather than by name.
            aggiungi_parametro(comm_delete_scarico_olive, "@id_magazzino", OleDbType.Integer, oggetto.id_magazzino)
            aggiungi_parametro(comm_delete_scarico_olive, "@anno", OleDbType.Integer, oggetto.anno)
            oggetto = Nothing
            'associo all comando aperto la query
            comm_delete_scarico_olive.CommandText = query
            comm_delete_scarico_olive.Transaction = transaction
            'eseguo la query
            comm_delete_scarico_olive.ExecuteNonQuery()
            ' Only the command is released here; connection and transaction stay open for the
            ' following statements.
            comm_delete_scarico_olive.Dispose()
            comm_delete_scarico_olive = Nothing
            'definisco comando per eseguire le query
            Dim comm_delete_carico_olio As New OleDbCommand
            comm_delete_carico_olio.Connection = conn
            query = "DELETE FROM magazzino  WHERE id_magazzino=@id_magazzino AND anno=@anno" 'query da eseguire 
            ' The second delete removes the row keyed by objcarico_olio's id_magazzino and anno.
            Dim oggetto2 As tabella_movimenti_magazzino = objcarico_olio
            aggiungi_parametro(comm_delete_carico_olio, "@id_magazzino", OleDbType.Integer, oggetto2.id_magazzino)
            aggiungi_parametro(comm_delete_carico_olio, "@anno", OleDbType.Integer, oggetto2.anno)
            oggetto2 = Nothing
            'associo all comando aperto la query
            comm_delete_carico_olio.CommandText = query
            comm_delete_carico_olio.Transaction = transaction
            'eseguo la query
            comm_delete_carico_olio.ExecuteNonQuery()
            comm_delete_carico_olio.Dispose()
            comm_delete_carico_olio = Nothing

            ' The three trace-linked deletes run only when the oil load carries a positive trace
            ' id; with 0 or a negative id they are skipped and only the key deletes and the resets
            ' happen.
            If objcarico_olio.id_traccia_molitura > 0 Then
                Dim comm_delete_scarico_sansa As New OleDbCommand
                comm_delete_scarico_sansa.Connection = conn
                ' Only rows of that trace and year whose fk_nomeclatore is -16 are removed; other
                ' rows sharing the trace id are left to the next statements. Example: idtracciamol
                ' 12 deletes rows with idtracciamol 12, the same anno and fk_nomeclatore -16.
                query = "DELETE FROM magazzino  WHERE idtracciamol=@idtracciamol AND anno=@anno AND fk_nomeclatore=-16" 'query da eseguire 
                Dim oggetto3 As tabella_movimenti_magazzino = objcarico_sansa
                ' Both values come from objcarico_olio, so the trace id and year of the oil load
                ' select the rows.
                aggiungi_parametro(comm_delete_scarico_sansa, "@idtracciamol", OleDbType.Integer, objcarico_olio.id_traccia_molitura)
                aggiungi_parametro(comm_delete_scarico_sansa, "@anno", OleDbType.Integer, objcarico_olio.anno)
                oggetto3 = Nothing
                'associo all comando aperto la query
                comm_delete_scarico_sansa.CommandText = query
                comm_delete_scarico_sansa.Transaction = transaction
                'eseguo la query
                comm_delete_scarico_sansa.ExecuteNonQuery()
                comm_delete_scarico_sansa.Dispose()
                comm_delete_scarico_sansa = Nothing
            End If

            If objcarico_olio.id_traccia_molitura > 0 Then
                Dim comm_delete_scarico_acqua As New OleDbCommand
                comm_delete_scarico_acqua.Connection = conn
                ' Same trace and year as above, this time for rows whose fk_nomeclatore is -17.
                query = "DELETE FROM magazzino  WHERE idtracciamol=@idtracciamol AND anno=@anno AND fk_nomeclatore=-17" 'query da eseguire 
                Dim oggetto3 As tabella_movimenti_magazzino = objcarico_sansa
                aggiungi_parametro(comm_delete_scarico_acqua, "@idtracciamol", OleDbType.Integer, objcarico_olio.id_traccia_molitura)
                aggiungi_parametro(comm_delete_scarico_acqua, "@anno", OleDbType.Integer, objcarico_olio.anno)
                oggetto3 = Nothing
                'associo all comando aperto la query
                comm_delete_scarico_acqua.CommandText = query
                comm_delete_scarico_acqua.Transaction = transaction
                'eseguo la query
                comm_delete_scarico_acqua.ExecuteNonQuery()
                comm_delete_scarico_acqua.Dispose()
                comm_delete_scarico_acqua = Nothing
            End If
            If objcarico_olio.id_traccia_molitura > 0 Then
                Dim comm_delete_scarico_nocciolino As New OleDbCommand
                comm_delete_scarico_nocciolino.Connection = conn
                ' Same trace and year again, for rows whose fk_nomeclatore is -29.
                query = "DELETE FROM magazzino  WHERE idtracciamol=@idtracciamol AND anno=@anno AND fk_nomeclatore=-29" 'query da eseguire 
                Dim oggetto4 As tabella_movimenti_magazzino = objcarico_sansa
                aggiungi_parametro(comm_delete_scarico_nocciolino, "@idtracciamol", OleDbType.Integer, objcarico_olio.id_traccia_molitura)
                aggiungi_parametro(comm_delete_scarico_nocciolino, "@anno", OleDbType.Integer, objcarico_olio.anno)
                oggetto4 = Nothing
                'associo all comando aperto la query
                comm_delete_scarico_nocciolino.CommandText = query
                comm_delete_scarico_nocciolino.Transaction = transaction
                'eseguo la query
                comm_delete_scarico_nocciolino.ExecuteNonQuery()
                comm_delete_scarico_nocciolino.Dispose()
                comm_delete_scarico_nocciolino = Nothing
            End If

            ' Each row in obj gets its milling columns reset; with an empty list no update runs
            ' and the deletes above are still committed.
            For a = 0 To obj.Count - 1
                'definisco comando per eseguire le query
                Dim command_update_record As New OleDbCommand
                command_update_record.Connection = conn
                ' Numeric milling links drop to 0, the text columns idltrec and annatamol become
                ' empty strings, molite becomes 0 and datamol becomes NULL, matched per row by
                ' id_magazzino and anno.
                query = "UPDATE magazzino SET idtracciamol=0,datamol=@datamol,fkrecmol=0,fklinea=0,qtadamol=0,qtaacqua=0,qtasansa=0,qtaolio=0,molite=0,idltrec='',rifcodmol=0,fkartmol=0,annatamol='' WHERE id_magazzino=@id_magazzino AND anno=@anno" 'query da eseguire 

                Dim oggetto5 As List(Of tabella_movimenti_magazzino) = obj
                ' DBNull.Value writes NULL into datamol; this parameter is added first because
                ' @datamol is the first placeholder in the statement.
                command_update_record.Parameters.AddWithValue("@datamol", DBNull.Value)
                aggiungi_parametro(command_update_record, "@id_magazzino", OleDbType.Integer, obj(a).id_magazzino)
                aggiungi_parametro(command_update_record, "@anno", OleDbType.Integer, obj(a).anno)
                'associo all comando aperto la query
                command_update_record.CommandText = query
                command_update_record.Transaction = transaction
                'eseguo la query
                command_update_record.ExecuteNonQuery()
                command_update_record.Dispose()
                command_update_record = Nothing
                oggetto5 = Nothing
            Next

            ' Commit is reached only when every statement above succeeded, so the deletes and
            ' resets become permanent together.
            transaction.Commit()
            transaction.Dispose()
            transaction = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
            flag = True
        Catch ex As Exception
            ' Rollback undoes every delete and update already executed in this call, leaving the
            ' table as it was before the call.
            transaction.Rollback()
            conn.Close()
            conn.Dispose()
            conn = Nothing
            flag = False
            ' The error is shown to the user here; the caller only receives False.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return flag
    End Function

    ''' <summary>
    ''' Writes each row's autofattura value into autofattura1, one UPDATE per element of obj, so
    ''' either all rows change or, after an exception, none do.
    ''' </summary>
    Public Function aggiorna_stato_autofattura(ByVal obj As List(Of tabella_movimenti_magazzino)) As Boolean
        query = ""
        Dim flag As Boolean = False
        Dim transaction As OleDbTransaction = Nothing
        Dim conn As New OleDbConnection
        conn.ConnectionString = stringa_di_connesione
        conn.Open()
        Try
            ' This transaction is opened at ReadUncommitted, whereas the deleting methods use the
            ' provider's default level.
            transaction = conn.BeginTransaction(IsolationLevel.ReadUncommitted)

            ' An empty obj runs no UPDATE; the empty transaction is still committed and True is
            ' returned.
            For a = 0 To obj.Count - 1
                Dim command_update_record As New OleDbCommand
                command_update_record.Connection = conn
                query = "UPDATE magazzino SET autofattura1=@autofattura1 WHERE id_magazzino=@id_magazzino AND anno=@anno"
                ' The Boolean value precedes the key parameters to match the placeholder order in
                ' the SQL.
                aggiungi_parametro(command_update_record, "@autofattura1", OleDbType.Boolean, obj(a).autofattura)
                aggiungi_parametro(command_update_record, "@id_magazzino", OleDbType.Integer, obj(a).id_magazzino)
                aggiungi_parametro(command_update_record, "@anno", OleDbType.Integer, obj(a).anno)
                command_update_record.CommandText = query
                command_update_record.Transaction = transaction
                command_update_record.ExecuteNonQuery()
                command_update_record.Dispose()
                command_update_record = Nothing
            Next
            transaction.Commit()
            transaction.Dispose()
            transaction = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
            flag = True
        Catch ex As Exception
            transaction.Rollback()
            conn.Close()
            conn.Dispose()
            conn = Nothing
            flag = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return flag
    End Function

    ''' <summary>
    ''' Same pattern as aggiorna_stato_autofattura, writing each row's emette_ricevuta into emricv.
    ''' </summary>
    Public Function aggiorna_stato_ricevuta_pagamento(ByVal obj As List(Of tabella_movimenti_magazzino)) As Boolean
        query = ""
        Dim flag As Boolean = False
        Dim transaction As OleDbTransaction = Nothing
        Dim conn As New OleDbConnection
        conn.ConnectionString = stringa_di_connesione
        conn.Open()
        Try
            transaction = conn.BeginTransaction(IsolationLevel.ReadUncommitted)

            For a = 0 To obj.Count - 1
                Dim command_update_record As New OleDbCommand
                command_update_record.Connection = conn
                query = "UPDATE magazzino SET emricv=@emricv WHERE id_magazzino=@id_magazzino AND anno=@anno"
                aggiungi_parametro(command_update_record, "@emricv", OleDbType.Boolean, obj(a).emette_ricevuta)
                aggiungi_parametro(command_update_record, "@id_magazzino", OleDbType.Integer, obj(a).id_magazzino)
                aggiungi_parametro(command_update_record, "@anno", OleDbType.Integer, obj(a).anno)
                command_update_record.CommandText = query
                command_update_record.Transaction = transaction
                command_update_record.ExecuteNonQuery()
                command_update_record.Dispose()
                command_update_record = Nothing
            Next
            transaction.Commit()
            transaction.Dispose()
            transaction = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
            flag = True
        Catch ex As Exception
            transaction.Rollback()
            conn.Close()
            conn.Dispose()
            conn = Nothing
            flag = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return flag
    End Function

    ''' <summary>
    ''' Same pattern again, writing each row's fattura value into fattura1.
    ''' </summary>
    Public Function aggiorna_stato_emette_fattura(ByVal obj As List(Of tabella_movimenti_magazzino)) As Boolean
        query = ""
        Dim flag As Boolean = False
        Dim transaction As OleDbTransaction = Nothing
        Dim conn As New OleDbConnection
        conn.ConnectionString = stringa_di_connesione
        conn.Open()
        Try
            transaction = conn.BeginTransaction(IsolationLevel.ReadUncommitted)

            For a = 0 To obj.Count - 1
                'definisco comando per eseguire le query
                Dim command_update_record As New OleDbCommand
                command_update_record.Connection = conn
                query = "UPDATE magazzino SET fattura1=@fattura1 WHERE id_magazzino=@id_magazzino AND anno=@anno" 'query da eseguire 

                aggiungi_parametro(command_update_record, "@fattura1", OleDbType.Boolean, obj(a).fattura)
                aggiungi_parametro(command_update_record, "@id_magazzino", OleDbType.Integer, obj(a).id_magazzino)
                aggiungi_parametro(command_update_record, "@anno", OleDbType.Integer, obj(a).anno)
                'associo all comando aperto la query
                command_update_record.CommandText = query
                command_update_record.Transaction = transaction
                'eseguo la query
                command_update_record.ExecuteNonQuery()
                command_update_record.Dispose()
                command_update_record = Nothing
            Next
            transaction.Commit()
            transaction.Dispose()
            transaction = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
            flag = True
        Catch ex As Exception
            transaction.Rollback()
            conn.Close()
            conn.Dispose()
            conn = Nothing
            flag = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return flag
    End Function

    ''' <summary>
    ''' Saves the annotation text of a single row, identified by id_magazzino and anno, in its own
    ''' transaction.
    ''' </summary>
    Public Function aggiorna_stato_note(ByVal obj As tabella_movimenti_magazzino) As Boolean
        query = ""
        Dim flag As Boolean = False
        Dim transaction As OleDbTransaction = Nothing
        Dim conn As New OleDbConnection
        conn.ConnectionString = stringa_di_connesione
        conn.Open()
        Try
            transaction = conn.BeginTransaction(IsolationLevel.ReadUncommitted)

            Dim command_update_record As New OleDbCommand
            command_update_record.Connection = conn
            query = "UPDATE magazzino SET annotazione=@annotazione WHERE id_magazzino=@id_magazzino AND anno=@anno"
            ' Concatenating with an empty string turns a Nothing annotazioni into an empty string,
            ' so the column receives empty text instead of a null reference; LongVarChar carries
            ' long text.
            aggiungi_parametro(command_update_record, "@annotazione", OleDbType.LongVarChar, obj.annotazioni & "")
            aggiungi_parametro(command_update_record, "@id_magazzino", OleDbType.Integer, obj.id_magazzino)
            aggiungi_parametro(command_update_record, "@anno", OleDbType.Integer, obj.anno)
            command_update_record.CommandText = query
            command_update_record.Transaction = transaction
            command_update_record.ExecuteNonQuery()
            command_update_record.Dispose()
            command_update_record = Nothing
            transaction.Commit()
            transaction.Dispose()
            transaction = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
            flag = True
        Catch ex As Exception
            transaction.Rollback()
            conn.Close()
            conn.Dispose()
            conn = Nothing
            flag = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return flag
    End Function

    ''' <summary>
    ''' Marks a set of movements as traced to one operation and then sets that operation's
    ''' vendittracc flag, all committed together.
    ''' </summary>
    Public Function aggiornamento_movimenti_tracciatabilita(ByVal obj As List(Of tabella_movimenti_magazzino), ByVal idopvend As Integer, ByVal anno As Integer, ByVal statovendita As Boolean) As Boolean
        query = ""
        Dim flag As Boolean = False
        Dim transaction As OleDbTransaction = Nothing
        Dim conn As New OleDbConnection
        conn.ConnectionString = stringa_di_connesione
        conn.Open()
        Try
            transaction = conn.BeginTransaction(IsolationLevel.ReadUncommitted)

            For a = 0 To obj.Count - 1
                'definisco comando per eseguire le query
                Dim command_update_record As New OleDbCommand
                command_update_record.Connection = conn
                query = "UPDATE magazzino SET moltrac=@moltrac,rifdoctrac=@rifdoctrac,fkcodrectracc=@fkcodrectracc WHERE id_magazzino=@id_magazzino AND anno=@anno" 'query da eseguire 

                aggiungi_parametro(command_update_record, "@moltrac", OleDbType.Boolean, obj(a).molitura_tracciata)
                ' The & "" turns a Nothing reference string into an empty one before it is
                ' written.
                aggiungi_parametro(command_update_record, "@rifdoctrac", OleDbType.VarChar, obj(a).riferimento_documento_tracciabilità & "")
                ' Each row in obj gets the same fkcodrectracc value, idopvend, so they all point
                ' at the operation updated after the loop.
                aggiungi_parametro(command_update_record, "@fkcodrectracc", OleDbType.Integer, idopvend)
                aggiungi_parametro(command_update_record, "@id_magazzino", OleDbType.Integer, obj(a).id_magazzino)
                aggiungi_parametro(command_update_record, "@anno", OleDbType.Integer, obj(a).anno)
                'associo all comando aperto la query
                command_update_record.CommandText = query
                command_update_record.Transaction = transaction
                'eseguo la query
                command_update_record.ExecuteNonQuery()
                command_update_record.Dispose()
                command_update_record = Nothing
            Next
            ' After the loop, the row keyed by idopvend and the anno argument (not the rows' own
            ' years) gets vendittracc = statovendita. Example: idopvend 40, statovendita True puts
            ' 40 into fkcodrectracc of every listed row and True into vendittracc of row 40.
            Dim command_update_vendittracc As New OleDbCommand
            command_update_vendittracc.Connection = conn
            query = "UPDATE magazzino SET vendittracc=@vendittracc WHERE id_magazzino=@id_magazzino AND anno=@anno" 'query da eseguire 
            aggiungi_parametro(command_update_vendittracc, "@vendittracc", OleDbType.Boolean, statovendita)
            aggiungi_parametro(command_update_vendittracc, "@id_magazzino", OleDbType.Integer, idopvend)
            aggiungi_parametro(command_update_vendittracc, "@anno", OleDbType.Integer, anno)
            'associo all comando aperto la query
            command_update_vendittracc.CommandText = query
            command_update_vendittracc.Transaction = transaction
            'eseguo la query
            command_update_vendittracc.ExecuteNonQuery()
            command_update_vendittracc.Dispose()
            command_update_vendittracc = Nothing

            transaction.Commit()
            transaction.Dispose()
            transaction = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
            flag = True
        Catch ex As Exception
            transaction.Rollback()
            conn.Close()
            conn.Dispose()
            conn = Nothing
            flag = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return flag
    End Function

    ''' <summary>
    ''' Deletes one movement together with the rows that point at it through fktracciaimb, and the
    ''' same pair for its previous operation when there is one, all in one transaction.
    ''' </summary>
    Public Function elimina_record(ByVal obj As tabella_movimenti_magazzino) As Boolean
        query = ""
        Dim flag As Boolean = False
        Dim transaction As OleDbTransaction = Nothing
        Dim conn As New OleDbConnection
        conn.ConnectionString = stringa_di_connesione
        conn.Open()
        Try
            transaction = conn.BeginTransaction()
            'definisco comando per eseguire le query
            Dim comm_delete_record As New OleDbCommand
            comm_delete_record.Connection = conn
            query = "DELETE FROM magazzino " 'query da eseguire 
            ' The row itself is matched by its key pair id_magazzino and anno.
            query += " WHERE id_magazzino=@id_magazzino AND anno=@anno"
            aggiungi_parametro(comm_delete_record, "@id_magazzino", OleDbType.Integer, obj.id_magazzino)
            aggiungi_parametro(comm_delete_record, "@anno", OleDbType.Integer, obj.anno)
            'associo all comando aperto la query
            comm_delete_record.CommandText = query
            comm_delete_record.Transaction = transaction
            'eseguo la query
            comm_delete_record.ExecuteNonQuery()

            'definisco comando per eseguire le query
            Dim comm_delete_componente As New OleDbCommand
            comm_delete_componente.Connection = conn
            query = "DELETE FROM magazzino " 'query da eseguire 
            ' Rows whose fktracciaimb holds this row's id in the same year are removed as well.
            query += " WHERE fktracciaimb=@fktracciaimb AND anno=@anno"
            aggiungi_parametro(comm_delete_componente, "@fktracciaimb", OleDbType.Integer, obj.id_magazzino)
            aggiungi_parametro(comm_delete_componente, "@anno", OleDbType.Integer, obj.anno)
            'associo all comando aperto la query
            comm_delete_componente.CommandText = query
            comm_delete_componente.Transaction = transaction
            'eseguo la query
            comm_delete_componente.ExecuteNonQuery()

            ' A positive id_operazione_precedente pulls in the previous row and its fktracciaimb
            ' rows, using obj's year for both. Example: id 50 with previous 48 removes rows 50 and
            ' 48 and any rows with fktracciaimb 50 or 48.
            If obj.id_operazione_precedente > 0 Then
                'definisco comando per eseguire le query
                Dim comm_delete_record_padre As New OleDbCommand
                comm_delete_record_padre.Connection = conn
                query = "DELETE FROM magazzino " 'query da eseguire 
                query += " WHERE id_magazzino=@id_magazzino AND anno=@anno"
                aggiungi_parametro(comm_delete_record_padre, "@id_magazzino", OleDbType.Integer, obj.id_operazione_precedente)
                aggiungi_parametro(comm_delete_record_padre, "@anno", OleDbType.Integer, obj.anno)
                'associo all comando aperto la query
                comm_delete_record_padre.CommandText = query
                comm_delete_record_padre.Transaction = transaction
                'eseguo la query
                comm_delete_record_padre.ExecuteNonQuery()

                'definisco comando per eseguire le query
                Dim comm_delete_componente_padre As New OleDbCommand
                comm_delete_componente_padre.Connection = conn
                query = "DELETE FROM magazzino " 'query da eseguire 
                query += " WHERE fktracciaimb=@fktracciaimb AND anno=@anno"
                aggiungi_parametro(comm_delete_componente_padre, "@fktracciaimb", OleDbType.Integer, obj.id_operazione_precedente)
                aggiungi_parametro(comm_delete_componente_padre, "@anno", OleDbType.Integer, obj.anno)
                'associo all comando aperto la query
                comm_delete_componente_padre.CommandText = query
                comm_delete_componente_padre.Transaction = transaction
                'eseguo la query
                comm_delete_componente_padre.ExecuteNonQuery()
            End If

            ' For fk_nomeclatore -25 the helper is handed the open connection and transaction, so
            ' its statements run before the Commit and inside the same unit of work.
            If obj.fk_nomeclatore = -25 Then
                aggiorna_qta_olive_vendute(conn, transaction, obj, True)
            End If

            ' The first delete command is disposed only after the commit.
            transaction.Commit()
            comm_delete_record.Dispose()
            comm_delete_record = Nothing
            transaction.Dispose()
            transaction = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
            flag = True
        Catch ex As Exception
            transaction.Rollback()
            conn.Close()
            conn.Dispose()
            conn = Nothing
            flag = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Elimina record")
        End Try
        Return flag
    End Function

    ''' <summary>
    ''' Deletes every magazzino row of the given year with one statement; if no row has that year
    ''' nothing is affected and True is still returned.
    ''' </summary>
    Public Function elimina_anno_esercizio(ByVal anno_esercizio As Integer) As Boolean
        query = ""
        Dim flag As Boolean = False
        Dim transaction As OleDbTransaction = Nothing
        Dim conn As New OleDbConnection
        conn.ConnectionString = stringa_di_connesione
        conn.Open()
        Try
            transaction = conn.BeginTransaction()
            'definisco comando per eseguire le query
            Dim comm_delete_record As New OleDbCommand
            comm_delete_record.Connection = conn
            query = "DELETE FROM magazzino " 'query da eseguire 
            query += " WHERE anno=@anno"
            aggiungi_parametro(comm_delete_record, "@anno", OleDbType.Integer, anno_esercizio)
            'associo all comando aperto la query
            comm_delete_record.CommandText = query
            comm_delete_record.Transaction = transaction
            'eseguo la query
            comm_delete_record.ExecuteNonQuery()
            transaction.Commit()
            comm_delete_record.Dispose()
            comm_delete_record = Nothing
            transaction.Dispose()
            transaction = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
            flag = True
        Catch ex As Exception
            transaction.Rollback()
            conn.Close()
            conn.Dispose()
            conn = Nothing
            flag = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Elimina record")
        End Try
        Return flag
    End Function

    ''' <summary>
    ''' Deletes rows by operation date on a connection without a transaction, so the single DELETE
    ''' either succeeds or the Catch just closes the connection.
    ''' </summary>
    Public Function elimina_dal_al(ByVal dal As Date, ByVal al As Date) As Boolean
        query = ""
        Dim flag As Boolean = False
        Dim conn As New OleDbConnection
        conn.ConnectionString = stringa_di_connesione
        conn.Open()
        Try
            'definisco comando per eseguire le query
            Dim comm_delete_record As New OleDbCommand
            comm_delete_record.Connection = conn
            query = "DELETE FROM magazzino " 'query da eseguire 
            ' BETWEEN includes both bounds, so rows dated exactly dal or al are deleted.
            query += " WHERE data_operazione BETWEEN @dal AND @al"
            ' Both bounds are cut to midnight: with al at midnight of day D, a row stamped D at
            ' 09:00 is later than the upper bound and stays.
            comm_delete_record.Parameters.Add("@dal", OleDbType.Date).Value = dal.Date
            comm_delete_record.Parameters.Add("@al", OleDbType.Date).Value = al.Date
            'associo all comando aperto la query
            comm_delete_record.CommandText = query
            'eseguo la query
            comm_delete_record.ExecuteNonQuery()
            comm_delete_record.Dispose()
            comm_delete_record = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
            flag = True
        Catch ex As Exception
            flag = False
            conn.Close()
            conn.Dispose()
            conn = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return flag
    End Function

    ''' <summary>
    ''' Returns True when the bin idbins holds no non-milled load up to al, or holds only loads of
    ''' idsoggetto; returns False as soon as another subject appears.
    ''' </summary>
    Public Function bins_associato(ByVal al As Date, ByVal idsoggetto As Integer, ByVal idbins As Integer) As Boolean
        Dim flag As Boolean = False
        Dim ogg_conn As New OleDbConnection
        ogg_conn.ConnectionString = stringa_di_connesione
        ogg_conn.Open()
        Try
            Dim query As String
            ' Rows with molite true are ignored, and grouping by fkimballo and fk_anagrafica with
            ' fkimballo fixed yields one row per subject.
            query = "SELECT fkimballo,fk_anagrafica,SUM(carico) AS totcarico FROM magazzino WHERE molite=false AND data_operazione<= @al AND fkimballo=@idbins"
            query += " GROUP BY fkimballo,fk_anagrafica"

            'definisco l'oggegto command per eseguire la query
            Dim command_select_record As New OleDbCommand
            'comando a cui associare la query
            command_select_record.CommandText = query
            'connessione al comando aperto
            command_select_record.Connection = ogg_conn
            ' The cut-off keeps hours and minutes but drops seconds: al at 14:35:50 becomes
            ' 14:35:00, so a row at 14:35:30 is not counted.
            command_select_record.Parameters.Add("@al", OleDbType.Date).Value = al.Date.AddHours(al.Hour).AddMinutes(al.Minute)
            aggiungi_parametro(command_select_record, "@idbins", OleDbType.Integer, idbins)
            'definizione oggetto reader per la lettura del risultato 
            Dim ogg_reader As OleDbDataReader = command_select_record.ExecuteReader()
            'il reader oicupa un comando e devo chiuderlo prima di fare un'altra operazione
            command_select_record = Nothing
            ' No matching rows means nobody else uses the bin, so the result is True.
            If ogg_reader.HasRows Then
                While ogg_reader.Read()
                    ' A single row of a different subject decides the answer: with rows for
                    ' subjects 5 and 7 and idsoggetto 5 the result is False whichever row arrives
                    ' first.
                    If ogg_reader("fk_anagrafica") <> idsoggetto Then
                        flag = False
                        Exit While
                    Else
                        flag = True
                    End If
                End While
            Else
                flag = True
            End If
            ' The reader is closed before the connection, since an open reader keeps the
            ' connection busy.
            ogg_reader.Close()
            ogg_reader = Nothing
            ogg_conn.Close()
            ogg_conn = Nothing
        Catch ex As Exception
            ' Any exception, including a bad read, is reported as False with no message.
            flag = False
            ogg_conn.Close()
            ogg_conn = Nothing
        End Try
        Return flag
    End Function

    ''' <summary>
    ''' Returns True when container idrec has no positive balance up to al, or only idsoggetto's
    ''' balance is positive; another subject with stock makes it False.
    ''' </summary>
    Public Function recipiente_associato(ByVal al As Date, ByVal idsoggetto As Integer, ByVal idrec As Integer) As Boolean
        Dim flag As Boolean = False
        Dim ogg_conn As New OleDbConnection
        ogg_conn.ConnectionString = stringa_di_connesione
        ogg_conn.Open()
        Try
            Dim query As String
            query = "SELECT fk_recipiente,fk_anagrafica,SUM(carico)-SUM(scarico) AS gc FROM magazzino WHERE  data_operazione<= @al AND fk_recipiente=@idrec"
            ' HAVING drops subjects whose loads and unloads cancel out: a subject with 100 in and
            ' 100 out has balance 0 and does not block the container.
            query += " GROUP BY fk_recipiente,fk_anagrafica HAVING SUM(carico)-SUM(scarico) >0"

            'definisco l'oggegto command per eseguire la query
            Dim command_select_record As New OleDbCommand
            'comando a cui associare la query
            command_select_record.CommandText = query
            'connessione al comando aperto
            command_select_record.Connection = ogg_conn
            ' Same cut-off as in bins_associato, keeping hours and minutes of al and dropping
            ' seconds.
            command_select_record.Parameters.Add("@al", OleDbType.Date).Value = al.Date.AddHours(al.Hour).AddMinutes(al.Minute)
            aggiungi_parametro(command_select_record, "@idrec", OleDbType.Integer, idrec)
            'definizione oggetto reader per la lettura del risultato 
            Dim ogg_reader As OleDbDataReader = command_select_record.ExecuteReader()
            'il reader oicupa un comando e devo chiuderlo prima di fare un'altra operazione
            command_select_record = Nothing
            ' An empty result means no subject holds stock in the container, so the result is
            ' True.
            If ogg_reader.HasRows Then
                While ogg_reader.Read()
                    ' The first row of a different subject ends the loop with False; rows of
                    ' idsoggetto leave the result True.
                    If ogg_reader("fk_anagrafica") <> idsoggetto Then
                        flag = False
                        Exit While
                    Else
                        flag = True
                    End If
                End While
            Else
                flag = True
            End If
            ogg_reader.Close()
            ogg_reader = Nothing
            ogg_conn.Close()
            ogg_conn = Nothing
        Catch ex As Exception
            ' Unlike bins_associato, a failure here is shown to the user before False is returned.
            MsgBox(ex.Message)
            flag = False
            ogg_conn.Close()
            ogg_conn = Nothing
        End Try
        Return flag
    End Function

End Class
