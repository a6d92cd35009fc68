''' <summary>
''' Manages the regoleoliosfuso table through OleDb. It can create the table, insert, update, list,
''' fetch and delete rows, and draw new rule ids from a counter row in the indici table. Each method
''' builds its own connection from the stored connection string instead of keeping one open in a
''' field. Writes run inside a transaction that is committed after the statement and rolled back in
''' the Catch, where the error is shown in a message box and reported as False, Nothing or -1.
''' inserimento_record refuses -1, the value contatore_record returns on failure, and reads also
''' fill in article, nomenclature and cultivar descriptions.
''' </summary>
Public Class manager_regole_olio_sfuso

    ''' <summary>
    ''' Scratch text for the SQL statement being built; every method assigns it before executing, so
    ''' it never carries a statement from one call into the next.
    ''' </summary>
    Private query As String
    ''' <summary>
    ''' Connection string from the constructor; each method creates a fresh OleDbConnection from it.
    ''' </summary>
    Private stringa_di_connesione As String

    ''' <summary>
    ''' Only stores the connection string; no connection is opened until a method runs.
    ''' </summary>
    Public Sub New(ByVal connection_string As String)
        MyBase.New()
        Me.stringa_di_connesione = connection_string
    End Sub

    ''' <summary>
    ''' Creates regoleoliosfuso with idregola as primary key, then registers it through
    ''' manager_tabella_indici. Returns True only when both steps finish without an exception,
    ''' because the registration result itself is not checked.
    ''' </summary>
    Public Function crea_tabella() As Boolean

        Dim ok_query As Boolean = False
        Dim cn_tb As New OleDb.OleDbConnection
        cn_tb.ConnectionString = stringa_di_connesione

        ' Open sits before the Try, so a failure to connect reaches the caller as an exception
        ' instead of a False result.
        cn_tb.Open()

        Try
            ' YESNO is an Access/Jet column type. The column list here must stay in line with the
            ' INSERT, UPDATE and SELECT statements below.
            query = "CREATE TABLE regoleoliosfuso (idregola INTEGER PRIMARY KEY,recipiente_destinazione VARCHAR(50),fkarticoloscarico INTEGER,annatascarico VARCHAR(50),fkarticolocarico INTEGER,annatacarico VARCHAR(50),fknomeclatore1 INTEGER,cambiagiacenzaprima YESNO,fkarticoloottenuto INTEGER,annataottenuto VARCHAR(50),fknomeclatore2 INTEGER)"
            Dim cmd_table As OleDb.OleDbCommand = New OleDb.OleDbCommand(query, cn_tb)

            cmd_table.ExecuteNonQuery()
            cmd_table = Nothing

            ' The connection is closed before the index step, which is handed only the connection
            ' string and not this connection.
            cn_tb.Close()
            cn_tb = Nothing

            'aggiorno la tabella indici
            Dim obj_indice As New tabella_indici
            With obj_indice
                ' contatore_record reads and increments the indici row with idindice 59, the same
                ' number set as id here.
                .id = 59
                .tabella = "regoleoliosfuso"
                .numero = 0 'numeroriga iniziale
                .anno = 2019 'anno al quale far riferimento
                .contatore_per_anno = False
            End With

            Dim obj_manager_table As New manager_tabella_indici(stringa_di_connesione)
            obj_manager_table.inserimento_record(obj_indice)

            obj_indice = Nothing
            obj_manager_table = Nothing

            ok_query = True
        Catch ex As Exception
            cn_tb.Close()
            cn_tb = Nothing
            ok_query = False

        End Try

        Return ok_query
    End Function
    ''' <summary>
    ''' Inserts one rule in a transaction. On success it calls conferma_inserimento and returns
    ''' True; on failure it rolls back, shows the error and returns False.
    ''' </summary>
    Public Function inserimento_record(ByVal obj As tabella_regole_olio_sfuso) As Boolean
        Dim ok_query As Boolean = False
        ' -1 is what contatore_record returns when it fails, so an id from a failed counter call
        ' is rejected before any connection is opened.
        If obj.idregola = -1 Then
            MsgBox("Errore contatore", MsgBoxStyle.Critical, "DrateZo")
            Return False
        End If

        Dim cn_query As OleDb.OleDbConnection
        Dim cmd_query As OleDb.OleDbCommand
        Dim tr_query As OleDb.OleDbTransaction = Nothing

        Try
            cn_query = New OleDb.OleDbConnection
            cn_query.ConnectionString = Me.stringa_di_connesione

            cn_query.Open()
            tr_query = cn_query.BeginTransaction()

            cmd_query = New OleDb.OleDbCommand
            cmd_query.Connection = cn_query

            query = "INSERT INTO regoleoliosfuso (idregola,recipiente_destinazione,fkarticoloscarico,annatascarico,fkarticolocarico,annatacarico,fknomeclatore1,cambiagiacenzaprima,fkarticoloottenuto,annataottenuto,fknomeclatore2) VALUES (@idregola,@recipiente_destinazione,@fkarticoloscarico,@annatascarico,@fkarticolocarico,@annatacarico,@fknomeclatore1,@cambiagiacenzaprima,@fkarticoloottenuto,@annataottenuto,@fknomeclatore2)"
            ' OleDb binds parameters by position, not by name, so these calls follow the INSERT
            ' placeholder order exactly. Appending "" turns a Nothing string into an empty one.
            aggiungi_parametro(cmd_query, "@idregola", OleDb.OleDbType.Integer, obj.idregola)
            aggiungi_parametro(cmd_query, "@recipiente_destinazione", OleDb.OleDbType.VarChar, obj.recipiente_destinazione & "")
            aggiungi_parametro(cmd_query, "@fkarticoloscarico", OleDb.OleDbType.Integer, obj.fkarticoloscarico)
            aggiungi_parametro(cmd_query, "@annatascarico", OleDb.OleDbType.VarChar, obj.annatascarico & "")
            aggiungi_parametro(cmd_query, "@fkarticolocarico", OleDb.OleDbType.Integer, obj.fkarticolocarico)
            aggiungi_parametro(cmd_query, "@annatacarico", OleDb.OleDbType.VarChar, obj.annatacarico & "")
            aggiungi_parametro(cmd_query, "@fknomeclatore1", OleDb.OleDbType.Integer, obj.fknomeclatore1)
            aggiungi_parametro(cmd_query, "@cambiagiacenzaprima", OleDb.OleDbType.Boolean, obj.cambiagiacenzaprima)
            aggiungi_parametro(cmd_query, "@fkarticoloottenuto", OleDb.OleDbType.Integer, obj.fkarticoloottenuto)
            aggiungi_parametro(cmd_query, "@annataottenuto", OleDb.OleDbType.VarChar, obj.annataottenuto & "")
            aggiungi_parametro(cmd_query, "@fknomeclatore2", OleDb.OleDbType.Integer, obj.fknomeclatore2)


            cmd_query.CommandText = query
            cmd_query.Transaction = tr_query

            cmd_query.ExecuteNonQuery()
            tr_query.Commit()

            cmd_query.Dispose()
            cmd_query = Nothing
            tr_query.Dispose()
            tr_query = Nothing
            cn_query.Close()
            cn_query.Dispose()
            cn_query = Nothing

            ok_query = True
            ' conferma_inserimento is reached only after the commit and cleanup, once the row is
            ' stored. A duplicate idregola breaks the primary key, which ends in the Catch with a
            ' rollback and False.
            conferma_inserimento()

        Catch ex As Exception
            ' tr_query is still Nothing if opening the connection failed, so Rollback is attempted
            ' only on a transaction that was started.
            If tr_query IsNot Nothing Then tr_query.Rollback()
            ok_query = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")

        End Try
        Return ok_query
    End Function
    ''' <summary>
    ''' Rewrites every non-key column of the row whose idregola equals obj.idregola, inside a
    ''' transaction, then calls conferma_aggiornamento.
    ''' </summary>
    Public Function aggiornamento_record(ByVal obj As tabella_regole_olio_sfuso) As Boolean
        Dim ok_query As Boolean = False
        Dim tr_query As OleDb.OleDbTransaction = Nothing

        Try

            Dim cn_agg As New OleDb.OleDbConnection
            cn_agg.ConnectionString = stringa_di_connesione
            cn_agg.Open()
            Dim cmd_agg As New OleDb.OleDbCommand
            tr_query = cn_agg.BeginTransaction
            cmd_agg.Connection = cn_agg

            query = "UPDATE regoleoliosfuso SET recipiente_destinazione=@recipiente_destinazione,fkarticoloscarico=@fkarticoloscarico,annatascarico=@annatascarico,fkarticolocarico=@fkarticolocarico,annatacarico=@annatacarico,fknomeclatore1=@fknomeclatore1,cambiagiacenzaprima=@cambiagiacenzaprima,fkarticoloottenuto=@fkarticoloottenuto,annataottenuto=@annataottenuto,fknomeclatore2=@fknomeclatore2 WHERE idregola=@idregola"
            ' Parameters follow SET order, with @idregola added last to match its place in the
            ' WHERE clause. Because OleDb binds by position, adding it first would send the id
            ' into recipiente_destinazione and shift every later value by one.
            aggiungi_parametro(cmd_agg, "@recipiente_destinazione", OleDb.OleDbType.VarChar, obj.recipiente_destinazione & "")
            aggiungi_parametro(cmd_agg, "@fkarticoloscarico", OleDb.OleDbType.Integer, obj.fkarticoloscarico)
            aggiungi_parametro(cmd_agg, "@annatascarico", OleDb.OleDbType.VarChar, obj.annatascarico & "")
            aggiungi_parametro(cmd_agg, "@fkarticolocarico", OleDb.OleDbType.Integer, obj.fkarticolocarico)
            aggiungi_parametro(cmd_agg, "@annatacarico", OleDb.OleDbType.VarChar, obj.annatacarico & "")
            aggiungi_parametro(cmd_agg, "@fknomeclatore1", OleDb.OleDbType.Integer, obj.fknomeclatore1)
            aggiungi_parametro(cmd_agg, "@cambiagiacenzaprima", OleDb.OleDbType.Boolean, obj.cambiagiacenzaprima)
            aggiungi_parametro(cmd_agg, "@fkarticoloottenuto", OleDb.OleDbType.Integer, obj.fkarticoloottenuto)
            aggiungi_parametro(cmd_agg, "@annataottenuto", OleDb.OleDbType.VarChar, obj.annataottenuto & "")
            aggiungi_parametro(cmd_agg, "@fknomeclatore2", OleDb.OleDbType.Integer, obj.fknomeclatore2)
            aggiungi_parametro(cmd_agg, "@idregola", OleDb.OleDbType.Integer, obj.idregola)

            cmd_agg.CommandText = query
            cmd_agg.Transaction = tr_query

            ' The affected-row count is not used, so an idregola that matches no row still leads
            ' to True.
            cmd_agg.ExecuteNonQuery()

            tr_query.Commit()

            cmd_agg.Dispose()
            cmd_agg = Nothing

            tr_query.Dispose()
            tr_query = Nothing

            cn_agg.Close()
            cn_agg.Dispose()
            cn_agg = Nothing

            ok_query = True

            conferma_aggiornamento()

        Catch ex As Exception
            If tr_query IsNot Nothing Then tr_query.Rollback()
            ok_query = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Aggiornamento record")
        End Try

        Return ok_query
    End Function
    ''' <summary>
    ''' Lists rules with their looked-up descriptions, filtered by the non-empty or positive fields
    ''' of obj. It returns Nothing both when no row matches and on error, never an empty list.
    ''' </summary>
    Public Function elenco_record(ByVal obj As tabella_regole_olio_sfuso) As List(Of tabella_regole_olio_sfuso)

        Dim l As List(Of tabella_regole_olio_sfuso) = Nothing

        Try
            ' The nested parentheses are the Access SQL form for chaining several joins. LEFT JOIN
            ' keeps rules whose keys find no match and leaves those description columns Null.
            query = "SELECT idregola,recipiente_destinazione,fkarticoloscarico,annatascarico,fkarticolocarico,annatacarico,fknomeclatore1,cambiagiacenzaprima,fkarticoloottenuto,annataottenuto,fknomeclatore2,art1.descrizione AS dsartscar,art2.descrizione AS dsartcar,art3.descrizione AS dsartott,nm1.descrizione_mov AS nom1,nm2.descrizione_mov AS nom2,cul1.descrizione_cultivar AS culcar,cul2.descrizione_cultivar AS culscar,cul3.descrizione_cultivar AS culott FROM ((((((( regoleoliosfuso  LEFT JOIN articoli AS art1 ON art1.id_prodotto=regoleoliosfuso.fkarticoloscarico) LEFT JOIN articoli AS art2 ON art2.id_prodotto=regoleoliosfuso.fkarticolocarico) LEFT JOIN articoli AS art3 ON art3.id_prodotto=regoleoliosfuso.fkarticoloottenuto) LEFT JOIN nomeclatore_sian AS nm1 ON nm1.id_nomeclatore=regoleoliosfuso.fknomeclatore1) LEFT JOIN nomeclatore_sian AS nm2 ON nm2.id_nomeclatore=regoleoliosfuso.fknomeclatore2) LEFT JOIN cultivar AS cul1 ON cul1.id_cultivar=art1.fkcultivar) LEFT JOIN cultivar AS cul2 ON cul2.id_cultivar=art2.fkcultivar) LEFT JOIN cultivar AS cul3 ON cul3.id_cultivar=art3.fkcultivar"

            ' flagpar records whether WHERE has already been written, so later filters are joined
            ' with AND. Example: with recipiente_destinazione empty, fkarticoloscarico 5 and
            ' fkarticolocarico 7, the query gains " WHERE fkarticoloscarico=5 AND
            ' fkarticolocarico=7".
            Dim flagpar As Boolean = False
            If flagpar = False Then
                If obj.recipiente_destinazione <> "" Then
                    query = query & " WHERE recipiente_destinazione=@recipiente_destinazione"
                    flagpar = True
                End If
            Else
                If obj.recipiente_destinazione <> "" Then
                    query = query & " AND recipiente_destinazione=@recipiente_destinazione"
                End If
            End If


            If flagpar = False Then
                ' Zero or negative ids mean no filter on that column; positive ids are written
                ' into the text as plain numbers.
                If obj.fkarticoloscarico > 0 Then
                    query = query & " WHERE fkarticoloscarico=" & obj.fkarticoloscarico
                    flagpar = True
                End If
            Else
                If obj.fkarticoloscarico > 0 Then
                    query = query & " AND fkarticoloscarico=" & obj.fkarticoloscarico

                End If
            End If

            If flagpar = False Then
                If obj.fkarticolocarico > 0 Then
                    query = query & " WHERE fkarticolocarico=" & obj.fkarticolocarico
                    flagpar = True
                End If
            Else
                If obj.fkarticolocarico > 0 Then
                    query = query & " AND fkarticolocarico=" & obj.fkarticolocarico

                End If
            End If

            Dim cn_elenco As New OleDb.OleDbConnection
            cn_elenco.ConnectionString = stringa_di_connesione
            cn_elenco.Open()

            Dim cmd_elenco As New OleDb.OleDbCommand()
            cmd_elenco.Connection = cn_elenco
            cmd_elenco.CommandText = query
            ' The only parameter is added under the same non-empty test that put its placeholder
            ' into the query, which keeps placeholder and parameter in step.
            If obj.recipiente_destinazione <> "" Then aggiungi_parametro(cmd_elenco, "@recipiente_destinazione", OleDb.OleDbType.VarChar, obj.recipiente_destinazione)

            Dim rd_elenco As OleDb.OleDbDataReader = cmd_elenco.ExecuteReader

            ' l stays Nothing when no row matches, so callers must test for Nothing rather than
            ' for a zero Count.
            If rd_elenco.HasRows Then
                l = New List(Of tabella_regole_olio_sfuso)

                Dim obj_temp As tabella_regole_olio_sfuso
                While rd_elenco.Read
                    obj_temp = New tabella_regole_olio_sfuso
                    With obj_temp
                        ' Integer and Boolean fields are assigned straight from the reader, so a
                        ' Null there throws and the whole result becomes Nothing. Text fields go
                        ' through ToString, which turns Null into an empty string.
                        .idregola = rd_elenco("idregola")
                        .recipiente_destinazione = rd_elenco("recipiente_destinazione").ToString
                        .fkarticoloscarico = rd_elenco("fkarticoloscarico")
                        .annatascarico = rd_elenco("annatascarico").ToString
                        .fkarticolocarico = rd_elenco("fkarticolocarico")
                        .annatacarico = rd_elenco("annatacarico").ToString
                        .fknomeclatore1 = rd_elenco("fknomeclatore1")
                        .cambiagiacenzaprima = rd_elenco("cambiagiacenzaprima")
                        .fkarticoloottenuto = rd_elenco("fkarticoloottenuto")
                        .annataottenuto = rd_elenco("annataottenuto").ToString
                        .fknomeclatore2 = rd_elenco("fknomeclatore2")
                        .articolo_scarico = rd_elenco("dsartscar").ToString
                        ' The culscar text is appended after " - " only when non-empty. For
                        ' example, "Extra" with "Y" gives "Extra - Y", while an empty value leaves
                        ' "Extra" unchanged.
                        If rd_elenco("culscar").ToString <> "" Then .articolo_scarico = .articolo_scarico & " - " & rd_elenco("culscar").ToString
                        .articolo_carico = rd_elenco("dsartcar").ToString
                        If rd_elenco("culcar").ToString <> "" Then .articolo_carico = .articolo_carico & " - " & rd_elenco("culcar").ToString
                        .articolo_ottenuto = rd_elenco("dsartott").ToString
                        If rd_elenco("culott").ToString <> "" Then .articolo_ottenuto = .articolo_ottenuto & " - " & rd_elenco("culott").ToString
                        .descrizione_nomeclatore1 = rd_elenco("nom1").ToString
                        .descrizione_nomeclatore2 = rd_elenco("nom2").ToString

                    End With

                    l.Add(obj_temp)

                    obj_temp = Nothing

                End While

            End If
            rd_elenco.Close()
            rd_elenco = Nothing
            cmd_elenco.Dispose()
            cmd_elenco = Nothing

            cn_elenco.Close()
            cn_elenco.Dispose()
            cn_elenco = Nothing

        Catch ex As Exception
            ' Any rows collected before the error are dropped and Nothing is returned.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            l = Nothing
        End Try

        Return l
    End Function
    ''' <summary>
    ''' Fetches one rule by obj.idregola with the same joins as elenco_record. Unlike the list, it
    ''' does not append cultivar names to the article descriptions.
    ''' </summary>
    Public Function dettagli_record(ByVal obj As tabella_regole_olio_sfuso) As tabella_regole_olio_sfuso

        Dim r As tabella_regole_olio_sfuso = Nothing

        Try
            query = "SELECT idregola,recipiente_destinazione,fkarticoloscarico,annatascarico,fkarticolocarico,annatacarico,fknomeclatore1,cambiagiacenzaprima,fkarticoloottenuto,annataottenuto,fknomeclatore2,art1.descrizione AS dsartscar,art2.descrizione AS dsartcar,art3.descrizione AS dsartott,nm1.descrizione_mov AS nom1,nm2.descrizione_mov AS nom2,cul1.descrizione_cultivar AS culcar,cul2.descrizione_cultivar AS culscar,cul3.descrizione_cultivar AS culott FROM ((((((( regoleoliosfuso  LEFT JOIN articoli AS art1 ON art1.id_prodotto=regoleoliosfuso.fkarticoloscarico) LEFT JOIN articoli AS art2 ON art2.id_prodotto=regoleoliosfuso.fkarticolocarico) LEFT JOIN articoli AS art3 ON art3.id_prodotto=regoleoliosfuso.fkarticoloottenuto) LEFT JOIN nomeclatore_sian AS nm1 ON nm1.id_nomeclatore=regoleoliosfuso.fknomeclatore1) LEFT JOIN nomeclatore_sian AS nm2 ON nm2.id_nomeclatore=regoleoliosfuso.fknomeclatore2) LEFT JOIN cultivar AS cul1 ON cul1.id_cultivar=art1.fkcultivar) LEFT JOIN cultivar AS cul2 ON cul2.id_cultivar=art2.fkcultivar) LEFT JOIN cultivar AS cul3 ON cul3.id_cultivar=art3.fkcultivar WHERE idregola=" & obj.idregola

            Dim cn_elenco As New OleDb.OleDbConnection
            cn_elenco.ConnectionString = stringa_di_connesione
            cn_elenco.Open()

            Dim cmd_elenco As New OleDb.OleDbCommand()
            cmd_elenco.Connection = cn_elenco
            cmd_elenco.CommandText = query

            Dim rd_elenco As OleDb.OleDbDataReader = cmd_elenco.ExecuteReader

            ' HasRows guards the single Read, so an absent id leaves r as Nothing instead of
            ' failing on field access. Only the first row is used.
            If rd_elenco.HasRows Then

                rd_elenco.Read()

                r = New tabella_regole_olio_sfuso


                With r

                    .idregola = rd_elenco("idregola")
                    .recipiente_destinazione = rd_elenco("recipiente_destinazione").ToString
                    .fkarticoloscarico = rd_elenco("fkarticoloscarico")
                    .annatascarico = rd_elenco("annatascarico").ToString
                    .fkarticolocarico = rd_elenco("fkarticolocarico")
                    .annatacarico = rd_elenco("annatacarico").ToString
                    .fknomeclatore1 = rd_elenco("fknomeclatore1")
                    .cambiagiacenzaprima = rd_elenco("cambiagiacenzaprima")
                    .fkarticoloottenuto = rd_elenco("fkarticoloottenuto")
                    .annataottenuto = rd_elenco("annataottenuto").ToString
                    .fknomeclatore2 = rd_elenco("fknomeclatore2")
                    .articolo_scarico = rd_elenco("dsartscar").ToString
                    .articolo_carico = rd_elenco("dsartcar").ToString
                    .articolo_ottenuto = rd_elenco("dsartott").ToString
                    .descrizione_nomeclatore1 = rd_elenco("nom1").ToString
                    .descrizione_nomeclatore2 = rd_elenco("nom2").ToString

                End With

            End If

            rd_elenco.Close()
            rd_elenco = Nothing

            cmd_elenco.Dispose()
            cmd_elenco = Nothing

            cn_elenco.Close()
            cn_elenco.Dispose()
            cn_elenco = Nothing

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            r = Nothing
        End Try

        Return r
    End Function

    ''' <summary>
    ''' Deletes the row matching obj.idregola after a Yes/No prompt. The prompt comes before any
    ''' connection is opened, so answering No changes nothing and returns False.
    ''' </summary>
    Public Function elimina_record(ByVal obj As tabella_regole_olio_sfuso) As Boolean

        Dim ok As Boolean = False
        Dim tr_ins As OleDb.OleDbTransaction = Nothing
        Dim cmd_insert As OleDb.OleDbCommand
        Dim cn_insert As OleDb.OleDbConnection
        Dim q As Integer

        ok = False

        'richiedo conferma
        q = MsgBox("Sei sicuro di voler eliminare il record selezionato", MsgBoxStyle.YesNo, titolo_libreria)

        'se la risposta è no ,abbandono la procedura
        If q = MsgBoxResult.No Then
            ok = False
            Return ok
        End If


        Try

            'definisce i componenti della transazione

            cn_insert = New OleDb.OleDbConnection
            cn_insert.ConnectionString = stringa_di_connesione

            'inizia la transazione
            cn_insert.Open()
            tr_ins = cn_insert.BeginTransaction()

            'definisce il comando
            cmd_insert = New OleDb.OleDbCommand()

            cmd_insert.Connection = cn_insert

            'definisce la query
            query = "DELETE FROM regoleoliosfuso  WHERE idregola=@idregola"
            aggiungi_parametro(cmd_insert, "@idregola", OleDb.OleDbType.Integer, obj.idregola)

            'aggiunge la query al comando in fase di transazione all'oggetto transazione
            cmd_insert.CommandText = query
            ' As with the update, the affected-row count is ignored, so True is returned even when
            ' no row had that id.
            cmd_insert.Transaction = tr_ins

            'eseguo l'operazione
            cmd_insert.ExecuteNonQuery()

            'se tutto è andato a buon fine committo
            tr_ins.Commit()

            'chiudo tutto
            cmd_insert.Dispose()
            cmd_insert = Nothing
            tr_ins.Dispose()
            tr_ins = Nothing
            cn_insert.Close()
            cn_insert.Dispose()
            cn_insert = Nothing

            'se sono qui tutto ok
            ok = True


        Catch ex As Exception
            ' tr_ins is Nothing if opening the connection or starting the transaction failed, so
            ' Rollback runs only on a started transaction.
            If tr_ins IsNot Nothing Then tr_ins.Rollback()
            ok = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")

        End Try

        Return ok
    End Function
    ''' <summary>
    ''' Hands out the next number from the indici row with idindice 59 by reading numeroindice,
    ''' adding one, writing it back and returning it. Example: a stored 41 becomes 42 and 42 is
    ''' returned. Any failure yields -1.
    ''' </summary>
    Public Function contatore_record() As Integer
        Dim numero_contatore As Integer

        Dim tr_cnt As OleDb.OleDbTransaction = Nothing
        Dim cmd_cnt As OleDb.OleDbCommand
        Dim cmd_indici_aggiornamento As OleDb.OleDbCommand
        Dim cn_cnt As OleDb.OleDbConnection
        Dim valore_incrementato As Integer
        Dim rd_cnt As OleDb.OleDbDataReader

        Try
            numero_contatore = -1 ' il comando torna -1 se c'è un errore

            cn_cnt = New OleDb.OleDbConnection
            cn_cnt.ConnectionString = stringa_di_connesione
            cn_cnt.Open()

            tr_cnt = cn_cnt.BeginTransaction
            cmd_cnt = New OleDb.OleDbCommand

            'devo decidere l'indice da leggere
            query = "SELECT * FROM indici WHERE idindice=59"

            cmd_cnt.Connection = cn_cnt
            cmd_cnt.CommandText = query
            cmd_cnt.Transaction = tr_cnt
            ' Read's result is not tested. If the row is missing, reading numeroindice throws, the
            ' transaction is rolled back and -1 is returned.
            rd_cnt = cmd_cnt.ExecuteReader

            valore_incrementato = 0
            rd_cnt.Read()
            valore_incrementato = rd_cnt("numeroindice")
            valore_incrementato = valore_incrementato + 1

            rd_cnt.Close()
            rd_cnt = Nothing


            'devo aggiornare il valore dell'indice
            cmd_indici_aggiornamento = New OleDb.OleDbCommand
            ' The SELECT and this UPDATE share tr_cnt, so the incremented value is committed only
            ' if both succeed.
            query = "UPDATE indici SET numeroindice=" & valore_incrementato & " WHERE idindice=59"

            cmd_indici_aggiornamento.Connection = cn_cnt
            cmd_indici_aggiornamento.CommandText = query
            cmd_indici_aggiornamento.Transaction = tr_cnt
            cmd_indici_aggiornamento.ExecuteNonQuery()

            cmd_cnt.Dispose()
            cmd_cnt = Nothing

            cmd_indici_aggiornamento.Dispose()
            cmd_indici_aggiornamento = Nothing

            tr_cnt.Commit()
            tr_cnt.Dispose()
            tr_cnt = Nothing

            cn_cnt.Dispose()
            cn_cnt.Close()
            cn_cnt = Nothing

            ' The new value is assigned only after Commit, so a failure at any earlier step leaves
            ' the -1 set at the start.
            numero_contatore = valore_incrementato


        Catch ex As Exception
            If tr_cnt IsNot Nothing Then
                tr_cnt.Rollback()
                tr_cnt.Dispose()
                tr_cnt = Nothing
            End If
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Contatore record")
            numero_contatore = -1

        End Try

        Return numero_contatore
    End Function

End Class
