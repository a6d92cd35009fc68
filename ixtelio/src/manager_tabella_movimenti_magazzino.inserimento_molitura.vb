Imports System.Data.OleDb

Partial Public Class manager_tabella_movimenti_magazzino

    ''' <summary>
    ''' Records one milling as a single transaction: the olive unload, then the oil, pomace and
    ''' water loads, then the traceability update of each milled lot in obj. Any of the four
    ''' movements may be Nothing and is then skipped. obj may not be Nothing: its Count is read
    ''' inside Try, so Nothing ends in the Catch and a rollback. An empty list updates no rows.
    ''' Returns True only when the commit succeeds; every abort, refusal or exception returns False.
    ''' </summary>
    Public Function inserimento_molitura(ByVal objscarico_olive As tabella_movimenti_magazzino, ByVal objcarico_olio As tabella_movimenti_magazzino, ByVal objcarico_sansa As tabella_movimenti_magazzino, ByVal objcarico_acqua As tabella_movimenti_magazzino, ByVal obj As List(Of tabella_movimenti_magazzino)) As Boolean
        ' query is shared across the method and reassigned before each command, so after the call
        ' it holds the last statement run.
        query = ""
        ' The connection belongs to this call alone. Every command, each verifica_id check and the
        ' transaction all run on it. Every route out of the Try closes it and sets the local to
        ' Nothing before end_function, so the code after the label never touches it.
        Dim connessione As System.Data.OleDb.OleDbConnection
        ' Because it starts at False, any route that reaches end_function without passing the
        ' commit returns False. The explicit False assignments on the early exits and in the Catch
        ' restate this value rather than change it.
        Dim inserimento_riuscito As Boolean = False
        ' It is declared before the Try and started inside it, so the Catch can reach the same
        ' transaction object and roll back whatever the insert and update blocks have already
        ' executed.
        Dim transazione As OleDbTransaction = Nothing
        connessione = New System.Data.OleDb.OleDbConnection
        ' stringa_di_connesione is a member of the class, not a parameter. The same value is later
        ' handed to manager_tabella_recipienti for the oil stock read.
        connessione.ConnectionString = stringa_di_connesione
        ' Opening happens outside Try, so a connection failure reaches the caller as an exception
        ' instead of returning False.
        connessione.Open()
        ' The early exits leave this block with GoTo end_function, which VB allows out of a Try.
        ' They skip both the remaining blocks and the Catch, so only a thrown exception reaches
        ' the Catch.
        Try
            ' Every insert and update below runs in this one transaction, so the olives out, the
            ' three products in and the traceability updates are committed together or not at all.
            transazione = connessione.BeginTransaction(System.Data.IsolationLevel.ReadUncommitted)

            ' The blocks run in a fixed order: olives, oil, pomace, water, then the lot updates. A
            ' later block that aborts therefore runs after the earlier rows have already executed
            ' in the open transaction. For that reason every abort has to end without reaching the
            ' Commit at the bottom.
            If Not IsNothing(objscarico_olive) Then
                ' An id_magazzino of -1 is treated as a failed record counter and stops the
                ' operation before this row is written. Commit is never reached on this path, so
                ' rows inserted earlier by this call are not committed.
                If objscarico_olive.id_magazzino = -1 Then
                    ' The message box is modal, so the cleanup and the False return wait until the
                    ' operator dismisses it. The caller receives no exception, only the False
                    ' result.
                    MsgBox("Errore contatore record", MsgBoxStyle.Critical, "DrateZo")
                    transazione = Nothing
                    connessione.Close()
                    connessione = Nothing
                    inserimento_riuscito = False
                    ' Jumping from here skips everything else in the method, including the oil,
                    ' pomace and water loads and the traceability loop, even when those arguments
                    ' were supplied.
                    GoTo end_function
                End If
                ' A row's key is the pair id_magazzino and anno, and a False result from
                ' verifica_id is treated as a duplicate that stops the operation. It receives this
                ' connection and transaction, so the check runs inside the same transaction as the
                ' inserts before it.
                If verifica_id("magazzino", "id_magazzino", "anno", objscarico_olive.id_magazzino, objscarico_olive.anno, connessione, transazione) = False Then
                    ' This check runs before the command is built, so a row rejected as a
                    ' duplicate costs no parameter work. The exit then follows the same steps as
                    ' the counter branch: message, drop the transaction reference, close, return
                    ' False.
                    MsgBox("Indice già inserito", MsgBoxStyle.Critical, "DrateZo")
                    transazione = Nothing
                    connessione.Close()
                    connessione = Nothing
                    inserimento_riuscito = False
                    GoTo end_function
                End If

                ' Each block declares its own comando inside its If, so the name is reused from
                ' block to block without clashing.
                Dim comando As OleDbCommand
                comando = New OleDbCommand
                ' Each movement gets a new command: its block creates, fills, executes and
                ' disposes its own OleDbCommand. Parameters from one insert therefore never carry
                ' into the next, while all of them share the single connection opened above.
                comando.Connection = connessione

                ' OleDb binds parameters by position, not by name, so the aggiungi_parametro calls
                ' below must follow the column order of this VALUES list exactly. Adding, removing
                ' or moving a column means moving its parameter to the same place; the @names
                ' serve only as labels.
                query = "INSERT INTO magazzino (id_magazzino,fk_anagrafica,denominazione_anagrafica,codice_anagrafica,fk_articolo,codice_articolo,descrizione_articolo,um,carico,scarico,prezzo_netto,iva,causale_documento,fk_testata_documento,fk_rigo_documento,anno,data,fk_listino,annotazione,fk_magazzino,cod_lotto,fk_catsian,fk_orsian,fk_orspecsian,ps,ef,bio,fk_cultivar,fk_registro,fk_recipiente,annata,lotto_carico,data_operazione,fk_recdest,fk_magdest,fk_nomeclatore,id_operazione_precedente,fk_lotto_confezionato,nop,fkcommittente,ndoc,fk_lotto_confezionamento_dest,nopsian,ctz,incvz,fktipodoc,codice_committente,denominazione_committente,ivato,pagato,fatturato,fkfd,molite,idltrec,idltrecdest,fkimballo,collic,collis,pdne,collitot,fkivart,poszn,targa,bilancia,contatorebilancia,autofattura1,fattura1,dataraccolta,qtamol,qtadamol,qtaolio,qtasansa,qtaacqua,fklinea,idop_causale,resa_olio_1,resa_sansa_1,resa_acqua_1,idtracciamol,dataop1,fktracciaimb) VALUES (@id_magazzino,@fk_anagrafica,@denominazione_anagrafica,@codice_anagrafica,@fk_articolo,@codice_articolo,@descrizione_articolo,@um,@carico,@scarico,@prezzo_netto,@iva,@causale_documento,@fk_testata_documento,@fk_rigo_documento,@anno,@data,@fk_listino,@annotazione,@fk_magazzino,@cod_lotto,@fk_catsian,@fk_orsian,@fk_orspecsian,@ps,@ef,@bio,@fk_cultivar,@fk_registro,@fk_recipiente,@annata,@lotto_carico,@data_operazione,@fk_recdest,@fk_magdest,@fk_nomeclatore,@id_operazione_precedente,@fk_lotto_confezionato,@nop,@fkcommittente,@ndoc,@fk_lotto_confezionamento_dest,@nopsian,@ctz,@incvz,@fktipodoc,@codice_committente,@denominazione_committente,@ivato,@pagato,@fatturato,@fkfd,@molite,@idltrec,@idltrecdest,@fkimballo,@collic,@collis,@pdne,@collitot,@fkivart,@poszn,@targa,@bilancia,@contatorebilancia,@autofattura1,@fattura1,@dataraccolta,@qtamol,@qtadamol,@qtaolio,@qtasansa,@qtaacqua,@fklinea,@idop_causale,@resa_olio_1,@resa_sansa_1,@resa_acqua_1,@idtracciamol,@dataop1,@fktracciaimb)"
                ' Several properties differ in name from the columns they fill. For example,
                ' annotazioni goes to annotazione, codice_lotto to cod_lotto, fk_categoria_sian to
                ' fk_catsian and fkfondo to fkfd. Match a column to its value by position in the
                ' list, not by spelling.
                With objscarico_olive
                    ' The key written here is the same value that just passed the -1 test and
                    ' verifica_id, so changing which property supplies it means changing both
                    ' checks as well.
                    aggiungi_parametro(comando, "@id_magazzino", OleDbType.Integer, .id_magazzino)
                    aggiungi_parametro(comando, "@fk_anagrafica", OleDbType.Integer, .fk_anagrafica)
                    ' Appending "" turns a Nothing string into an empty one, so text columns
                    ' receive "" rather than Nothing. The same pattern is used for every VarChar
                    ' value.
                    aggiungi_parametro(comando, "@denominazione_anagrafica", OleDbType.VarChar, .denominazione_anagrafica & "")
                    aggiungi_parametro(comando, "@codice_anagrafica", OleDbType.VarChar, .codice_anagrafica & "")
                    aggiungi_parametro(comando, "@fk_articolo", OleDbType.Integer, .fk_articolo)
                    aggiungi_parametro(comando, "@codice_articolo", OleDbType.VarChar, .codice_articolo & "")
                    aggiungi_parametro(comando, "@descrizione_articolo", OleDbType.VarChar, .descrizione_articolo & "")
                    aggiungi_parametro(comando, "@um", OleDbType.VarChar, .um & "")
                    ' carico and scarico are both written exactly as the caller set them. This
                    ' method computes no quantity, so which of the two holds the unloaded olives
                    ' is decided by the caller, not here.
                    aggiungi_parametro(comando, "@carico", OleDbType.Double, .carico)
                    aggiungi_parametro(comando, "@scarico", OleDbType.Double, .scarico)
                    aggiungi_parametro(comando, "@prezzo_netto", OleDbType.Double, .prezzo_netto)
                    aggiungi_parametro(comando, "@iva", OleDbType.Double, .iva)
                    aggiungi_parametro(comando, "@causale_documento", OleDbType.VarChar, .causale_documento & "")
                    aggiungi_parametro(comando, "@fk_testata_documento", OleDbType.Integer, .fk_testata_documento)
                    aggiungi_parametro(comando, "@fk_rigo_documento", OleDbType.Integer, .fk_rigo_documento)
                    ' anno is the second half of the row key. Together with id_magazzino it is
                    ' what verifica_id checks and what the traceability updates later match in
                    ' their WHERE clause.
                    aggiungi_parametro(comando, "@anno", OleDbType.Integer, .anno)
                    ' A document date not recognized by IsDate is stored as NULL instead.
                    If IsDate(.data_documento) Then
                        ' IsDate accepts either a Date value or text that parses as a date. A
                        ' value it accepts is handed on unchanged, declared as OleDbType.Date.
                        aggiungi_parametro(comando, "@data", OleDbType.Date, .data_documento)
                    Else
                        ' The NULL goes in at the same position, so the positional order holds
                        ' whichever branch runs.
                        comando.Parameters.AddWithValue("@data", DBNull.Value)
                    End If
                    aggiungi_parametro(comando, "@fk_listino", OleDbType.Integer, .fk_listino)
                    aggiungi_parametro(comando, "@annotazione", OleDbType.VarChar, .annotazioni & "")
                    aggiungi_parametro(comando, "@fk_magazzino", OleDbType.Integer, .fk_magazzino)
                    aggiungi_parametro(comando, "@cod_lotto", OleDbType.VarChar, .codice_lotto & "")
                    aggiungi_parametro(comando, "@fk_catsian", OleDbType.Integer, .fk_categoria_sian)
                    aggiungi_parametro(comando, "@fk_orsian", OleDbType.Integer, .fk_origine_sian)
                    aggiungi_parametro(comando, "@fk_orspecsian", OleDbType.VarChar, .descrizione_origine_specifica_sian & "")
                    aggiungi_parametro(comando, "@ps", OleDbType.Boolean, .prima_spremitura)
                    aggiungi_parametro(comando, "@ef", OleDbType.Boolean, .estratto_freddo)
                    aggiungi_parametro(comando, "@bio", OleDbType.Boolean, .biologico)
                    aggiungi_parametro(comando, "@fk_cultivar", OleDbType.Integer, .fk_cultivar)
                    aggiungi_parametro(comando, "@fk_registro", OleDbType.Integer, .fk_registro)
                    aggiungi_parametro(comando, "@fk_recipiente", OleDbType.Integer, .fk_recipiente)
                    aggiungi_parametro(comando, "@annata", OleDbType.VarChar, .annata & "")
                    aggiungi_parametro(comando, "@lotto_carico", OleDbType.VarChar, .lotto_carico & "")
                    ' data_operazione keeps its full date and time here. The oil block also
                    ' derives its stock-check moment from this same property.
                    aggiungi_parametro(comando, "@data_operazione", OleDbType.Date, .data_operazione)
                    aggiungi_parametro(comando, "@fk_recdest", OleDbType.Integer, .fk_rec_destinazione)
                    aggiungi_parametro(comando, "@fk_magdest", OleDbType.Integer, .fk_idmagazzino_destinazione)
                    aggiungi_parametro(comando, "@fk_nomeclatore", OleDbType.Integer, .fk_nomeclatore)
                    aggiungi_parametro(comando, "@id_operazione_precedente", OleDbType.Integer, .id_operazione_precedente)
                    aggiungi_parametro(comando, "@fk_lotto_confezionato", OleDbType.Integer, .fk_lotto_confezionato)
                    ' numero_operazione fills nop, and numero_operazioni_sian further down fills
                    ' nopsian. Both are integers copied from the movement; no numbering is done in
                    ' this method.
                    aggiungi_parametro(comando, "@nop", OleDbType.Integer, .numero_operazione)
                    aggiungi_parametro(comando, "@fkcommittente", OleDbType.Integer, .fkcommittente)
                    aggiungi_parametro(comando, "@ndoc", OleDbType.VarChar, .numero_documento & "")
                    aggiungi_parametro(comando, "@fk_lotto_confezionamento_dest", OleDbType.Integer, .fk_lotto_confezionamento_destinazione)
                    aggiungi_parametro(comando, "@nopsian", OleDbType.Integer, .numero_operazioni_sian)
                    aggiungi_parametro(comando, "@ctz", OleDbType.Boolean, .conto_terzi)
                    aggiungi_parametro(comando, "@incvz", OleDbType.Boolean, .in_conversione)
                    aggiungi_parametro(comando, "@fktipodoc", OleDbType.Integer, .fk_tipodocumento)
                    aggiungi_parametro(comando, "@codice_committente", OleDbType.VarChar, .codice_committente & "")
                    aggiungi_parametro(comando, "@denominazione_committente", OleDbType.VarChar, .denominazione_committente & "")
                    aggiungi_parametro(comando, "@ivato", OleDbType.Boolean, .prezzo_ivato)
                    aggiungi_parametro(comando, "@pagato", OleDbType.Boolean, .pagato)
                    aggiungi_parametro(comando, "@fatturato", OleDbType.Boolean, .fatturato)
                    aggiungi_parametro(comando, "@fkfd", OleDbType.Integer, .fkfondo)
                    aggiungi_parametro(comando, "@molite", OleDbType.Boolean, .molite)
                    aggiungi_parametro(comando, "@idltrec", OleDbType.VarChar, .idlottorec & "")
                    aggiungi_parametro(comando, "@idltrecdest", OleDbType.VarChar, .idlottorecdest & "")
                    aggiungi_parametro(comando, "@fkimballo", OleDbType.Integer, .fkimballo)
                    aggiungi_parametro(comando, "@collic", OleDbType.Double, .colli_carico)
                    aggiungi_parametro(comando, "@collis", OleDbType.Double, .colli_scarico)
                    aggiungi_parametro(comando, "@pdne", OleDbType.Integer, .pedane)
                    aggiungi_parametro(comando, "@collitot", OleDbType.Double, .colli_totali)
                    aggiungi_parametro(comando, "@fkivart", OleDbType.Integer, .fk_iva)
                    aggiungi_parametro(comando, "@poszn", OleDbType.VarChar, .posizione & "")
                    aggiungi_parametro(comando, "@targa", OleDbType.VarChar, .targa & "")
                    aggiungi_parametro(comando, "@bilancia", OleDbType.VarChar, .bilancia & "")
                    ' contatorebilancia receives numero_bilancia as an Integer, while bilancia on
                    ' the line above is stored as text.
                    aggiungi_parametro(comando, "@contatorebilancia", OleDbType.Integer, .numero_bilancia)
                    aggiungi_parametro(comando, "@autofattura1", OleDbType.Boolean, .autofattura)
                    aggiungi_parametro(comando, "@fattura1", OleDbType.Boolean, .fattura)
                    ' Same rule for the harvest date: anything IsDate rejects becomes NULL,
                    ' keeping its place in the order.
                    If IsDate(.data_raccolta) Then
                        ' The harvest date follows the same IsDate test as the document date. An
                        ' accepted value is passed on unchanged with OleDbType.Date.
                        aggiungi_parametro(comando, "@dataraccolta", OleDbType.Date, .data_raccolta)
                    Else
                        comando.Parameters.AddWithValue("@dataraccolta", DBNull.Value)
                    End If
                    ' The five quantity columns are written on every movement row from that row's
                    ' own object. The olive, oil, pomace and water rows each carry whatever
                    ' quantities their caller filled in, and nothing here makes them agree with
                    ' one another.
                    aggiungi_parametro(comando, "@qtamol", OleDbType.Double, .qta_molita)
                    aggiungi_parametro(comando, "@qtadamol", OleDbType.Double, .qta_da_molire)
                    aggiungi_parametro(comando, "@qtaolio", OleDbType.Double, .qta_olio)
                    aggiungi_parametro(comando, "@qtasansa", OleDbType.Double, .qta_sansa)
                    aggiungi_parametro(comando, "@qtaacqua", OleDbType.Double, .qta_acqua)
                    aggiungi_parametro(comando, "@fklinea", OleDbType.Integer, .fk_linea_lavorazione)
                    aggiungi_parametro(comando, "@idop_causale", OleDbType.Integer, .cod_operazione_causale)
                    ' The three yields are stored as Double exactly as received. No ratio is
                    ' computed from the quantities anywhere in this method.
                    aggiungi_parametro(comando, "@resa_olio_1", OleDbType.Double, .resa_olio)
                    aggiungi_parametro(comando, "@resa_sansa_1", OleDbType.Double, .resa_sansa)
                    aggiungi_parametro(comando, "@resa_acqua_1", OleDbType.Double, .resa_acqua)
                    ' id_traccia_molitura fills idtracciamol. The traceability loop at the end
                    ' writes the same column on each milled lot row, from that lot's own item.
                    aggiungi_parametro(comando, "@idtracciamol", OleDbType.Integer, .id_traccia_molitura)
                    ' dataop1 keeps only the day of the operation, passed as a date with the time
                    ' dropped. data_operazione above stores the full date and time.
                    aggiungi_parametro(comando, "@dataop1", OleDbType.Date, .data_operazione.Date)
                    ' The olive row always stores 0 in fktracciaimb. The oil row writes
                    ' lottorecipiente in that last position instead, and the pomace and water rows
                    ' write neither column.
                    aggiungi_parametro(comando, "@fktracciaimb", OleDbType.Integer, 0)
                End With

                ' Assigning the text after the parameters works, because OleDb combines
                ' CommandText with the Parameters collection only when the command executes.
                comando.CommandText = query
                ' A command on a connection with a pending transaction must carry that
                ' transaction, or ExecuteNonQuery throws; this also places the insert inside the
                ' single unit of work.
                comando.Transaction = transazione
                ' A failure here jumps to the Catch, which rolls back the whole transaction.
                comando.ExecuteNonQuery()
                ' Disposing the command does not close its connection. The same open connection
                ' and the pending transaction carry over to the next block.
                comando.Dispose()
                comando = Nothing
            End If

            ' Between the key check and the insert, the oil block adds optional stock checks on
            ' the container in fk_recipiente. These checks are the only place in this method that
            ' asks the operator a Yes/No question.
            If Not IsNothing(objcarico_olio) Then
                If objcarico_olio.id_magazzino = -1 Then
                    MsgBox("Errore contatore record", MsgBoxStyle.Critical, "DrateZo")
                    transazione = Nothing
                    connessione.Close()
                    connessione = Nothing
                    inserimento_riuscito = False
                    GoTo end_function
                End If
                ' Same key check as for the olives. The olive row written above in this call is in
                ' the same transaction.
                If verifica_id("magazzino", "id_magazzino", "anno", objcarico_olio.id_magazzino, objcarico_olio.anno, connessione, transazione) = False Then
                    MsgBox("Indice già inserito", MsgBoxStyle.Critical, "DrateZo")
                    transazione = Nothing
                    connessione.Close()
                    connessione = Nothing
                    inserimento_riuscito = False
                    GoTo end_function
                End If
                ' Stock checks apply only to the oil load, only when its own flag does not turn
                ' them off, and only when a container is set (fk_recipiente above zero). Olives,
                ' pomace and water go straight to their insert.
                If Not objcarico_olio.disattiva_controllo_giacenza_articoli Then
                    ' When fk_recipiente is 0, neither the manager nor a tabella_recipienti is
                    ' created, so no database read is made outside the transaction for this load.
                    If objcarico_olio.fk_recipiente > 0 Then
                        ' This new instance is replaced by the lookup result before any check
                        ' reads it, so its own initial contents never reach the comparisons below.
                        Dim recipiente As New tabella_recipienti
                        ' The manager gets only the connection string, not this connection or
                        ' transaction, so its stock read is not part of this transaction.
                        Dim manager As New manager_tabella_recipienti(stringa_di_connesione)
                        Dim datagiacenza As Date
                        ' A time of exactly 00:00 is taken as a date with no time, so the stock is
                        ' read as of 23:59 of that day and includes every movement of the day. Any
                        ' other time is used as it stands: an operation at 00:00 checks stock at
                        ' 23:59 of the same day, while one at 10:15 checks it at 10:15.
                        If objcarico_olio.data_operazione.ToString("HH:mm") = "00:00" Then
                            ' For an operation stamped day D at 00:00, Date gives D 00:00,
                            ' AddHours(23) gives D 23:00 and AddMinutes(59) gives D 23:59:00. That
                            ' last value is the moment passed to the stock read.
                            datagiacenza = objcarico_olio.data_operazione.Date.AddHours(23).AddMinutes(59)
                        Else
                            datagiacenza = objcarico_olio.data_operazione
                        End If
                        ' The third argument is the constant False. The returned
                        ' tabella_recipienti supplies fk_articolo, annata and disponibilità to the
                        ' three checks below, and a Nothing result is handled by the next test.
                        recipiente = manager.dettagli_giacenza_al(datagiacenza, objcarico_olio.fk_recipiente, False)
                        manager = Nothing
                        ' If no container details come back, the article, vintage and quantity
                        ' checks are all skipped and the oil row is still inserted.
                        If Not IsNothing(recipiente) Then
                            ' A container with no article (fk_articolo zero or less) accepts any
                            ' article; the mismatch is checked only when it already holds one.
                            If recipiente.fk_articolo > 0 Then
                                ' Both values are integer keys compared exactly. A container
                                ' holding article 12 with a load of article 15 warns, while a load
                                ' of article 12 passes without a message.
                                If recipiente.fk_articolo <> objcarico_olio.fk_articolo Then
                                    ' This first box only informs and offers no choice. The
                                    ' decision comes from the Yes/No box that follows.
                                    MsgBox("Attenzione l'articolo selezionato non è presente", MsgBoxStyle.Critical, "DrateZo")
                                    ' Each warning is advisory. Yes moves on to the next check or
                                    ' to the insert, and No aborts the whole operation.
                                    Dim documento_msg As Integer = MsgBox("Voui proseguire?", MsgBoxStyle.YesNo, "DrateZo")
                                    ' MsgBox returns a MsgBoxResult, which is kept in an Integer
                                    ' and compared back to MsgBoxResult.No. Since the box offers
                                    ' only Yes and No, any answer other than No continues the
                                    ' flow.
                                    If documento_msg = MsgBoxResult.No Then
                                        recipiente = Nothing
                                        inserimento_riuscito = False
                                        ' Answering No undoes every row this call has already
                                        ' written, including the olive row, and the function
                                        ' returns False.
                                        transazione.Rollback()
                                        ' Unlike the counter and duplicate exits, this path calls
                                        ' Rollback before closing. By this point the stock-read
                                        ' manager has already been released.
                                        connessione.Close()
                                        connessione = Nothing
                                        GoTo end_function
                                    End If
                                End If
                            End If
                            ' The vintage check runs only when both the movement and the container
                            ' have a vintage. In VB a Nothing string compares equal to "", so a
                            ' missing vintage on either side also skips it.
                            If objcarico_olio.annata <> "" Then
                                If recipiente.annata <> "" Then
                                    ' The whole text is compared, so a container with annata
                                    ' 2023/24 and a load with 2023-24 produce the warning and the
                                    ' question.
                                    If recipiente.annata <> objcarico_olio.annata Then
                                        MsgBox("Attenzione l'annata selezionato non è presente", MsgBoxStyle.Critical, "DrateZo")
                                        Dim documento_msg As Integer = MsgBox("Voui proseguire?", MsgBoxStyle.YesNo, "DrateZo")
                                        If documento_msg = MsgBoxResult.No Then
                                            recipiente = Nothing
                                            inserimento_riuscito = False
                                            transazione.Rollback()
                                            connessione.Close()
                                            connessione = Nothing
                                            GoTo end_function
                                        End If
                                    End If

                                End If
                            End If
                            ' Only a load strictly greater than the available quantity warns: with
                            ' 500 available, a load of 500 passes and 500.1 asks the operator.
                            If objcarico_olio.carico > recipiente.disponibilità Then
                                MsgBox("Attenzione la quantità supera la disponibilità", MsgBoxStyle.Critical, "DrateZo")
                                Dim documento_msg As Integer = MsgBox("Voui proseguire?", MsgBoxStyle.YesNo, "DrateZo")
                                If documento_msg = MsgBoxResult.No Then
                                    recipiente = Nothing
                                    inserimento_riuscito = False
                                    transazione.Rollback()
                                    connessione.Close()
                                    connessione = Nothing
                                    GoTo end_function
                                End If
                            End If
                            ' Execution reaches this point when no warning fired, or when the
                            ' operator answered Yes to every warning that did. The container
                            ' details are not needed by the insert that follows.
                            recipiente = Nothing
                        End If
                    End If
                End If

                Dim comando As OleDbCommand
                comando = New OleDbCommand
                ' The oil insert uses the same per-movement command pattern as the olive block, on
                ' the same shared connection.
                comando.Connection = connessione

                ' Same column list as the olive row except the last column, lottorecipiente, whose
                ' parameter is added last to match.
                query = "INSERT INTO magazzino (id_magazzino,fk_anagrafica,denominazione_anagrafica,codice_anagrafica,fk_articolo,codice_articolo,descrizione_articolo,um,carico,scarico,prezzo_netto,iva,causale_documento,fk_testata_documento,fk_rigo_documento,anno,data,fk_listino,annotazione,fk_magazzino,cod_lotto,fk_catsian,fk_orsian,fk_orspecsian,ps,ef,bio,fk_cultivar,fk_registro,fk_recipiente,annata,lotto_carico,data_operazione,fk_recdest,fk_magdest,fk_nomeclatore,id_operazione_precedente,fk_lotto_confezionato,nop,fkcommittente,ndoc,fk_lotto_confezionamento_dest,nopsian,ctz,incvz,fktipodoc,codice_committente,denominazione_committente,ivato,pagato,fatturato,fkfd,molite,idltrec,idltrecdest,fkimballo,collic,collis,pdne,collitot,fkivart,poszn,targa,bilancia,contatorebilancia,autofattura1,fattura1,dataraccolta,qtamol,qtadamol,qtaolio,qtasansa,qtaacqua,fklinea,idop_causale,resa_olio_1,resa_sansa_1,resa_acqua_1,idtracciamol,dataop1,lottorecipiente) VALUES (@id_magazzino,@fk_anagrafica,@denominazione_anagrafica,@codice_anagrafica,@fk_articolo,@codice_articolo,@descrizione_articolo,@um,@carico,@scarico,@prezzo_netto,@iva,@causale_documento,@fk_testata_documento,@fk_rigo_documento,@anno,@data,@fk_listino,@annotazione,@fk_magazzino,@cod_lotto,@fk_catsian,@fk_orsian,@fk_orspecsian,@ps,@ef,@bio,@fk_cultivar,@fk_registro,@fk_recipiente,@annata,@lotto_carico,@data_operazione,@fk_recdest,@fk_magdest,@fk_nomeclatore,@id_operazione_precedente,@fk_lotto_confezionato,@nop,@fkcommittente,@ndoc,@fk_lotto_confezionamento_dest,@nopsian,@ctz,@incvz,@fktipodoc,@codice_committente,@denominazione_committente,@ivato,@pagato,@fatturato,@fkfd,@molite,@idltrec,@idltrecdest,@fkimballo,@collic,@collis,@pdne,@collitot,@fkivart,@poszn,@targa,@bilancia,@contatorebilancia,@autofattura1,@fattura1,@dataraccolta,@qtamol,@qtadamol,@qtaolio,@qtasansa,@qtaacqua,@fklinea,@idop_causale,@resa_olio_1,@resa_sansa_1,@resa_acqua_1,@idtracciamol,@dataop1,@lottorecipiente)"
                ' Each of the four insert blocks carries its own copy of the column list and of
                ' the parameter sequence. A column added to the olive insert is therefore not
                ' added here automatically, and the two lists have to be edited together.
                With objcarico_olio
                    aggiungi_parametro(comando, "@id_magazzino", OleDbType.Integer, .id_magazzino)
                    aggiungi_parametro(comando, "@fk_anagrafica", OleDbType.Integer, .fk_anagrafica)
                    aggiungi_parametro(comando, "@denominazione_anagrafica", OleDbType.VarChar, .denominazione_anagrafica & "")
                    aggiungi_parametro(comando, "@codice_anagrafica", OleDbType.VarChar, .codice_anagrafica & "")
                    aggiungi_parametro(comando, "@fk_articolo", OleDbType.Integer, .fk_articolo)
                    aggiungi_parametro(comando, "@codice_articolo", OleDbType.VarChar, .codice_articolo & "")
                    aggiungi_parametro(comando, "@descrizione_articolo", OleDbType.VarChar, .descrizione_articolo & "")
                    aggiungi_parametro(comando, "@um", OleDbType.VarChar, .um & "")
                    ' This is the same carico that was compared with the container's availability,
                    ' so the value the operator accepted is the value written.
                    aggiungi_parametro(comando, "@carico", OleDbType.Double, .carico)
                    aggiungi_parametro(comando, "@scarico", OleDbType.Double, .scarico)
                    aggiungi_parametro(comando, "@prezzo_netto", OleDbType.Double, .prezzo_netto)
                    aggiungi_parametro(comando, "@iva", OleDbType.Double, .iva)
                    aggiungi_parametro(comando, "@causale_documento", OleDbType.VarChar, .causale_documento & "")
                    aggiungi_parametro(comando, "@fk_testata_documento", OleDbType.Integer, .fk_testata_documento)
                    aggiungi_parametro(comando, "@fk_rigo_documento", OleDbType.Integer, .fk_rigo_documento)
                    aggiungi_parametro(comando, "@anno", OleDbType.Integer, .anno)
                    If IsDate(.data_documento) Then
                        aggiungi_parametro(comando, "@data", OleDbType.Date, .data_documento)
                    Else
                        comando.Parameters.AddWithValue("@data", DBNull.Value)
                    End If
                    aggiungi_parametro(comando, "@fk_listino", OleDbType.Integer, .fk_listino)
                    aggiungi_parametro(comando, "@annotazione", OleDbType.VarChar, .annotazioni & "")
                    aggiungi_parametro(comando, "@fk_magazzino", OleDbType.Integer, .fk_magazzino)
                    aggiungi_parametro(comando, "@cod_lotto", OleDbType.VarChar, .codice_lotto & "")
                    aggiungi_parametro(comando, "@fk_catsian", OleDbType.Integer, .fk_categoria_sian)
                    aggiungi_parametro(comando, "@fk_orsian", OleDbType.Integer, .fk_origine_sian)
                    aggiungi_parametro(comando, "@fk_orspecsian", OleDbType.VarChar, .descrizione_origine_specifica_sian & "")
                    aggiungi_parametro(comando, "@ps", OleDbType.Boolean, .prima_spremitura)
                    aggiungi_parametro(comando, "@ef", OleDbType.Boolean, .estratto_freddo)
                    aggiungi_parametro(comando, "@bio", OleDbType.Boolean, .biologico)
                    aggiungi_parametro(comando, "@fk_cultivar", OleDbType.Integer, .fk_cultivar)
                    aggiungi_parametro(comando, "@fk_registro", OleDbType.Integer, .fk_registro)
                    ' The fk_recipiente written here is the container whose stock was read, or 0
                    ' or less when no read took place.
                    aggiungi_parametro(comando, "@fk_recipiente", OleDbType.Integer, .fk_recipiente)
                    aggiungi_parametro(comando, "@annata", OleDbType.VarChar, .annata & "")
                    aggiungi_parametro(comando, "@lotto_carico", OleDbType.VarChar, .lotto_carico & "")
                    aggiungi_parametro(comando, "@data_operazione", OleDbType.Date, .data_operazione)
                    aggiungi_parametro(comando, "@fk_recdest", OleDbType.Integer, .fk_rec_destinazione)
                    aggiungi_parametro(comando, "@fk_magdest", OleDbType.Integer, .fk_idmagazzino_destinazione)
                    aggiungi_parametro(comando, "@fk_nomeclatore", OleDbType.Integer, .fk_nomeclatore)
                    aggiungi_parametro(comando, "@id_operazione_precedente", OleDbType.Integer, .id_operazione_precedente)
                    aggiungi_parametro(comando, "@fk_lotto_confezionato", OleDbType.Integer, .fk_lotto_confezionato)
                    aggiungi_parametro(comando, "@nop", OleDbType.Integer, .numero_operazione)
                    aggiungi_parametro(comando, "@fkcommittente", OleDbType.Integer, .fkcommittente)
                    aggiungi_parametro(comando, "@ndoc", OleDbType.VarChar, .numero_documento & "")
                    aggiungi_parametro(comando, "@fk_lotto_confezionamento_dest", OleDbType.Integer, .fk_lotto_confezionamento_destinazione)
                    aggiungi_parametro(comando, "@nopsian", OleDbType.Integer, .numero_operazioni_sian)
                    aggiungi_parametro(comando, "@ctz", OleDbType.Boolean, .conto_terzi)
                    aggiungi_parametro(comando, "@incvz", OleDbType.Boolean, .in_conversione)
                    aggiungi_parametro(comando, "@fktipodoc", OleDbType.Integer, .fk_tipodocumento)
                    aggiungi_parametro(comando, "@codice_committente", OleDbType.VarChar, .codice_committente & "")
                    aggiungi_parametro(comando, "@denominazione_committente", OleDbType.VarChar, .denominazione_committente & "")
                    aggiungi_parametro(comando, "@ivato", OleDbType.Boolean, .prezzo_ivato)
                    aggiungi_parametro(comando, "@pagato", OleDbType.Boolean, .pagato)
                    aggiungi_parametro(comando, "@fatturato", OleDbType.Boolean, .fatturato)
                    aggiungi_parametro(comando, "@fkfd", OleDbType.Integer, .fkfondo)
                    aggiungi_parametro(comando, "@molite", OleDbType.Boolean, .molite)
                    aggiungi_parametro(comando, "@idltrec", OleDbType.VarChar, .idlottorec & "")
                    aggiungi_parametro(comando, "@idltrecdest", OleDbType.VarChar, .idlottorecdest & "")
                    aggiungi_parametro(comando, "@fkimballo", OleDbType.Integer, .fkimballo)
                    aggiungi_parametro(comando, "@collic", OleDbType.Double, .colli_carico)
                    aggiungi_parametro(comando, "@collis", OleDbType.Double, .colli_scarico)
                    aggiungi_parametro(comando, "@pdne", OleDbType.Integer, .pedane)
                    aggiungi_parametro(comando, "@collitot", OleDbType.Double, .colli_totali)
                    aggiungi_parametro(comando, "@fkivart", OleDbType.Integer, .fk_iva)
                    aggiungi_parametro(comando, "@poszn", OleDbType.VarChar, .posizione & "")
                    aggiungi_parametro(comando, "@targa", OleDbType.VarChar, .targa & "")
                    aggiungi_parametro(comando, "@bilancia", OleDbType.VarChar, .bilancia & "")
                    aggiungi_parametro(comando, "@contatorebilancia", OleDbType.Integer, .numero_bilancia)
                    aggiungi_parametro(comando, "@autofattura1", OleDbType.Boolean, .autofattura)
                    aggiungi_parametro(comando, "@fattura1", OleDbType.Boolean, .fattura)
                    If IsDate(.data_raccolta) Then
                        aggiungi_parametro(comando, "@dataraccolta", OleDbType.Date, .data_raccolta)
                    Else
                        comando.Parameters.AddWithValue("@dataraccolta", DBNull.Value)
                    End If
                    aggiungi_parametro(comando, "@qtamol", OleDbType.Double, .qta_molita)
                    aggiungi_parametro(comando, "@qtadamol", OleDbType.Double, .qta_da_molire)
                    aggiungi_parametro(comando, "@qtaolio", OleDbType.Double, .qta_olio)
                    aggiungi_parametro(comando, "@qtasansa", OleDbType.Double, .qta_sansa)
                    aggiungi_parametro(comando, "@qtaacqua", OleDbType.Double, .qta_acqua)
                    aggiungi_parametro(comando, "@fklinea", OleDbType.Integer, .fk_linea_lavorazione)
                    aggiungi_parametro(comando, "@idop_causale", OleDbType.Integer, .cod_operazione_causale)
                    aggiungi_parametro(comando, "@resa_olio_1", OleDbType.Double, .resa_olio)
                    aggiungi_parametro(comando, "@resa_sansa_1", OleDbType.Double, .resa_sansa)
                    aggiungi_parametro(comando, "@resa_acqua_1", OleDbType.Double, .resa_acqua)
                    aggiungi_parametro(comando, "@idtracciamol", OleDbType.Integer, .id_traccia_molitura)
                    ' The olive row passes a Date with the time dropped; this passes the text from
                    ' ToString("dd/MM/yyyy") to a Date-typed parameter. The slash in that pattern
                    ' is the current culture's date separator, so the exact text depends on the
                    ' culture. Under a slash culture, day 5 of month 3 becomes 05/03/ followed by
                    ' the four-digit year.
                    aggiungi_parametro(comando, "@dataop1", OleDbType.Date, .data_operazione.ToString("dd/MM/yyyy"))
                    ' Last parameter, matching lottorecipiente at the end of the column list.
                    aggiungi_parametro(comando, "@lottorecipiente", OleDbType.VarChar, .lottorecipiente & "")

                End With

                ' Setting the text, the transaction, the execution and the disposal follow the
                ' same order as in the olive insert. The transaction must be assigned before
                ' ExecuteNonQuery runs.
                comando.CommandText = query
                comando.Transaction = transazione
                comando.ExecuteNonQuery()
                comando.Dispose()
                comando = Nothing
            End If

            ' Pomace gets the same counter and duplicate checks as the olives, but no stock check.
            If Not IsNothing(objcarico_sansa) Then
                ' With olive and oil movements both supplied, a -1 here exits after two inserts
                ' have already executed. Neither is committed, because the jump passes over the
                ' Commit.
                If objcarico_sansa.id_magazzino = -1 Then
                    MsgBox("Errore contatore record", MsgBoxStyle.Critical, "DrateZo")
                    transazione = Nothing
                    connessione.Close()
                    connessione = Nothing
                    inserimento_riuscito = False
                    GoTo end_function
                End If
                If verifica_id("magazzino", "id_magazzino", "anno", objcarico_sansa.id_magazzino, objcarico_sansa.anno, connessione, transazione) = False Then
                    MsgBox("Indice già inserito", MsgBoxStyle.Critical, "DrateZo")
                    transazione = Nothing
                    connessione.Close()
                    connessione = Nothing
                    inserimento_riuscito = False
                    GoTo end_function
                End If

                Dim comando As OleDbCommand
                comando = New OleDbCommand
                ' The pomace command is built the same way: one new OleDbCommand on the shared
                ' connection.
                comando.Connection = connessione

                ' This list ends at dataop1, so the parameter block below must end there too.
                query = "INSERT INTO magazzino (id_magazzino,fk_anagrafica,denominazione_anagrafica,codice_anagrafica,fk_articolo,codice_articolo,descrizione_articolo,um,carico,scarico,prezzo_netto,iva,causale_documento,fk_testata_documento,fk_rigo_documento,anno,data,fk_listino,annotazione,fk_magazzino,cod_lotto,fk_catsian,fk_orsian,fk_orspecsian,ps,ef,bio,fk_cultivar,fk_registro,fk_recipiente,annata,lotto_carico,data_operazione,fk_recdest,fk_magdest,fk_nomeclatore,id_operazione_precedente,fk_lotto_confezionato,nop,fkcommittente,ndoc,fk_lotto_confezionamento_dest,nopsian,ctz,incvz,fktipodoc,codice_committente,denominazione_committente,ivato,pagato,fatturato,fkfd,molite,idltrec,idltrecdest,fkimballo,collic,collis,pdne,collitot,fkivart,poszn,targa,bilancia,contatorebilancia,autofattura1,fattura1,dataraccolta,qtamol,qtadamol,qtaolio,qtasansa,qtaacqua,fklinea,idop_causale,resa_olio_1,resa_sansa_1,resa_acqua_1,idtracciamol,dataop1) VALUES (@id_magazzino,@fk_anagrafica,@denominazione_anagrafica,@codice_anagrafica,@fk_articolo,@codice_articolo,@descrizione_articolo,@um,@carico,@scarico,@prezzo_netto,@iva,@causale_documento,@fk_testata_documento,@fk_rigo_documento,@anno,@data,@fk_listino,@annotazione,@fk_magazzino,@cod_lotto,@fk_catsian,@fk_orsian,@fk_orspecsian,@ps,@ef,@bio,@fk_cultivar,@fk_registro,@fk_recipiente,@annata,@lotto_carico,@data_operazione,@fk_recdest,@fk_magdest,@fk_nomeclatore,@id_operazione_precedente,@fk_lotto_confezionato,@nop,@fkcommittente,@ndoc,@fk_lotto_confezionamento_dest,@nopsian,@ctz,@incvz,@fktipodoc,@codice_committente,@denominazione_committente,@ivato,@pagato,@fatturato,@fkfd,@molite,@idltrec,@idltrecdest,@fkimballo,@collic,@collis,@pdne,@collitot,@fkivart,@poszn,@targa,@bilancia,@contatorebilancia,@autofattura1,@fattura1,@dataraccolta,@qtamol,@qtadamol,@qtaolio,@qtasansa,@qtaacqua,@fklinea,@idop_causale,@resa_olio_1,@resa_sansa_1,@resa_acqua_1,@idtracciamol,@dataop1)"
                ' This block reads the same properties as the olive block, in the same order,
                ' ending with the text form of dataop1. Neither fktracciaimb nor lottorecipiente
                ' is sent for this row.
                With objcarico_sansa
                    aggiungi_parametro(comando, "@id_magazzino", OleDbType.Integer, .id_magazzino)
                    aggiungi_parametro(comando, "@fk_anagrafica", OleDbType.Integer, .fk_anagrafica)
                    aggiungi_parametro(comando, "@denominazione_anagrafica", OleDbType.VarChar, .denominazione_anagrafica & "")
                    aggiungi_parametro(comando, "@codice_anagrafica", OleDbType.VarChar, .codice_anagrafica & "")
                    aggiungi_parametro(comando, "@fk_articolo", OleDbType.Integer, .fk_articolo)
                    aggiungi_parametro(comando, "@codice_articolo", OleDbType.VarChar, .codice_articolo & "")
                    aggiungi_parametro(comando, "@descrizione_articolo", OleDbType.VarChar, .descrizione_articolo & "")
                    aggiungi_parametro(comando, "@um", OleDbType.VarChar, .um & "")
                    ' No availability check guards this value, so the pomace quantity is written
                    ' exactly as the caller supplied it.
                    aggiungi_parametro(comando, "@carico", OleDbType.Double, .carico)
                    aggiungi_parametro(comando, "@scarico", OleDbType.Double, .scarico)
                    aggiungi_parametro(comando, "@prezzo_netto", OleDbType.Double, .prezzo_netto)
                    aggiungi_parametro(comando, "@iva", OleDbType.Double, .iva)
                    aggiungi_parametro(comando, "@causale_documento", OleDbType.VarChar, .causale_documento & "")
                    aggiungi_parametro(comando, "@fk_testata_documento", OleDbType.Integer, .fk_testata_documento)
                    aggiungi_parametro(comando, "@fk_rigo_documento", OleDbType.Integer, .fk_rigo_documento)
                    aggiungi_parametro(comando, "@anno", OleDbType.Integer, .anno)
                    If IsDate(.data_documento) Then
                        aggiungi_parametro(comando, "@data", OleDbType.Date, .data_documento)
                    Else
                        comando.Parameters.AddWithValue("@data", DBNull.Value)
                    End If
                    aggiungi_parametro(comando, "@fk_listino", OleDbType.Integer, .fk_listino)
                    aggiungi_parametro(comando, "@annotazione", OleDbType.VarChar, .annotazioni & "")
                    aggiungi_parametro(comando, "@fk_magazzino", OleDbType.Integer, .fk_magazzino)
                    aggiungi_parametro(comando, "@cod_lotto", OleDbType.VarChar, .codice_lotto & "")
                    aggiungi_parametro(comando, "@fk_catsian", OleDbType.Integer, .fk_categoria_sian)
                    aggiungi_parametro(comando, "@fk_orsian", OleDbType.Integer, .fk_origine_sian)
                    aggiungi_parametro(comando, "@fk_orspecsian", OleDbType.VarChar, .descrizione_origine_specifica_sian & "")
                    aggiungi_parametro(comando, "@ps", OleDbType.Boolean, .prima_spremitura)
                    aggiungi_parametro(comando, "@ef", OleDbType.Boolean, .estratto_freddo)
                    aggiungi_parametro(comando, "@bio", OleDbType.Boolean, .biologico)
                    aggiungi_parametro(comando, "@fk_cultivar", OleDbType.Integer, .fk_cultivar)
                    aggiungi_parametro(comando, "@fk_registro", OleDbType.Integer, .fk_registro)
                    ' fk_recipiente is stored for pomace as well, but no container read or
                    ' comparison is made for it.
                    aggiungi_parametro(comando, "@fk_recipiente", OleDbType.Integer, .fk_recipiente)
                    aggiungi_parametro(comando, "@annata", OleDbType.VarChar, .annata & "")
                    aggiungi_parametro(comando, "@lotto_carico", OleDbType.VarChar, .lotto_carico & "")
                    aggiungi_parametro(comando, "@data_operazione", OleDbType.Date, .data_operazione)
                    aggiungi_parametro(comando, "@fk_recdest", OleDbType.Integer, .fk_rec_destinazione)
                    aggiungi_parametro(comando, "@fk_magdest", OleDbType.Integer, .fk_idmagazzino_destinazione)
                    aggiungi_parametro(comando, "@fk_nomeclatore", OleDbType.Integer, .fk_nomeclatore)
                    aggiungi_parametro(comando, "@id_operazione_precedente", OleDbType.Integer, .id_operazione_precedente)
                    aggiungi_parametro(comando, "@fk_lotto_confezionato", OleDbType.Integer, .fk_lotto_confezionato)
                    aggiungi_parametro(comando, "@nop", OleDbType.Integer, .numero_operazione)
                    aggiungi_parametro(comando, "@fkcommittente", OleDbType.Integer, .fkcommittente)
                    aggiungi_parametro(comando, "@ndoc", OleDbType.VarChar, .numero_documento & "")
                    aggiungi_parametro(comando, "@fk_lotto_confezionamento_dest", OleDbType.Integer, .fk_lotto_confezionamento_destinazione)
                    aggiungi_parametro(comando, "@nopsian", OleDbType.Integer, .numero_operazioni_sian)
                    aggiungi_parametro(comando, "@ctz", OleDbType.Boolean, .conto_terzi)
                    aggiungi_parametro(comando, "@incvz", OleDbType.Boolean, .in_conversione)
                    aggiungi_parametro(comando, "@fktipodoc", OleDbType.Integer, .fk_tipodocumento)
                    aggiungi_parametro(comando, "@codice_committente", OleDbType.VarChar, .codice_committente & "")
                    aggiungi_parametro(comando, "@denominazione_committente", OleDbType.VarChar, .denominazione_committente & "")
                    aggiungi_parametro(comando, "@ivato", OleDbType.Boolean, .prezzo_ivato)
                    aggiungi_parametro(comando, "@pagato", OleDbType.Boolean, .pagato)
                    aggiungi_parametro(comando, "@fatturato", OleDbType.Boolean, .fatturato)
                    aggiungi_parametro(comando, "@fkfd", OleDbType.Integer, .fkfondo)
                    aggiungi_parametro(comando, "@molite", OleDbType.Boolean, .molite)
                    aggiungi_parametro(comando, "@idltrec", OleDbType.VarChar, .idlottorec & "")
                    aggiungi_parametro(comando, "@idltrecdest", OleDbType.VarChar, .idlottorecdest & "")
                    aggiungi_parametro(comando, "@fkimballo", OleDbType.Integer, .fkimballo)
                    aggiungi_parametro(comando, "@collic", OleDbType.Double, .colli_carico)
                    aggiungi_parametro(comando, "@collis", OleDbType.Double, .colli_scarico)
                    aggiungi_parametro(comando, "@pdne", OleDbType.Integer, .pedane)
                    aggiungi_parametro(comando, "@collitot", OleDbType.Double, .colli_totali)
                    aggiungi_parametro(comando, "@fkivart", OleDbType.Integer, .fk_iva)
                    aggiungi_parametro(comando, "@poszn", OleDbType.VarChar, .posizione & "")
                    aggiungi_parametro(comando, "@targa", OleDbType.VarChar, .targa & "")
                    aggiungi_parametro(comando, "@bilancia", OleDbType.VarChar, .bilancia & "")
                    aggiungi_parametro(comando, "@contatorebilancia", OleDbType.Integer, .numero_bilancia)
                    aggiungi_parametro(comando, "@autofattura1", OleDbType.Boolean, .autofattura)
                    aggiungi_parametro(comando, "@fattura1", OleDbType.Boolean, .fattura)
                    If IsDate(.data_raccolta) Then
                        aggiungi_parametro(comando, "@dataraccolta", OleDbType.Date, .data_raccolta)
                    Else
                        comando.Parameters.AddWithValue("@dataraccolta", DBNull.Value)
                    End If
                    aggiungi_parametro(comando, "@qtamol", OleDbType.Double, .qta_molita)
                    aggiungi_parametro(comando, "@qtadamol", OleDbType.Double, .qta_da_molire)
                    aggiungi_parametro(comando, "@qtaolio", OleDbType.Double, .qta_olio)
                    aggiungi_parametro(comando, "@qtasansa", OleDbType.Double, .qta_sansa)
                    aggiungi_parametro(comando, "@qtaacqua", OleDbType.Double, .qta_acqua)
                    aggiungi_parametro(comando, "@fklinea", OleDbType.Integer, .fk_linea_lavorazione)
                    aggiungi_parametro(comando, "@idop_causale", OleDbType.Integer, .cod_operazione_causale)
                    aggiungi_parametro(comando, "@resa_olio_1", OleDbType.Double, .resa_olio)
                    aggiungi_parametro(comando, "@resa_sansa_1", OleDbType.Double, .resa_sansa)
                    aggiungi_parametro(comando, "@resa_acqua_1", OleDbType.Double, .resa_acqua)
                    aggiungi_parametro(comando, "@idtracciamol", OleDbType.Integer, .id_traccia_molitura)
                    ' dataop1 uses the same text form of the day as the oil row, from
                    ' ToString("dd/MM/yyyy") on data_operazione.
                    aggiungi_parametro(comando, "@dataop1", OleDbType.Date, .data_operazione.ToString("dd/MM/yyyy"))
                End With

                comando.CommandText = query
                comando.Transaction = transazione
                comando.ExecuteNonQuery()
                comando.Dispose()
                comando = Nothing
            End If

            ' Water is handled exactly like pomace: counter and duplicate checks, then the insert.
            If Not IsNothing(objcarico_acqua) Then
                ' For water, this is the last counter check before the final insert. With all four
                ' movements supplied, a -1 here leaves after three inserts have executed and skips
                ' the commit.
                If objcarico_acqua.id_magazzino = -1 Then
                    MsgBox("Errore contatore record", MsgBoxStyle.Critical, "DrateZo")
                    transazione = Nothing
                    connessione.Close()
                    connessione = Nothing
                    inserimento_riuscito = False
                    GoTo end_function
                End If
                If verifica_id("magazzino", "id_magazzino", "anno", objcarico_acqua.id_magazzino, objcarico_acqua.anno, connessione, transazione) = False Then
                    MsgBox("Indice già inserito", MsgBoxStyle.Critical, "DrateZo")
                    transazione = Nothing
                    connessione.Close()
                    connessione = Nothing
                    inserimento_riuscito = False
                    GoTo end_function
                End If

                Dim comando As OleDbCommand
                comando = New OleDbCommand
                comando.Connection = connessione

                ' This text is identical to the pomace insert, so the two rows differ only in the
                ' object that supplies the values.
                query = "INSERT INTO magazzino (id_magazzino,fk_anagrafica,denominazione_anagrafica,codice_anagrafica,fk_articolo,codice_articolo,descrizione_articolo,um,carico,scarico,prezzo_netto,iva,causale_documento,fk_testata_documento,fk_rigo_documento,anno,data,fk_listino,annotazione,fk_magazzino,cod_lotto,fk_catsian,fk_orsian,fk_orspecsian,ps,ef,bio,fk_cultivar,fk_registro,fk_recipiente,annata,lotto_carico,data_operazione,fk_recdest,fk_magdest,fk_nomeclatore,id_operazione_precedente,fk_lotto_confezionato,nop,fkcommittente,ndoc,fk_lotto_confezionamento_dest,nopsian,ctz,incvz,fktipodoc,codice_committente,denominazione_committente,ivato,pagato,fatturato,fkfd,molite,idltrec,idltrecdest,fkimballo,collic,collis,pdne,collitot,fkivart,poszn,targa,bilancia,contatorebilancia,autofattura1,fattura1,dataraccolta,qtamol,qtadamol,qtaolio,qtasansa,qtaacqua,fklinea,idop_causale,resa_olio_1,resa_sansa_1,resa_acqua_1,idtracciamol,dataop1) VALUES (@id_magazzino,@fk_anagrafica,@denominazione_anagrafica,@codice_anagrafica,@fk_articolo,@codice_articolo,@descrizione_articolo,@um,@carico,@scarico,@prezzo_netto,@iva,@causale_documento,@fk_testata_documento,@fk_rigo_documento,@anno,@data,@fk_listino,@annotazione,@fk_magazzino,@cod_lotto,@fk_catsian,@fk_orsian,@fk_orspecsian,@ps,@ef,@bio,@fk_cultivar,@fk_registro,@fk_recipiente,@annata,@lotto_carico,@data_operazione,@fk_recdest,@fk_magdest,@fk_nomeclatore,@id_operazione_precedente,@fk_lotto_confezionato,@nop,@fkcommittente,@ndoc,@fk_lotto_confezionamento_dest,@nopsian,@ctz,@incvz,@fktipodoc,@codice_committente,@denominazione_committente,@ivato,@pagato,@fatturato,@fkfd,@molite,@idltrec,@idltrecdest,@fkimballo,@collic,@collis,@pdne,@collitot,@fkivart,@poszn,@targa,@bilancia,@contatorebilancia,@autofattura1,@fattura1,@dataraccolta,@qtamol,@qtadamol,@qtaolio,@qtasansa,@qtaacqua,@fklinea,@idop_causale,@resa_olio_1,@resa_sansa_1,@resa_acqua_1,@idtracciamol,@dataop1)"
                ' The property order matches the pomace block exactly, so the two blocks must be
                ' kept in step if either list changes.
                With objcarico_acqua
                    aggiungi_parametro(comando, "@id_magazzino", OleDbType.Integer, .id_magazzino)
                    aggiungi_parametro(comando, "@fk_anagrafica", OleDbType.Integer, .fk_anagrafica)
                    aggiungi_parametro(comando, "@denominazione_anagrafica", OleDbType.VarChar, .denominazione_anagrafica & "")
                    aggiungi_parametro(comando, "@codice_anagrafica", OleDbType.VarChar, .codice_anagrafica & "")
                    aggiungi_parametro(comando, "@fk_articolo", OleDbType.Integer, .fk_articolo)
                    aggiungi_parametro(comando, "@codice_articolo", OleDbType.VarChar, .codice_articolo & "")
                    aggiungi_parametro(comando, "@descrizione_articolo", OleDbType.VarChar, .descrizione_articolo & "")
                    aggiungi_parametro(comando, "@um", OleDbType.VarChar, .um & "")
                    aggiungi_parametro(comando, "@carico", OleDbType.Double, .carico)
                    aggiungi_parametro(comando, "@scarico", OleDbType.Double, .scarico)
                    aggiungi_parametro(comando, "@prezzo_netto", OleDbType.Double, .prezzo_netto)
                    aggiungi_parametro(comando, "@iva", OleDbType.Double, .iva)
                    aggiungi_parametro(comando, "@causale_documento", OleDbType.VarChar, .causale_documento & "")
                    aggiungi_parametro(comando, "@fk_testata_documento", OleDbType.Integer, .fk_testata_documento)
                    aggiungi_parametro(comando, "@fk_rigo_documento", OleDbType.Integer, .fk_rigo_documento)
                    aggiungi_parametro(comando, "@anno", OleDbType.Integer, .anno)
                    If IsDate(.data_documento) Then
                        aggiungi_parametro(comando, "@data", OleDbType.Date, .data_documento)
                    Else
                        comando.Parameters.AddWithValue("@data", DBNull.Value)
                    End If
                    aggiungi_parametro(comando, "@fk_listino", OleDbType.Integer, .fk_listino)
                    aggiungi_parametro(comando, "@annotazione", OleDbType.VarChar, .annotazioni & "")
                    aggiungi_parametro(comando, "@fk_magazzino", OleDbType.Integer, .fk_magazzino)
                    aggiungi_parametro(comando, "@cod_lotto", OleDbType.VarChar, .codice_lotto & "")
                    aggiungi_parametro(comando, "@fk_catsian", OleDbType.Integer, .fk_categoria_sian)
                    aggiungi_parametro(comando, "@fk_orsian", OleDbType.Integer, .fk_origine_sian)
                    aggiungi_parametro(comando, "@fk_orspecsian", OleDbType.VarChar, .descrizione_origine_specifica_sian & "")
                    aggiungi_parametro(comando, "@ps", OleDbType.Boolean, .prima_spremitura)
                    aggiungi_parametro(comando, "@ef", OleDbType.Boolean, .estratto_freddo)
                    aggiungi_parametro(comando, "@bio", OleDbType.Boolean, .biologico)
                    aggiungi_parametro(comando, "@fk_cultivar", OleDbType.Integer, .fk_cultivar)
                    aggiungi_parametro(comando, "@fk_registro", OleDbType.Integer, .fk_registro)
                    aggiungi_parametro(comando, "@fk_recipiente", OleDbType.Integer, .fk_recipiente)
                    aggiungi_parametro(comando, "@annata", OleDbType.VarChar, .annata & "")
                    aggiungi_parametro(comando, "@lotto_carico", OleDbType.VarChar, .lotto_carico & "")
                    aggiungi_parametro(comando, "@data_operazione", OleDbType.Date, .data_operazione)
                    aggiungi_parametro(comando, "@fk_recdest", OleDbType.Integer, .fk_rec_destinazione)
                    aggiungi_parametro(comando, "@fk_magdest", OleDbType.Integer, .fk_idmagazzino_destinazione)
                    aggiungi_parametro(comando, "@fk_nomeclatore", OleDbType.Integer, .fk_nomeclatore)
                    aggiungi_parametro(comando, "@id_operazione_precedente", OleDbType.Integer, .id_operazione_precedente)
                    aggiungi_parametro(comando, "@fk_lotto_confezionato", OleDbType.Integer, .fk_lotto_confezionato)
                    aggiungi_parametro(comando, "@nop", OleDbType.Integer, .numero_operazione)
                    aggiungi_parametro(comando, "@fkcommittente", OleDbType.Integer, .fkcommittente)
                    aggiungi_parametro(comando, "@ndoc", OleDbType.VarChar, .numero_documento & "")
                    aggiungi_parametro(comando, "@fk_lotto_confezionamento_dest", OleDbType.Integer, .fk_lotto_confezionamento_destinazione)
                    aggiungi_parametro(comando, "@nopsian", OleDbType.Integer, .numero_operazioni_sian)
                    aggiungi_parametro(comando, "@ctz", OleDbType.Boolean, .conto_terzi)
                    aggiungi_parametro(comando, "@incvz", OleDbType.Boolean, .in_conversione)
                    aggiungi_parametro(comando, "@fktipodoc", OleDbType.Integer, .fk_tipodocumento)
                    aggiungi_parametro(comando, "@codice_committente", OleDbType.VarChar, .codice_committente & "")
                    aggiungi_parametro(comando, "@denominazione_committente", OleDbType.VarChar, .denominazione_committente & "")
                    aggiungi_parametro(comando, "@ivato", OleDbType.Boolean, .prezzo_ivato)
                    aggiungi_parametro(comando, "@pagato", OleDbType.Boolean, .pagato)
                    aggiungi_parametro(comando, "@fatturato", OleDbType.Boolean, .fatturato)
                    aggiungi_parametro(comando, "@fkfd", OleDbType.Integer, .fkfondo)
                    aggiungi_parametro(comando, "@molite", OleDbType.Boolean, .molite)
                    aggiungi_parametro(comando, "@idltrec", OleDbType.VarChar, .idlottorec & "")
                    aggiungi_parametro(comando, "@idltrecdest", OleDbType.VarChar, .idlottorecdest & "")
                    aggiungi_parametro(comando, "@fkimballo", OleDbType.Integer, .fkimballo)
                    aggiungi_parametro(comando, "@collic", OleDbType.Double, .colli_carico)
                    aggiungi_parametro(comando, "@collis", OleDbType.Double, .colli_scarico)
                    aggiungi_parametro(comando, "@pdne", OleDbType.Integer, .pedane)
                    aggiungi_parametro(comando, "@collitot", OleDbType.Double, .colli_totali)
                    aggiungi_parametro(comando, "@fkivart", OleDbType.Integer, .fk_iva)
                    aggiungi_parametro(comando, "@poszn", OleDbType.VarChar, .posizione & "")
                    aggiungi_parametro(comando, "@targa", OleDbType.VarChar, .targa & "")
                    aggiungi_parametro(comando, "@bilancia", OleDbType.VarChar, .bilancia & "")
                    aggiungi_parametro(comando, "@contatorebilancia", OleDbType.Integer, .numero_bilancia)
                    aggiungi_parametro(comando, "@autofattura1", OleDbType.Boolean, .autofattura)
                    aggiungi_parametro(comando, "@fattura1", OleDbType.Boolean, .fattura)
                    If IsDate(.data_raccolta) Then
                        aggiungi_parametro(comando, "@dataraccolta", OleDbType.Date, .data_raccolta)
                    Else
                        comando.Parameters.AddWithValue("@dataraccolta", DBNull.Value)
                    End If
                    aggiungi_parametro(comando, "@qtamol", OleDbType.Double, .qta_molita)
                    aggiungi_parametro(comando, "@qtadamol", OleDbType.Double, .qta_da_molire)
                    aggiungi_parametro(comando, "@qtaolio", OleDbType.Double, .qta_olio)
                    aggiungi_parametro(comando, "@qtasansa", OleDbType.Double, .qta_sansa)
                    aggiungi_parametro(comando, "@qtaacqua", OleDbType.Double, .qta_acqua)
                    aggiungi_parametro(comando, "@fklinea", OleDbType.Integer, .fk_linea_lavorazione)
                    aggiungi_parametro(comando, "@idop_causale", OleDbType.Integer, .cod_operazione_causale)
                    aggiungi_parametro(comando, "@resa_olio_1", OleDbType.Double, .resa_olio)
                    aggiungi_parametro(comando, "@resa_sansa_1", OleDbType.Double, .resa_sansa)
                    aggiungi_parametro(comando, "@resa_acqua_1", OleDbType.Double, .resa_acqua)
                    aggiungi_parametro(comando, "@idtracciamol", OleDbType.Integer, .id_traccia_molitura)
                    ' This is the last parameter, matching dataop1 at the end of this column list.
                    aggiungi_parametro(comando, "@dataop1", OleDbType.Date, .data_operazione.ToString("dd/MM/yyyy"))
                End With

                comando.CommandText = query
                comando.Transaction = transazione
                comando.ExecuteNonQuery()
                comando.Dispose()
                comando = Nothing
            End If


            'tracciamento_molitura
            For i = 0 To obj.Count - 1
                ' Each item updates an existing warehouse row found by id_magazzino and anno. The
                ' affected-row count is not read, so an item matching no row changes nothing and
                ' does not stop the commit.
                Dim comando As OleDbCommand
                ' Each list item gets its own UPDATE. VB evaluates the bound obj.Count - 1 once
                ' when the loop starts. For a list of three lots, i takes 0, 1 and 2 and three
                ' updates run; an empty list gives a bound of -1 and no iteration.
                comando = New OleDbCommand
                comando.Connection = connessione

                ' Parameters are positional here too. The twelve SET values come first, in the
                ' order of the SET list, and id_magazzino and anno must stay last to match the
                ' WHERE clause.
                query = "UPDATE magazzino SET molite=@molite,qtaolio=@qtaolio,qtasansa=@qtasansa,qtaacqua=@qtaacqua,fklinea=@fklinea,fkrecmol=@fkrecmol,datamol=@datamol,idltrec=@idltrec,idtracciamol=@idtracciamol,rifcodmol=@rifcodmol,fkartmol=@fkartmol,annatamol=@annatamol WHERE id_magazzino=@id_magazzino AND anno=@anno"
                With obj
                    ' The milled flag comes from the item rather than being forced to True here,
                    ' so the caller decides how each lot row is marked.
                    aggiungi_parametro(comando, "@molite", OleDbType.Boolean, obj.Item(i).molite)
                    ' The oil, pomace and water quantities on each lot row come from that item,
                    ' not from the product loads inserted above. This method neither splits the
                    ' totals across lots nor checks that they add up.
                    aggiungi_parametro(comando, "@qtaolio", OleDbType.Double, obj.Item(i).qta_olio)
                    aggiungi_parametro(comando, "@qtasansa", OleDbType.Double, obj.Item(i).qta_sansa)
                    aggiungi_parametro(comando, "@qtaacqua", OleDbType.Double, obj.Item(i).qta_acqua)
                    aggiungi_parametro(comando, "@fklinea", OleDbType.Integer, obj.Item(i).fk_linea_lavorazione)
                    ' fkrecipiente_per_molitura fills fkrecmol. Below, fkarticolo_molitura and
                    ' annata_molitura fill fkartmol and annatamol, each matched by its position in
                    ' the SET list.
                    aggiungi_parametro(comando, "@fkrecmol", OleDbType.Integer, obj.Item(i).fkrecipiente_per_molitura)
                    ' A milling date not recognized by IsDate writes NULL into datamol,
                    ' overwriting any value the row had.
                    If IsDate(obj.Item(i).data_molitura) Then
                        aggiungi_parametro(comando, "@datamol", OleDbType.Date, obj.Item(i).data_molitura)
                    Else
                        comando.Parameters.AddWithValue("@datamol", DBNull.Value)
                    End If
                    ' idltrec on the lot row is replaced with the item's idlottorec, or with an
                    ' empty string when that is Nothing.
                    aggiungi_parametro(comando, "@idltrec", OleDbType.VarChar, obj.Item(i).idlottorec & "")
                    aggiungi_parametro(comando, "@idtracciamol", OleDbType.Integer, obj.Item(i).id_traccia_molitura)
                    aggiungi_parametro(comando, "@rifcodmol", OleDbType.Integer, obj.Item(i).riferimento_codice_molitura)
                    aggiungi_parametro(comando, "@fkartmol", OleDbType.Integer, obj.Item(i).fkarticolo_molitura)
                    aggiungi_parametro(comando, "@annatamol", OleDbType.VarChar, obj.Item(i).annata_molitura & "")

                    ' These two identify the existing row to update and must remain the final
                    ' parameters of the command.
                    aggiungi_parametro(comando, "@id_magazzino", OleDbType.Integer, obj.Item(i).id_magazzino)
                    ' anno goes last, matching the final placeholder of the WHERE clause.
                    aggiungi_parametro(comando, "@anno", OleDbType.Integer, obj.Item(i).anno)
                End With

                comando.CommandText = query
                ' Same requirement as the inserts: the update must carry the pending transaction.
                comando.Transaction = transazione
                ' If the update for any one item throws, control goes to the Catch, which undoes
                ' the earlier updates together with every insert from this call.
                comando.ExecuteNonQuery()
                comando.Dispose()
                comando = Nothing
            Next

            ' Reached only after every insert and every update has run. This is the single point
            ' where the milling becomes permanent.
            transazione.Commit()
            ' The transaction object is disposed right after the commit. Nothing else in the
            ' method reads it on this path.
            transazione.Dispose()
            transazione = Nothing
            connessione.Close()
            ' The success path and the Catch dispose the connection after closing it. The early
            ' exits and the No answers only close it.
            connessione.Dispose()
            connessione = Nothing
            ' The only place that sets True.
            inserimento_riuscito = True
        Catch ex As Exception
            ' Any exception raised after the transaction starts lands here, including ones from
            ' the stock read or a Nothing obj. Everything written by this call is undone and the
            ' message is shown to the operator.
            transazione.Rollback()
            ' The connection is closed only after Rollback, so the rollback runs while the
            ' connection is still open.
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            inserimento_riuscito = False
            ' The message appears after the rollback and close, so the ledger is already back to
            ' its previous state while the dialog waits.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
' This label is reached in two ways: by a GoTo from any early exit inside the Try, or by falling
' through after the commit or the Catch. In both cases the connection is already closed.
end_function:
        ' Early exits jump here with inserimento_riuscito already False.
        Return inserimento_riuscito
    End Function

End Class
