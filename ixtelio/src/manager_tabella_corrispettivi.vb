''' <summary>
''' Reads and writes rows of the corrispettivi table through OleDb, and each method opens its own
''' connection from the string given to the constructor. Rows are identified by id_corr together
''' with anno_corr. New ids come from contatore_record, which increments indici row 56; crea_tabella
''' registers that row, and inserimento_record refuses the -1 the counter returns on failure.
''' Inserts, updates and deletes run in a transaction that is committed only after the command
''' succeeds and rolled back otherwise. Most failures are caught, shown in a message box and
''' signalled by False, Nothing or -1 rather than by an exception.
''' </summary>
Public Class manager_tabella_corrispettivi

    ''' <summary>
    ''' Shared by every method and rebuilt before each command, so its value matters only within the
    ''' call that sets it.
    ''' </summary>
    Private query As String
    ''' <summary>
    ''' Set once by the constructor; every method opens a fresh OleDb connection with it.
    ''' </summary>
    Private stringa_di_connesione As String


    ''' <summary>
    ''' Deletes every row whose anno_corr equals the given year in one transaction. True means the
    ''' command ran and committed, even when no row matched. Any exception rolls back, shows the
    ''' message and returns False.
    ''' </summary>
    Public Function elimina_anno_esercizio(anno_esercizio As Integer) As Boolean

        elimina_anno_esercizio = False
        Dim transazione As OleDb.OleDbTransaction = Nothing
        Dim connessione As OleDb.OleDbConnection = Nothing

        Try

            connessione = New OleDb.OleDbConnection
            Dim cmd As OleDb.OleDbCommand

            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()

            transazione = connessione.BeginTransaction()

            cmd = New OleDb.OleDbCommand

            cmd.Connection = connessione

            query = "DELETE FROM corrispettivi "
            query = query & " WHERE anno_corr=" & anno_esercizio

            cmd.CommandText = query
            cmd.Transaction = transazione
            cmd.ExecuteNonQuery()

            ' Commit comes only after ExecuteNonQuery returns, so a failing delete leaves the
            ' transaction uncommitted for the Rollback in the handler.
            transazione.Commit()
            cmd.Dispose()
            cmd = Nothing
            transazione.Dispose()
            transazione = Nothing


            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            elimina_anno_esercizio = True

        Catch ex As Exception
            If transazione IsNot Nothing Then transazione.Rollback()
            If connessione IsNot Nothing Then connessione.Dispose()
            elimina_anno_esercizio = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Elimina record")
        End Try

        Return elimina_anno_esercizio

    End Function

    ''' <summary>
    ''' Only stores the string; no connection is opened until a method runs.
    ''' </summary>
    Public Sub New(connection_string As String)
        stringa_di_connesione = connection_string
    End Sub

    ''' <summary>
    ''' Creates the table and then registers its counter row in indici, returning True only if both
    ''' steps finish without an exception. The connection is opened before the Try, so a failed Open
    ''' reaches the caller instead of returning False.
    ''' </summary>
    Public Function crea_tabella() As Boolean

        crea_tabella = False
        Dim connessione As New OleDb.OleDbConnection
        connessione.ConnectionString = stringa_di_connesione
        connessione.Open()
        Dim cmd As OleDb.OleDbCommand
        Dim indice As tabella_indici
        Dim manager_indici As manager_tabella_indici

        Try

            ' If the table already exists, ExecuteNonQuery throws. The handler then returns False
            ' without touching indici.
            query = "CREATE TABLE corrispettivi (id_corr INTEGER,anno_corr INTEGER,data_corr DATE,importo_corr DOUBLE,fktipopag_corr INTEGER)"
            cmd = New OleDb.OleDbCommand(query, connessione)
            cmd.ExecuteNonQuery()
            cmd = Nothing
            connessione.Close()
            connessione = Nothing

            ' This is the same counter row 56 that contatore_record reads and increments; starting
            ' numero at 0 makes the first id it hands out 1.
            indice = New tabella_indici
            With indice
                .id = 56
                .tabella = "corrispettivi"
                .numero = 0
                .anno = 2019
                .contatore_per_anno = True
            End With
            manager_indici = New manager_tabella_indici(stringa_di_connesione)
            manager_indici.inserimento_record(indice)
            indice = Nothing
            manager_indici = Nothing


            crea_tabella = True

        Catch ex As Exception
            crea_tabella = False
            connessione.Close()
            connessione = Nothing
        End Try

        Return crea_tabella
        
    End Function
    ''' <summary>
    ''' Inserts one row inside a transaction. obj.id is expected to come from contatore_record, and
    ''' its failure value -1 is rejected before any connection opens.
    ''' </summary>
    Public Function inserimento_record(obj As tabella_corrispettivi) As Boolean

        inserimento_record = False
        If obj.id = -1 Then
            MsgBox("Errore contatore", MsgBoxStyle.Critical, "DrateZo")
            inserimento_record = False
            Exit Function
        End If
        Dim transazione As OleDb.OleDbTransaction = Nothing

        Dim connessione As OleDb.OleDbConnection = Nothing
        Try
            Dim cmd As OleDb.OleDbCommand

            connessione = New OleDb.OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            transazione = connessione.BeginTransaction()


            cmd = New OleDb.OleDbCommand
            cmd.Connection = connessione

            ' OleDb binds placeholders by position, not by name, so the parameters added below
            ' must stay in the same order as this column list.
            query = "INSERT INTO corrispettivi (id_corr,anno_corr,data_corr,importo_corr,fktipopag_corr,fktipocorr,entrate,uscite)"
            query = query & " VALUES (@id_corr,@anno_corr,@data_corr,@importo_corr,@fktipopag_corr,@fktipocorr,@entrate,@uscite)"
            aggiungi_parametro(cmd, "@id_corr", OleDb.OleDbType.Integer, obj.id)
            aggiungi_parametro(cmd, "@anno_corr", OleDb.OleDbType.Integer, obj.anno)
            ' When obj.data is not recognized as a date, data_corr is stored as a database null.
            If IsDate(obj.data) Then
                aggiungi_parametro(cmd, "@data_corr", OleDb.OleDbType.Date, obj.data)
            Else
                cmd.Parameters.AddWithValue("@data_corr", DBNull.Value)
            End If
            aggiungi_parametro(cmd, "@importo_corr", OleDb.OleDbType.Double, obj.importo)
            aggiungi_parametro(cmd, "@fktipopag_corr", OleDb.OleDbType.Integer, obj.fktipopag)
            aggiungi_parametro(cmd, "@fktipocorr", OleDb.OleDbType.Integer, obj.fk_tipocorrispettivo)
            aggiungi_parametro(cmd, "@entrate", OleDb.OleDbType.Double, obj.entrate)
            aggiungi_parametro(cmd, "@uscite", OleDb.OleDbType.Double, obj.uscite)

            cmd.CommandText = query
            cmd.Transaction = transazione
            cmd.ExecuteNonQuery()
            transazione.Commit()
            cmd.Dispose()
            cmd = Nothing
            transazione.Dispose()
            transazione = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            inserimento_record = True
            ' Reached only after commit and cleanup, so it runs only when the insert succeeded.
            conferma_inserimento()

        Catch ex As Exception
            If transazione IsNot Nothing Then transazione.Rollback()
            If connessione IsNot Nothing Then connessione.Dispose()
            inserimento_record = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try

        Return inserimento_record

    End Function
    ''' <summary>
    ''' Rewrites the non-key columns of the row matched by obj.id and obj.anno. Those two values are
    ''' concatenated into the WHERE clause, so the key itself cannot change here.
    ''' </summary>
    Public Function aggiornamento_record(obj As tabella_corrispettivi) As Boolean

        aggiornamento_record = False
        Dim transazione As OleDb.OleDbTransaction = Nothing
        Dim connessione As OleDb.OleDbConnection = Nothing

        Try

            Dim cmd As OleDb.OleDbCommand

            connessione = New OleDb.OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            transazione = connessione.BeginTransaction()


            cmd = New OleDb.OleDbCommand
            cmd.Connection = connessione

            query = "UPDATE corrispettivi SET data_corr=@data_corr,importo_corr=@importo_corr,fktipopag_corr=@fktipopag_corr,fktipocorr=@fktipocorr,entrate=@entrate,uscite=@uscite"
            query = query & " WHERE id_corr=" & obj.id & " AND anno_corr=" & obj.anno
            ' The six SET placeholders are bound by position, so these additions must keep the
            ' order data, importo, fktipopag, fktipocorr, entrate, uscite.
            If IsDate(obj.data) Then
                aggiungi_parametro(cmd, "@data_corr", OleDb.OleDbType.Date, obj.data)
            Else
                cmd.Parameters.AddWithValue("@data_corr", DBNull.Value)
            End If
            aggiungi_parametro(cmd, "@importo_corr", OleDb.OleDbType.Double, obj.importo)
            aggiungi_parametro(cmd, "@fktipopag_corr", OleDb.OleDbType.Integer, obj.fktipopag)
            aggiungi_parametro(cmd, "@fktipocorr", OleDb.OleDbType.Integer, obj.fk_tipocorrispettivo)
            aggiungi_parametro(cmd, "@entrate", OleDb.OleDbType.Double, obj.entrate)
            aggiungi_parametro(cmd, "@uscite", OleDb.OleDbType.Double, obj.uscite)
            aggiungi_parametro(cmd, "@id_corr", OleDb.OleDbType.Integer, obj.id)
            aggiungi_parametro(cmd, "@anno_corr", OleDb.OleDbType.Integer, obj.anno)

            cmd.CommandText = query
            cmd.Transaction = transazione
            cmd.ExecuteNonQuery()
            transazione.Commit()
            cmd.Dispose()
            cmd = Nothing
            transazione.Dispose()
            transazione = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            aggiornamento_record = True
            conferma_aggiornamento()

        Catch ex As Exception
            If transazione IsNot Nothing Then transazione.Rollback()
            If connessione IsNot Nothing Then connessione.Dispose()
            aggiornamento_record = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try

        Return aggiornamento_record

    End Function
    ''' <summary>
    ''' Asks the user to confirm first; answering No returns False without opening a connection.
    ''' Otherwise it deletes the single row keyed by id and anno inside a transaction.
    ''' </summary>
    Public Function elimina_record(obj As tabella_corrispettivi) As Boolean

        elimina_record = False

        Dim risposta As Integer = MsgBox("Sei sicuro di voler eliminare il record selezionato", MsgBoxStyle.YesNo, titolo_libreria)

        If risposta = vbNo Then

            elimina_record = False
            Return elimina_record

        End If

        Dim transazione As OleDb.OleDbTransaction = Nothing

        Try

            Dim connessione As OleDb.OleDbConnection
            Dim cmd As OleDb.OleDbCommand

            connessione = New OleDb.OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            transazione = connessione.BeginTransaction()


            cmd = New OleDb.OleDbCommand
            cmd.Connection = connessione
            query = "DELETE FROM corrispettivi  WHERE id_corr=" & obj.id & " AND anno_corr=" & obj.anno

            cmd.CommandText = query
            cmd.Transaction = transazione
            cmd.ExecuteNonQuery()

            transazione.Commit()

            cmd.Dispose()
            cmd = Nothing
            transazione.Dispose()
            transazione = Nothing

            connessione.Close()
            connessione.Dispose()
            connessione = Nothing

            elimina_record = True


        Catch ex As Exception
            If transazione IsNot Nothing Then transazione.Rollback()
            elimina_record = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try

        Return elimina_record

    End Function
    ''' <summary>
    ''' Lists rows whose data_corr falls between dal and al inclusive, optionally narrowed by
    ''' payment type and corrispettivo type, with both descriptions joined in. Returns Nothing, not
    ''' an empty list, when nothing matches or an error occurs, so callers must check for Nothing.
    ''' </summary>
    Public Function elenco_record(dal As Date, al As Date, idpag As Integer, idtipo As Integer) As List(Of tabella_corrispettivi)

        elenco_record = Nothing
        Dim connessione As OleDb.OleDbConnection = Nothing
        Dim dr As OleDb.OleDbDataReader = Nothing
        Try

            ' Both joins are LEFT, so rows with no matching payment or type still appear with an
            ' empty description; Access SQL needs the parentheses around the first join. The dates
            ' become # delimited literals in month/day/year order, so the fifth of March is
            ' written 03/05/ followed by the year.
            query = "SELECT id_corr ,anno_corr,data_corr,importo_corr,fktipopag_corr,tipi_pagamenti.descrizione_pagamento AS dspg,fktipocorr,tipo_corrispettivo.descrizione_corr AS dscorr,entrate,uscite FROM (corrispettivi " & _
                " LEFT JOIN tipi_pagamenti ON tipi_pagamenti.id_pagamento=corrispettivi.fktipopag_corr) LEFT JOIN tipo_corrispettivo ON tipo_corrispettivo.id_tipocorr=corrispettivi.fktipocorr" & _
                     " WHERE data_corr BETWEEN  #" & dal.ToString("MM/dd/yyyy") & "# AND #" & al.ToString("MM/dd/yyyy") & "# "

            ' A value of zero or less means no filter on that column. For example, idpag 3 with
            ' idtipo 0 appends only " AND fktipopag_corr=3".
            If idpag > 0 Then
                query = query & " AND fktipopag_corr=" & idpag
            End If
            If idtipo > 0 Then
                query = query & " AND fktipocorr=" & idtipo
            End If


            connessione = New OleDb.OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            Dim cmd As New OleDb.OleDbCommand
            cmd.Connection = connessione
            cmd.CommandText = query

            dr = cmd.ExecuteReader()
            ' The list is created only when rows exist, which is why an empty result stays
            ' Nothing.
            If dr.HasRows Then
                elenco_record = New List(Of tabella_corrispettivi)
                Do While dr.Read()

                    Dim obj As New tabella_corrispettivi
                    With obj
                        .id = dr("id_corr")
                        .anno = dr("anno_corr")
                        .data = dr("data_corr")
                        .importo = dr("importo_corr")
                        .fktipopag = dr("fktipopag_corr")
                        ' A LEFT JOIN with no match yields DBNull here, and ToString turns it into
                        ' an empty string.
                        .descrizione_pagamento = dr("dspg").ToString()

                        ' IsNumeric is False for DBNull, so a null fktipocorr, entrate or uscite
                        ' is read as 0.
                        If IsNumeric(dr("fktipocorr")) Then
                            .fk_tipocorrispettivo = dr("fktipocorr")
                        Else
                            .fk_tipocorrispettivo = 0
                        End If
                        .descrizione_tipo_corr = dr("dscorr").ToString()
                        If IsNumeric(dr("entrate")) Then
                            .entrate = dr("entrate")
                        Else
                            .entrate = 0
                        End If
                        If IsNumeric(dr("uscite")) Then
                            .uscite = dr("uscite")
                        Else
                            .uscite = 0
                        End If

                    End With
                    elenco_record.Add(obj)

                    obj = Nothing
                Loop

            End If

            dr.Close()
            dr = Nothing
            cmd.Dispose()
            cmd = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing

        Catch ex As Exception
            ' Closes the reader and disposes the connection on failure. The method then returns
            ' Nothing even if some rows were already read.
            If dr IsNot Nothing Then dr.Close()
            If connessione IsNot Nothing Then connessione.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            elenco_record = Nothing
        End Try

        Return elenco_record
    End Function
    ''' <summary>
    ''' Looks up the row with obj's id and anno and returns a new object filled from it, using the
    ''' same joins and null handling as elenco_record. Only the first row is read, and Nothing is
    ''' returned when no row matches or on error.
    ''' </summary>
    Public Function dettagli_record(obj As tabella_corrispettivi) As tabella_corrispettivi

        dettagli_record = Nothing
        Dim connessione As OleDb.OleDbConnection = Nothing
        Dim dr As OleDb.OleDbDataReader = Nothing

        Try

            query = "SELECT id_corr ,anno_corr,data_corr,importo_corr,fktipopag_corr,tipi_pagamenti.descrizione_pagamento AS dspg,fktipocorr,tipo_corrispettivo.descrizione_corr AS dscorr,entrate,uscite FROM (corrispettivi " & _
                " LEFT JOIN tipi_pagamenti ON tipi_pagamenti.id_pagamento=corrispettivi.fktipopag_corr" & _
                ") LEFT JOIN tipo_corrispettivo ON tipo_corrispettivo.id_tipocorr=corrispettivi.fktipocorr" & _
                " WHERE id_corr = " & obj.id & " AND anno_corr=" & obj.anno


            connessione = New OleDb.OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            Dim cmd As New OleDb.OleDbCommand
            cmd.Connection = connessione
            cmd.CommandText = query

            dr = cmd.ExecuteReader()
            If dr.HasRows Then

                dettagli_record = New tabella_corrispettivi
                dr.Read()
                With dettagli_record
                    .id = dr("id_corr")
                    .anno = dr("anno_corr")
                    .data = dr("data_corr")
                    .importo = dr("importo_corr")
                    .fktipopag = dr("fktipopag_corr")
                    .descrizione_pagamento = dr("dspg").ToString()
                    If IsNumeric(dr("fktipocorr")) Then
                        .fk_tipocorrispettivo = dr("fktipocorr")
                    Else
                        .fk_tipocorrispettivo = 0
                    End If
                    .descrizione_tipo_corr = dr("dscorr").ToString()

                    If IsNumeric(dr("entrate")) Then
                        .entrate = dr("entrate")
                    Else
                        .entrate = 0
                    End If
                    If IsNumeric(dr("uscite")) Then
                        .uscite = dr("uscite")
                    Else
                        .uscite = 0
                    End If
                End With

            End If

            dr.Close()
            dr = Nothing
            cmd.Dispose()
            cmd = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing

        Catch ex As Exception
            If dr IsNot Nothing Then dr.Close()
            If connessione IsNot Nothing Then connessione.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            dettagli_record = Nothing
        End Try

        Return dettagli_record

    End Function
    ''' <summary>
    ''' Hands out the next id: it reads numeroindice from indici row 56, adds one, writes the result
    ''' back in the same transaction and returns it. For example, a stored 41 becomes 42 and 42 is
    ''' returned. Any failure rolls back and returns -1.
    ''' </summary>
    Public Function contatore_record() As Integer

        contatore_record = -1
        Dim transazione As OleDb.OleDbTransaction = Nothing
        Dim cmd As OleDb.OleDbCommand
        Dim connessione As OleDb.OleDbConnection = Nothing
        Dim dr As OleDb.OleDbDataReader = Nothing

        Try

            Dim contatore As Integer


            connessione = New OleDb.OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()

            transazione = connessione.BeginTransaction()


            cmd = New OleDb.OleDbCommand
            query = "SELECT * FROM indici WHERE idindice=56"
            cmd.Connection = connessione
            cmd.CommandText = query
            cmd.Transaction = transazione

            dr = cmd.ExecuteReader()
            contatore = 0
            ' If row 56 is missing, Read returns False and the field access below throws, which
            ' the handler turns into -1.
            Dim esito_lettura As Boolean = dr.Read()

            contatore = dr("numeroindice")
            contatore = contatore + 1
            dr.Close()
            dr = Nothing

            Dim cmd2 As New OleDb.OleDbCommand

            ' The read and the write share one transaction, so the increment commits together with
            ' the value it was based on or not at all.
            query = "UPDATE indici SET numeroindice=" & contatore & " WHERE idindice=56"
            cmd2.Connection = connessione
            cmd2.CommandText = query
            cmd2.Transaction = transazione
            cmd2.ExecuteNonQuery()

            cmd.Dispose()
            cmd = Nothing

            cmd2.Dispose()
            cmd2 = Nothing

            ' The result is assigned only after the commit, so a caller never receives a number
            ' whose increment was rolled back.
            transazione.Commit()
            transazione.Dispose()
            transazione = Nothing

            connessione.Dispose()
            connessione.Close()
            connessione = Nothing

            contatore_record = contatore


        Catch ex As Exception
            If dr IsNot Nothing Then dr.Close()
            If transazione IsNot Nothing Then
                transazione.Rollback()
                transazione.Dispose()
                transazione = Nothing
            End If
            If connessione IsNot Nothing Then connessione.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Contatore record")
            contatore_record = -1
        End Try
        Return contatore_record

    End Function

End Class
