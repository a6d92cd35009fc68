Imports System.Data.OleDb

Partial Public Class manager_tabella_movimenti_magazzino
    ''' <summary>
    ''' Writes an outgoing entry (obj_scarico), an incoming entry (obj_carico), or both, as rows of
    ''' magazzino in one transaction. Either argument may be Nothing; when both are Nothing an empty
    ''' transaction is committed and the result is True. It returns False when a check stops the
    ''' save, when the user answers No, or when an exception is caught.
    ''' </summary>
    Public Function inserimento_record(ByVal obj_scarico As tabella_movimenti_magazzino, ByVal obj_carico As tabella_movimenti_magazzino) As Boolean

        ' Saves one movement as up to two rows of the magazzino table, an outgoing entry and an
        ' incoming entry, through one OleDb connection and one transaction that is committed only
        ' at the end. For each entry it first checks the record id, then reads the container,
        ' article or packaged-lot stock through its own manager class, and on each mismatch asks
        ' the user whether to save anyway. The outgoing entry is finished, with its checks, its
        ' insert and the optional olive update, before the incoming entry is looked at, so a later
        ' refusal or failure also drops the outgoing row. Each exit inside the Try closes the
        ' connection. The shared field query and the helpers verifica_id, aggiungi_parametro and
        ' aggiorna_qta_olive_vendute belong to the rest of the class.
        Dim tmp_connessione As OleDbConnection
        ' A new OleDbCommand is created for each insert, so the incoming row never gets the
        ' parameters bound for the outgoing row.
        Dim tmp_comando As OleDbCommand

        ' query is a class-level field, not a local, so it is overwritten on every call and is
        ' reassigned before each INSERT.
        query = ""
        ' Assigning to the function name sets the default result, so any path that leaves without
        ' reassigning it reports False; only the end of the Try sets True.
        inserimento_record = False

        ' Starting at Nothing lets the Catch tell whether BeginTransaction was reached; an
        ' exception thrown before that point has no transaction to roll back.
        Dim mytransaction As OleDbTransaction = Nothing

        ' This connection carries verifica_id, both inserts and the olive update; the stock
        ' lookups below do not receive it, because their managers are built from the connection
        ' string.
        tmp_connessione = New OleDbConnection
        ' stringa_di_connesione is a class-level value that is also passed to every manager
        ' created below, so the lookups and the inserts use the same database.
        tmp_connessione.ConnectionString = stringa_di_connesione
        ' The connection is opened before the Try, so a failure to open goes to the caller as an
        ' exception instead of the message box in the Catch.
        tmp_connessione.Open()

        ' The transaction is requested with ReadUncommitted isolation. It is passed to
        ' verifica_id, to both insert commands and to aggiorna_qta_olive_vendute; the stock
        ' lookups get neither this connection nor this transaction.
        Try

            ' The inserts and the olive update share this one transaction, so nothing is kept
            ' unless the Commit further down is reached.
            mytransaction = tmp_connessione.BeginTransaction(IsolationLevel.ReadUncommitted)

            ' Everything for the outgoing entry, from the id checks to its insert and the optional
            ' olive update, is finished before obj_carico is examined.
            If IsNothing(obj_scarico) = False Then

                ' An id_magazzino of -1 means the record counter failed. Nothing of this entry has
                ' been inserted yet when the function returns False here.
                If obj_scarico.id_magazzino = -1 Then
                    ' The user gets only a warning here with no choice to continue, and the save
                    ' stops unconditionally.
                    MsgBox("Errore contatore record", MsgBoxStyle.Critical, "DrateZo")
                    ' No Rollback is called on this path; the transaction is still pending when
                    ' the connection is closed on the next line, and closing an OleDb connection
                    ' rolls back a pending transaction.
                    mytransaction = Nothing
                    tmp_connessione.Close()
                    tmp_connessione = Nothing
                    ' The result is already False from the start; setting it again makes the
                    ' outcome of this exit explicit.
                    inserimento_record = False

                    Exit Function
                End If

                ' A False result from verifica_id is treated as the id_magazzino/anno pair already
                ' being in magazzino.
                If verifica_id("magazzino", "id_magazzino", "anno", obj_scarico.id_magazzino, obj_scarico.anno, tmp_connessione, mytransaction) = False Then
                    ' Like the counter error, this is a hard stop with no Yes/No question, and the
                    ' connection is closed the same way.
                    MsgBox("Indice già inserito", MsgBoxStyle.Critical, "DrateZo")
                    mytransaction = Nothing
                    tmp_connessione.Close()
                    tmp_connessione = Nothing
                    inserimento_record = False
                    Exit Function
                End If

                ' This flag skips only the container and article checks below. The packaged-lot
                ' check further down is outside this If and still runs.
                If obj_scarico.disattiva_controllo_giacenza_articoli = False Then

                    ' The three checks on the outgoing entry do not overlap. This one needs a
                    ' container and no packaged lot, the article one needs neither, and the lot
                    ' one needs a lot and no container. A row with both a container and a packaged
                    ' lot gets no stock check at all. VB's And evaluates both sides, which has no
                    ' effect here because both sides are plain field reads.
                    If obj_scarico.fk_recipiente > 0 And obj_scarico.fk_lotto_confezionato = 0 Then

                        ' The New instance is only a placeholder, because the lookup below
                        ' replaces it with whatever dettagli_giacenza_al returns, Nothing
                        ' included.
                        Dim tmp_parziale As tabella_recipienti = New tabella_recipienti()
                        ' This manager is built from the connection string, not from
                        ' tmp_connessione, and dettagli_giacenza_al receives no transaction, so
                        ' the lookup does not go through the transaction opened above.
                        Dim tmp_manager As manager_tabella_recipienti = New manager_tabella_recipienti(stringa_di_connesione)
                        ' data_verifica is the moment at which the container's stock is read. It
                        ' is derived from data_operazione just below.
                        Dim data_verifica As Date
                        ' risp holds the result of each Yes/No question and is compared with vbNo;
                        ' any other answer lets the code continue.
                        Dim risp As Integer

                        ' An operation date with no time (00:00) is checked at 23:59 of the same
                        ' day. This way every movement recorded during that day counts toward the
                        ' stock. For example, dd/MM/yyyy 00:00 is checked as dd/MM/yyyy 23:59,
                        ' while 10:30 is checked as 10:30.
                        If obj_scarico.data_operazione.ToString("HH:mm") = "00:00" Then
                            ' The string is parsed back into a Date with the current culture, so
                            ' this depends on a day-first date format.
                            data_verifica = obj_scarico.data_operazione.ToString("dd/MM/yyyy") & " 23:59"
                        Else
                            ' Any time other than exactly 00:00 is used unchanged, so 00:01 is
                            ' checked at 00:01 and is not moved to the end of the day.
                            data_verifica = obj_scarico.data_operazione
                        End If

                        ' When no stock details come back (Nothing), every check on this container
                        ' is skipped and the row is inserted.
                        tmp_parziale = tmp_manager.dettagli_giacenza_al(data_verifica, obj_scarico.fk_recipiente, False)

                        ' The manager is needed for this single lookup only, so its reference is
                        ' dropped right away.
                        tmp_manager = Nothing
                        ' Any result that is not Nothing goes through all three comparisons,
                        ' including one whose giacenza is 0. For example, giacenza 0 with scarico
                        ' 5 triggers the quantity question.
                        If IsNothing(tmp_parziale) = False Then

                            ' Every check here follows the same pattern: a critical warning, then
                            ' a Yes/No question. No rolls back, closes the connection and returns
                            ' False. Yes goes on to the next check, so one entry can prompt up to
                            ' three times.
                            If tmp_parziale.fk_articolo <> obj_scarico.fk_articolo Then
                                ' The article recorded for the container,
                                ' tmp_parziale.fk_articolo, must equal the entry's fk_articolo. On
                                ' a mismatch the user is warned first and then asked whether to
                                ' save anyway.
                                MsgBox("Attenzione l'articolo selezionato non è presente", MsgBoxStyle.Critical, "DrateZo")
                                ' Only the answer to this question decides anything, because the
                                ' Critical box shown before it has just an OK button.
                                risp = MsgBox("Voui proseguire?", MsgBoxStyle.YesNo, "DrateZo")
                                If risp = vbNo Then
                                    tmp_parziale = Nothing

                                    inserimento_record = False
                                    ' Rollback is called before Close, so the pending transaction
                                    ' is ended explicitly. No row has been written at this point,
                                    ' because the outgoing checks run before its insert.
                                    mytransaction.Rollback()
                                    tmp_connessione.Close()
                                    tmp_connessione = Nothing
                                    ' Exit Function returns the False set above, and both the
                                    ' Commit and the Catch are skipped.
                                    Exit Function
                                End If
                            End If

                            ' The vintage is compared as a string between the container's stock
                            ' record and the entry. An entry with an empty annata against a
                            ' container that has a vintage therefore prompts.
                            If tmp_parziale.annata <> obj_scarico.annata Then
                                MsgBox("Attenzione l'annata selezionato non è presente", MsgBoxStyle.Critical, "DrateZo")
                                risp = MsgBox("Voui proseguire?", MsgBoxStyle.YesNo, "DrateZo")

                                If risp = vbNo Then
                                    tmp_parziale = Nothing

                                    inserimento_record = False
                                    ' A No to this second question also rolls back, even when the
                                    ' user answered Yes to the article question.
                                    mytransaction.Rollback()
                                    tmp_connessione.Close()
                                    tmp_connessione = Nothing
                                    Exit Function
                                End If

                            End If

                            ' Only a quantity strictly above the stock prompts. With giacenza 100,
                            ' scarico 100 passes silently and 100.5 prompts.
                            If obj_scarico.scarico > tmp_parziale.giacenza Then
                                ' The entry's scarico is compared with the giacenza returned for
                                ' data_verifica, as numbers.
                                MsgBox("Attenzione la quantità supera la giacenza", MsgBoxStyle.Critical, "DrateZo")
                                risp = MsgBox("Voui proseguire?", MsgBoxStyle.YesNo, "DrateZo")

                                If risp = vbNo Then
                                    tmp_parziale = Nothing

                                    inserimento_record = False
                                    ' Even after two Yes answers, a No here rolls back the whole
                                    ' call.
                                    mytransaction.Rollback()
                                    tmp_connessione.Close()
                                    tmp_connessione = Nothing
                                    Exit Function
                                End If

                            End If

                            ' Reached when every question was answered Yes or did not apply; the
                            ' insert below then runs.
                            tmp_parziale = Nothing
                        End If
                    End If

                    ' The article check only applies when neither a container nor a packaged lot
                    ' is set. Unlike the other checks, it passes data_operazione unchanged, with
                    ' no 23:59 adjustment for midnight, and also narrows by fk_magazzino and
                    ' annata.
                    If obj_scarico.fk_articolo > 0 And obj_scarico.fk_recipiente = 0 And obj_scarico.fk_lotto_confezionato = 0 Then

                        ' This branch uses the article manager and its own result type,
                        ' tabella_articoli, in place of the container manager.
                        Dim tmp_parziale As tabella_articoli = New tabella_articoli()
                        ' As with the container lookup, the manager gets only the connection
                        ' string and none of the open transaction.
                        Dim tmp_manager As manager_tabella_articoli = New manager_tabella_articoli(stringa_di_connesione)
                        Dim risp As Integer

                        tmp_parziale = tmp_manager.dettagli_giacenza_al(obj_scarico.data_operazione, obj_scarico.fk_articolo, obj_scarico.fk_magazzino, obj_scarico.annata, False)
                        tmp_manager = Nothing
                        ' A Nothing result skips the quantity check, and the insert goes ahead.
                        If IsNothing(tmp_parziale) = False Then

                            ' Only the quantity is checked for a bare article. For example,
                            ' giacenza 12 with scarico 12 passes, and scarico 12.5 prompts.
                            If obj_scarico.scarico > tmp_parziale.giacenza Then
                                MsgBox("Attenzione la quantità supera la giacenza", MsgBoxStyle.Critical, "DrateZo")
                                risp = MsgBox("Voui proseguire?", MsgBoxStyle.YesNo, "DrateZo")

                                If risp = vbNo Then
                                    tmp_parziale = Nothing

                                    inserimento_record = False
                                    ' No row has been written yet when this rollback runs, because
                                    ' the outgoing entry's insert comes after all its checks.
                                    mytransaction.Rollback()
                                    tmp_connessione.Close()
                                    tmp_connessione = Nothing
                                    Exit Function
                                End If

                            End If

                            ' Reached after the quantity question, if any, was answered Yes.
                            tmp_parziale = Nothing

                        End If

                    End If

                End If




                ' The packaged-lot check runs even when disattiva_controllo_giacenza_articoli is
                ' True. It compares only quantity, with no article or vintage check.
                If obj_scarico.fk_recipiente = 0 And obj_scarico.fk_lotto_confezionato > 0 Then

                    ' Packaged lots are read through the lot manager, and tabella_lotti provides
                    ' the giacenza used below.
                    Dim tmp_parziale As tabella_lotti = New tabella_lotti()
                    Dim tmp_manager As manager_tabella_lotti = New manager_tabella_lotti(stringa_di_connesione)
                    Dim data_verifica As Date
                    Dim risp As Integer

                    ' The same midnight rule as for containers applies: 00:00 becomes 23:59 of
                    ' that day, parsed back with the current culture.
                    If obj_scarico.data_operazione.ToString("HH:mm") = "00:00" Then
                        data_verifica = obj_scarico.data_operazione.ToString("dd/MM/yyyy") & " 23:59"
                    Else
                        data_verifica = obj_scarico.data_operazione
                    End If

                    ' The lookup key is fk_lotto_confezionato, not the article, and the last
                    ' argument is False, as in the container lookup.
                    tmp_parziale = tmp_manager.dettagli_giacenza_al(data_verifica, obj_scarico.fk_lotto_confezionato, False)
                    tmp_manager = Nothing
                    If IsNothing(tmp_parziale) = False Then
                        ' With a lot giacenza of 24, a scarico of 24 passes and 25 prompts.
                        If obj_scarico.scarico > tmp_parziale.giacenza Then
                            MsgBox("Attenzione la quantità supera la giacenza", MsgBoxStyle.Critical, "DrateZo")
                            risp = MsgBox("Voui proseguire?", MsgBoxStyle.YesNo, "DrateZo")

                            If risp = vbNo Then
                                tmp_parziale = Nothing
                                inserimento_record = False
                                ' A No rolls back and exits before any row of this call has been
                                ' written.
                                mytransaction.Rollback()
                                tmp_connessione.Close()
                                tmp_connessione = Nothing
                                Exit Function
                            End If
                        End If

                        ' Reached when the lot quantity fits or the user confirmed the excess.
                        tmp_parziale = Nothing
                    End If

                End If


                ' The outgoing row is inserted only after all its checks have passed or been
                ' confirmed.
                tmp_comando = New OleDbCommand
                ' The command is bound to the connection on which the transaction was opened; the
                ' transaction itself is attached just before execution.
                tmp_comando.Connection = tmp_connessione
                ' Inside this With block every leading dot reads a property of obj_scarico.
                With obj_scarico
                    ' The column list and the order of the aggiungi_parametro calls below must
                    ' match one for one. OleDb binds parameters by position and ignores their
                    ' names, so a call that is moved or missing shifts every value that follows
                    ' it.
                    query = "INSERT INTO magazzino (id_magazzino,fk_anagrafica,denominazione_anagrafica,codice_anagrafica,fk_articolo,codice_articolo,descrizione_articolo,um,carico,scarico,prezzo_netto,iva,causale_documento,fk_testata_documento,fk_rigo_documento,anno,data,fk_listino,annotazione,fk_magazzino,cod_lotto,fk_catsian,fk_orsian,fk_orspecsian,ps,ef,bio,fk_cultivar,fk_registro,fk_recipiente,annata,lotto_carico,data_operazione,fk_recdest,fk_magdest,fk_nomeclatore,id_operazione_precedente,fk_lotto_confezionato,nop,fkcommittente,ndoc,fk_lotto_confezionamento_dest,nopsian,ctz,incvz,fktipodoc,codice_committente,denominazione_committente,ivato,pagato,fatturato,fkfd,molite,idltrec,idltrecdest,fkimballo,collic,collis,pdne,collitot,fkivart,poszn,targa,bilancia,contatorebilancia,autofattura1,fattura1,dataraccolta,qtamol,qtadamol,qtaolio,qtasansa,qtaacqua,fklinea,idop_causale,resa_olio_1,resa_sansa_1,resa_acqua_1,idtracciamol,emricv,fkrecmol,fktrasp11,dataop1,colore,taglia,barcode1,fktracciaimb,confezionato,caricoimb,scaricoimb,datacert,numerocert,coldal,colal,capctconf,codusc,lottorecipiente) VALUES (@id_magazzino,@fk_anagrafica,@denominazione_anagrafica,@codice_anagrafica,@fk_articolo,@codice_articolo,@descrizione_articolo,@um,@carico,@scarico,@prezzo_netto,@iva,@causale_documento,@fk_testata_documento,@fk_rigo_documento,@anno,@data,@fk_listino,@annotazione,@fk_magazzino,@cod_lotto,@fk_catsian,@fk_orsian,@fk_orspecsian,@ps,@ef,@bio,@fk_cultivar,@fk_registro,@fk_recipiente,@annata,@lotto_carico,@data_operazione,@fk_recdest,@fk_magdest,@fk_nomeclatore,@id_operazione_precedente,@fk_lotto_confezionato,@nop,@fkcommittente,@ndoc,@fk_lotto_confezionamento_dest,@nopsian,@ctz,@incvz,@fktipodoc,@codice_committente,@denominazione_committente,@ivato,@pagato,@fatturato,@fkfd,@molite,@idltrec,@idltrecdest,@fkimballo,@collic,@collis,@pdne,@collitot,@fkivart,@poszn,@targa,@bilancia,@contatorebilancia,@autofattura1,@fattura1,@dataraccolta,@qtamol,@qtadamol,@qtaolio,@qtasansa,@qtaacqua,@fklinea,@idop_causale,@resa_olio_1,@resa_sansa_1,@resa_acqua_1,@idtracciamol,@emricv,@fkrecmol,@fktrasp11,@dataop1,@colore,@taglia,@barcode1,@fktracciaimb,@confezionato,@caricoimb,@scaricoimb,@datacert,@numerocert,@coldal,@colal,@capctconf,@codusc,@lottorecipiente)"

                    ' id_magazzino has already passed the -1 check and the verifica_id check, so
                    ' it is inserted unchanged.
                    aggiungi_parametro(tmp_comando, "@id_magazzino", OleDbType.Integer, .id_magazzino)
                    aggiungi_parametro(tmp_comando, "@fk_anagrafica", OleDbType.Integer, .fk_anagrafica)
                    ' Appending "" turns a Nothing string into an empty string, so the parameter
                    ' always has a value.
                    aggiungi_parametro(tmp_comando, "@denominazione_anagrafica", OleDbType.VarChar, .denominazione_anagrafica & "")
                    aggiungi_parametro(tmp_comando, "@codice_anagrafica", OleDbType.VarChar, .codice_anagrafica & "")
                    aggiungi_parametro(tmp_comando, "@fk_articolo", OleDbType.Integer, .fk_articolo)
                    aggiungi_parametro(tmp_comando, "@codice_articolo", OleDbType.VarChar, .codice_articolo & "")
                    aggiungi_parametro(tmp_comando, "@descrizione_articolo", OleDbType.VarChar, .descrizione_articolo & "")
                    aggiungi_parametro(tmp_comando, "@um", OleDbType.VarChar, .um & "")
                    ' Both the carico and scarico columns are written for every row. This method
                    ' sets neither to zero and stores whatever the caller put in them.
                    aggiungi_parametro(tmp_comando, "@carico", OleDbType.Double, .carico)
                    aggiungi_parametro(tmp_comando, "@scarico", OleDbType.Double, .scarico)
                    aggiungi_parametro(tmp_comando, "@prezzo_netto", OleDbType.Double, .prezzo_netto)
                    aggiungi_parametro(tmp_comando, "@iva", OleDbType.Double, .iva)
                    ' causale_documento is stored as text, and no check in this method reads it.
                    aggiungi_parametro(tmp_comando, "@causale_documento", OleDbType.VarChar, .causale_documento & "")
                    aggiungi_parametro(tmp_comando, "@fk_testata_documento", OleDbType.Integer, .fk_testata_documento)
                    aggiungi_parametro(tmp_comando, "@fk_rigo_documento", OleDbType.Integer, .fk_rigo_documento)
                    ' anno is the second half of the pair checked by verifica_id together with
                    ' id_magazzino.
                    aggiungi_parametro(tmp_comando, "@anno", OleDbType.Integer, .anno)
                    ' When there is no valid date, DBNull is still added in the same place, which
                    ' keeps the positions of the later parameters aligned.
                    If IsDate(.data_documento) = True Then
                        ' IsDate accepts a Date or a string that parses as one. Anything else,
                        ' including an empty value, goes to the DBNull branch.
                        aggiungi_parametro(tmp_comando, "@data", OleDbType.Date, .data_documento)
                    Else
                        ' AddWithValue lets the provider infer the type from DBNull, unlike the
                        ' explicit OleDbType that aggiungi_parametro receives elsewhere.
                        tmp_comando.Parameters.AddWithValue("@data", DBNull.Value)
                    End If

                    aggiungi_parametro(tmp_comando, "@fk_listino", OleDbType.Integer, .fk_listino)
                    ' The property is annotazioni, plural, while the column and the parameter are
                    ' annotazione; the position alone links them.
                    aggiungi_parametro(tmp_comando, "@annotazione", OleDbType.VarChar, .annotazioni & "")
                    aggiungi_parametro(tmp_comando, "@fk_magazzino", OleDbType.Integer, .fk_magazzino)
                    ' codice_lotto feeds the cod_lotto column.
                    aggiungi_parametro(tmp_comando, "@cod_lotto", OleDbType.VarChar, .codice_lotto & "")
                    ' From here several property names differ from their columns, such as
                    ' fk_categoria_sian for fk_catsian and fk_origine_sian for fk_orsian.
                    aggiungi_parametro(tmp_comando, "@fk_catsian", OleDbType.Integer, .fk_categoria_sian)
                    aggiungi_parametro(tmp_comando, "@fk_orsian", OleDbType.Integer, .fk_origine_sian)
                    ' Despite its fk prefix, this column gets text taken from
                    ' descrizione_origine_specifica_sian.
                    aggiungi_parametro(tmp_comando, "@fk_orspecsian", OleDbType.VarChar, .descrizione_origine_specifica_sian & "")
                    ' Flags go in as OleDbType.Boolean. The next three calls fill ps, ef and bio
                    ' from the three properties.
                    aggiungi_parametro(tmp_comando, "@ps", OleDbType.Boolean, .prima_spremitura)
                    aggiungi_parametro(tmp_comando, "@ef", OleDbType.Boolean, .estratto_freddo)
                    aggiungi_parametro(tmp_comando, "@bio", OleDbType.Boolean, .biologico)
                    aggiungi_parametro(tmp_comando, "@fk_cultivar", OleDbType.Integer, .fk_cultivar)
                    aggiungi_parametro(tmp_comando, "@fk_registro", OleDbType.Integer, .fk_registro)
                    ' fk_recipiente is the same value that chose the container check above. A
                    ' value of 0 stores no container.
                    aggiungi_parametro(tmp_comando, "@fk_recipiente", OleDbType.Integer, .fk_recipiente)
                    ' annata is stored as text, in the same form that was compared with the
                    ' container's vintage above.
                    aggiungi_parametro(tmp_comando, "@annata", OleDbType.VarChar, .annata & "")
                    aggiungi_parametro(tmp_comando, "@lotto_carico", OleDbType.VarChar, .lotto_carico & "")
                    ' data_operazione keeps its time of day. The 23:59 value used for the stock
                    ' check is never stored.
                    aggiungi_parametro(tmp_comando, "@data_operazione", OleDbType.Date, .data_operazione)
                    ' fk_rec_destinazione and fk_idmagazzino_destinazione feed fk_recdest and
                    ' fk_magdest.
                    aggiungi_parametro(tmp_comando, "@fk_recdest", OleDbType.Integer, .fk_rec_destinazione)
                    aggiungi_parametro(tmp_comando, "@fk_magdest", OleDbType.Integer, .fk_idmagazzino_destinazione)
                    ' fk_nomeclatore is read again after the insert, where a value of -25 triggers
                    ' the olive update.
                    aggiungi_parametro(tmp_comando, "@fk_nomeclatore", OleDbType.Integer, .fk_nomeclatore)
                    aggiungi_parametro(tmp_comando, "@id_operazione_precedente", OleDbType.Integer, .id_operazione_precedente)
                    ' fk_lotto_confezionato is the key that chose the packaged-lot check above.
                    aggiungi_parametro(tmp_comando, "@fk_lotto_confezionato", OleDbType.Integer, .fk_lotto_confezionato)
                    ' numero_operazione feeds the nop column.
                    aggiungi_parametro(tmp_comando, "@nop", OleDbType.Integer, .numero_operazione)
                    aggiungi_parametro(tmp_comando, "@fkcommittente", OleDbType.Integer, .fkcommittente)
                    ' numero_documento is stored as text in ndoc.
                    aggiungi_parametro(tmp_comando, "@ndoc", OleDbType.VarChar, .numero_documento & "")
                    aggiungi_parametro(tmp_comando, "@fk_lotto_confezionamento_dest", OleDbType.Integer, .fk_lotto_confezionamento_destinazione)
                    aggiungi_parametro(tmp_comando, "@nopsian", OleDbType.Integer, .numero_operazioni_sian)
                    aggiungi_parametro(tmp_comando, "@ctz", OleDbType.Boolean, .conto_terzi)
                    aggiungi_parametro(tmp_comando, "@incvz", OleDbType.Boolean, .in_conversione)
                    aggiungi_parametro(tmp_comando, "@fktipodoc", OleDbType.Integer, .fk_tipodocumento)
                    aggiungi_parametro(tmp_comando, "@codice_committente", OleDbType.VarChar, .codice_committente & "")
                    aggiungi_parametro(tmp_comando, "@denominazione_committente", OleDbType.VarChar, .denominazione_committente & "")
                    aggiungi_parametro(tmp_comando, "@ivato", OleDbType.Boolean, .prezzo_ivato)
                    aggiungi_parametro(tmp_comando, "@pagato", OleDbType.Boolean, .pagato)
                    aggiungi_parametro(tmp_comando, "@fatturato", OleDbType.Boolean, .fatturato)
                    ' fkfondo maps to the fkfd column.
                    aggiungi_parametro(tmp_comando, "@fkfd", OleDbType.Integer, .fkfondo)
                    aggiungi_parametro(tmp_comando, "@molite", OleDbType.Boolean, .molite)
                    aggiungi_parametro(tmp_comando, "@idltrec", OleDbType.VarChar, .idlottorec & "")
                    aggiungi_parametro(tmp_comando, "@idltrecdest", OleDbType.VarChar, .idlottorecdest & "")
                    aggiungi_parametro(tmp_comando, "@fkimballo", OleDbType.Integer, .fkimballo)
                    aggiungi_parametro(tmp_comando, "@collic", OleDbType.Double, .colli_carico)
                    aggiungi_parametro(tmp_comando, "@collis", OleDbType.Double, .colli_scarico)
                    ' pedane is bound as Integer, unlike the colli values around it, which are
                    ' bound as Double.
                    aggiungi_parametro(tmp_comando, "@pdne", OleDbType.Integer, .pedane)
                    aggiungi_parametro(tmp_comando, "@collitot", OleDbType.Double, .colli_totali)
                    aggiungi_parametro(tmp_comando, "@fkivart", OleDbType.Integer, .fk_iva)
                    aggiungi_parametro(tmp_comando, "@poszn", OleDbType.VarChar, .posizione & "")
                    aggiungi_parametro(tmp_comando, "@targa", OleDbType.VarChar, .targa & "")
                    aggiungi_parametro(tmp_comando, "@bilancia", OleDbType.VarChar, .bilancia & "")
                    ' numero_bilancia goes into contatorebilancia as an Integer, while bilancia
                    ' above is stored as text.
                    aggiungi_parametro(tmp_comando, "@contatorebilancia", OleDbType.Integer, .numero_bilancia)
                    aggiungi_parametro(tmp_comando, "@autofattura1", OleDbType.Boolean, .autofattura)
                    aggiungi_parametro(tmp_comando, "@fattura1", OleDbType.Boolean, .fattura)

                    ' data_raccolta follows the same optional-date pattern as data_documento: a
                    ' value that is not a date becomes DBNull in the same position.
                    If IsDate(.data_raccolta) = True Then
                        aggiungi_parametro(tmp_comando, "@dataraccolta", OleDbType.Date, .data_raccolta)

                    Else
                        tmp_comando.Parameters.AddWithValue("@dataraccolta", DBNull.Value)
                    End If


                    ' The five quantities from qtamol to qtaacqua are stored as given, and none of
                    ' the checks above reads them.
                    aggiungi_parametro(tmp_comando, "@qtamol", OleDbType.Double, .qta_molita)
                    aggiungi_parametro(tmp_comando, "@qtadamol", OleDbType.Double, .qta_da_molire)
                    aggiungi_parametro(tmp_comando, "@qtaolio", OleDbType.Double, .qta_olio)
                    aggiungi_parametro(tmp_comando, "@qtasansa", OleDbType.Double, .qta_sansa)
                    aggiungi_parametro(tmp_comando, "@qtaacqua", OleDbType.Double, .qta_acqua)
                    aggiungi_parametro(tmp_comando, "@fklinea", OleDbType.Integer, .fk_linea_lavorazione)
                    aggiungi_parametro(tmp_comando, "@idop_causale", OleDbType.Integer, .cod_operazione_causale)
                    ' The three resa values are stored without any calculation in this method.
                    aggiungi_parametro(tmp_comando, "@resa_olio_1", OleDbType.Double, .resa_olio)
                    aggiungi_parametro(tmp_comando, "@resa_sansa_1", OleDbType.Double, .resa_sansa)
                    aggiungi_parametro(tmp_comando, "@resa_acqua_1", OleDbType.Double, .resa_acqua)
                    aggiungi_parametro(tmp_comando, "@idtracciamol", OleDbType.Integer, .id_traccia_molitura)
                    aggiungi_parametro(tmp_comando, "@emricv", OleDbType.Boolean, .emette_ricevuta)
                    aggiungi_parametro(tmp_comando, "@fkrecmol", OleDbType.Integer, .fkrecipiente_per_molitura)
                    aggiungi_parametro(tmp_comando, "@fktrasp11", OleDbType.Integer, .fk_trasportatore)
                    ' dataop1 keeps only the day of data_operazione, with the time dropped;
                    ' data_operazione itself keeps the full timestamp. Like the 23:59 conversion,
                    ' this parses with the current culture.
                    aggiungi_parametro(tmp_comando, "@dataop1", OleDbType.Date, .data_operazione.ToString("dd/MM/yyyy"))
                    aggiungi_parametro(tmp_comando, "@colore", OleDbType.VarChar, .colore & "")
                    aggiungi_parametro(tmp_comando, "@taglia", OleDbType.VarChar, .taglia & "")
                    aggiungi_parametro(tmp_comando, "@barcode1", OleDbType.VarChar, .barcode & "")
                    aggiungi_parametro(tmp_comando, "@fktracciaimb", OleDbType.Integer, .fktracciaimballi)
                    aggiungi_parametro(tmp_comando, "@confezionato", OleDbType.Boolean, .confezionato)
                    aggiungi_parametro(tmp_comando, "@caricoimb", OleDbType.Double, .carico_imballi)
                    aggiungi_parametro(tmp_comando, "@scaricoimb", OleDbType.Double, .scarico_imballi)
                    ' The certificate date follows the same rule, so a value that is not a date
                    ' stores DBNull.
                    If IsDate(.data_certificato) = True Then
                        aggiungi_parametro(tmp_comando, "@datacert", OleDbType.Date, .data_certificato)
                    Else
                        tmp_comando.Parameters.AddWithValue("@datacert", DBNull.Value)
                    End If
                    aggiungi_parametro(tmp_comando, "@numerocert", OleDbType.VarChar, .numero_certificato & "")
                    aggiungi_parametro(tmp_comando, "@coldal", OleDbType.VarChar, .serie_collarini_dal & "")
                    aggiungi_parametro(tmp_comando, "@colal", OleDbType.VarChar, .serie_collarini_al & "")
                    ' capacita_confezione goes into capctconf as a Double.
                    aggiungi_parametro(tmp_comando, "@capctconf", OleDbType.Double, .capacita_confezione)
                    ' The property spelling operzione is used as it stands, and it feeds codusc.
                    aggiungi_parametro(tmp_comando, "@codusc", OleDbType.VarChar, .codice_uscita_operzione_da_magazzino & "")
                    ' lottorecipiente closes both lists. A new column must go at the same position
                    ' in the column list, the VALUES list and this call sequence.
                    aggiungi_parametro(tmp_comando, "@lottorecipiente", OleDbType.VarChar, .lottorecipiente & "")
                End With

                ' CommandText is set after the parameters. That order works because OleDb binds
                ' them only when the command executes.
                tmp_comando.CommandText = query
                ' An OleDb command on a connection that has a pending transaction must have that
                ' transaction assigned, or the execute call throws.
                tmp_comando.Transaction = mytransaction
                ' A database error, such as a key or type conflict, throws here, and the Catch
                ' rolls back the transaction.
                tmp_comando.ExecuteNonQuery()
                ' The command is disposed right after executing, while the connection stays open
                ' for the incoming entry and the commit.
                tmp_comando.Dispose()
                tmp_comando = Nothing


                ' Only outgoing rows with fk_nomeclatore = -25 update the sold-olive quantities.
                ' The update runs after the insert, inside the same transaction, so if it throws,
                ' the Catch rolls back this row too.
                If obj_scarico.fk_nomeclatore = -25 Then
                    'faccio l'aggiornamento delle olive del recipiente
                    aggiorna_qta_olive_vendute(tmp_connessione, mytransaction, obj_scarico, False)
                End If


            End If

            ' The incoming entry is handled after the outgoing one. When both are given, the
            ' outgoing row has already been executed in this transaction by this point.
            If IsNothing(obj_carico) = False Then

                ' The incoming id checks stop the save just like the outgoing ones. If the
                ' outgoing row was already inserted, it is lost with the pending transaction when
                ' the connection closes.
                If obj_carico.id_magazzino = -1 Then
                    MsgBox("Errore contatore record", MsgBoxStyle.Critical, "DrateZo")
                    mytransaction = Nothing
                    tmp_connessione.Close()
                    tmp_connessione = Nothing
                    inserimento_record = False

                    Exit Function
                End If

                ' verifica_id runs on the same connection and transaction, which may already hold
                ' the outgoing insert.
                If verifica_id("magazzino", "id_magazzino", "anno", obj_carico.id_magazzino, obj_carico.anno, tmp_connessione, mytransaction) = False Then
                    MsgBox("Indice già inserito", MsgBoxStyle.Critical, "DrateZo")
                    mytransaction = Nothing
                    tmp_connessione.Close()
                    tmp_connessione = Nothing
                    inserimento_record = False
                    Exit Function
                End If

                ' The incoming checks are not controlled by disattiva_controllo_giacenza_articoli,
                ' which is read only on the outgoing entry. Only a container destination is
                ' checked; articles and packaged lots receive no check on this side.
                If obj_carico.fk_recipiente > 0 Then

                    ' Only containers are checked on the incoming side, and the New placeholder is
                    ' replaced by the lookup result.
                    Dim tmp_parziale As tabella_recipienti = New tabella_recipienti()
                    ' This is again a separate manager built from the connection string, with no
                    ' access to the pending transaction.
                    Dim tmp_manager As manager_tabella_recipienti = New manager_tabella_recipienti(stringa_di_connesione)
                    Dim data_verifica As Date
                    Dim risp As Integer

                    If obj_carico.data_operazione.ToString("HH:mm") = "00:00" Then
                        data_verifica = obj_carico.data_operazione.ToString("dd/MM/yyyy") & " 23:59"
                    Else
                        ' Any other time is kept, so 07:15 is checked at 07:15.
                        data_verifica = obj_carico.data_operazione
                    End If

                    ' The date adjustment is the same as for the outgoing entry: a time of 00:00
                    ' becomes 23:59 of the same day.
                    tmp_parziale = tmp_manager.dettagli_giacenza_al(data_verifica, obj_carico.fk_recipiente, False)
                    tmp_manager = Nothing
                    ' A Nothing result skips every incoming check, the capacity check included,
                    ' and the row is inserted.
                    If IsNothing(tmp_parziale) = False Then
                        ' Article and vintage are compared only when the container already holds
                        ' stock, so an empty container accepts any article or vintage.
                        If tmp_parziale.giacenza > 0 Then

                            ' When the outgoing entry uses the same container as this incoming
                            ' one, the article check is skipped, because the movement stays inside
                            ' one container.
                            If IsNothing(obj_scarico) = False Then

                                If obj_scarico.fk_recipiente <> obj_carico.fk_recipiente Then

                                    ' When the outgoing entry uses a different container, the
                                    ' article in stock must match the incoming article, or the
                                    ' user is asked.
                                    If tmp_parziale.fk_articolo <> obj_carico.fk_articolo Then
                                        MsgBox("Attenzione l'articolo selezionato non è presente", MsgBoxStyle.Critical, "DrateZo")
                                        risp = MsgBox("Voui proseguire?", MsgBoxStyle.YesNo, "DrateZo")
                                        If risp = vbNo Then
                                            tmp_parziale = Nothing
                                            ' Rolling back here also discards the outgoing row,
                                            ' and any olive update, already executed in this call.
                                            mytransaction.Rollback()
                                            tmp_connessione.Close()
                                            tmp_connessione = Nothing
                                            inserimento_record = False
                                            Exit Function
                                        End If
                                    End If
                                End If
                            Else
                                ' Without an outgoing entry, the article check runs for every
                                ' container that holds stock.
                                If tmp_parziale.fk_articolo <> obj_carico.fk_articolo Then
                                    MsgBox("Attenzione l'articolo selezionato non è presente", MsgBoxStyle.Critical, "DrateZo")
                                    risp = MsgBox("Voui proseguire?", MsgBoxStyle.YesNo, "DrateZo")
                                    If risp = vbNo Then
                                        tmp_parziale = Nothing
                                        mytransaction.Rollback()
                                        tmp_connessione.Close()
                                        tmp_connessione = Nothing
                                        inserimento_record = False
                                        Exit Function
                                    End If
                                End If
                            End If


                            ' The vintage check repeats the structure of the article check, and
                            ' adds an exemption for an empty annata in the paired case.
                            If IsNothing(obj_scarico) = False Then
                                If obj_scarico.fk_recipiente <> obj_carico.fk_recipiente Then
                                    ' When paired with an outgoing entry from a different
                                    ' container, an empty annata on the incoming entry skips the
                                    ' vintage check.
                                    If obj_carico.annata <> "" Then
                                        ' For example, a stocked container with vintage A and an
                                        ' incoming entry with vintage B prompts. With an empty
                                        ' incoming annata and a different outgoing container,
                                        ' nothing prompts.
                                        If tmp_parziale.annata <> obj_carico.annata Then
                                            MsgBox("Attenzione l'annata selezionato non è presente", MsgBoxStyle.Critical, "DrateZo")
                                            risp = MsgBox("Voui proseguire?", MsgBoxStyle.YesNo, "DrateZo")

                                            If risp = vbNo Then
                                                tmp_parziale = Nothing
                                                ' As with every No on the incoming side, the
                                                ' rollback also undoes the outgoing insert if one
                                                ' was made.
                                                mytransaction.Rollback()
                                                tmp_connessione.Close()
                                                tmp_connessione = Nothing
                                                inserimento_record = False
                                                Exit Function
                                            End If

                                        End If
                                    End If

                                End If

                            Else
                                ' Without an outgoing entry, the vintage is compared even when
                                ' obj_carico.annata is empty, so an empty value against a stocked
                                ' container prompts.
                                If tmp_parziale.annata <> obj_carico.annata Then
                                    ' Here the vintage stored for the container is compared
                                    ' directly with the incoming annata.
                                    MsgBox("Attenzione l'annata selezionato non è presente", MsgBoxStyle.Critical, "DrateZo")
                                    risp = MsgBox("Voui proseguire?", MsgBoxStyle.YesNo, "DrateZo")

                                    If risp = vbNo Then
                                        tmp_parziale = Nothing
                                        mytransaction.Rollback()
                                        tmp_connessione.Close()
                                        tmp_connessione = Nothing
                                        inserimento_record = False
                                        Exit Function
                                    End If

                                End If
                            End If


                        End If

                        ' The capacity check runs whenever stock details came back, including for
                        ' an empty container, and only prompts on a strictly greater quantity.
                        ' With disponibilità 300, carico 300 passes and 301 prompts.
                        If obj_carico.carico > tmp_parziale.disponibilità Then
                            ' disponibilità comes from the same lookup result as giacenza, and it
                            ' is compared with carico, not with scarico.
                            MsgBox("Attenzione la quantità supera la disponibilità", MsgBoxStyle.Critical, "DrateZo")
                            risp = MsgBox("Voui proseguire?", MsgBoxStyle.YesNo, "DrateZo")

                            If risp = vbNo Then
                                tmp_parziale = Nothing
                                ' The rollback here also drops any outgoing row written earlier in
                                ' this call.
                                mytransaction.Rollback()
                                tmp_connessione.Close()
                                tmp_connessione = Nothing
                                inserimento_record = False
                                Exit Function
                            End If

                        End If

                    End If
                    ' Reached whether or not the lookup returned details, once every question was
                    ' answered Yes.
                    tmp_parziale = Nothing

                End If


                ' A new command is needed because the outgoing one was disposed. It uses the same
                ' connection.
                tmp_comando = New OleDbCommand
                tmp_comando.Connection = tmp_connessione
                ' Every leading dot in this block reads obj_carico.
                With obj_carico
                    ' This statement and its parameter sequence are identical to the outgoing
                    ' insert. A column change has to be made in both places, keeping the same
                    ' order.
                    query = "INSERT INTO magazzino (id_magazzino,fk_anagrafica,denominazione_anagrafica,codice_anagrafica,fk_articolo,codice_articolo,descrizione_articolo,um,carico,scarico,prezzo_netto,iva,causale_documento,fk_testata_documento,fk_rigo_documento,anno,data,fk_listino,annotazione,fk_magazzino,cod_lotto,fk_catsian,fk_orsian,fk_orspecsian,ps,ef,bio,fk_cultivar,fk_registro,fk_recipiente,annata,lotto_carico,data_operazione,fk_recdest,fk_magdest,fk_nomeclatore,id_operazione_precedente,fk_lotto_confezionato,nop,fkcommittente,ndoc,fk_lotto_confezionamento_dest,nopsian,ctz,incvz,fktipodoc,codice_committente,denominazione_committente,ivato,pagato,fatturato,fkfd,molite,idltrec,idltrecdest,fkimballo,collic,collis,pdne,collitot,fkivart,poszn,targa,bilancia,contatorebilancia,autofattura1,fattura1,dataraccolta,qtamol,qtadamol,qtaolio,qtasansa,qtaacqua,fklinea,idop_causale,resa_olio_1,resa_sansa_1,resa_acqua_1,idtracciamol,emricv,fkrecmol,fktrasp11,dataop1,colore,taglia,barcode1,fktracciaimb,confezionato,caricoimb,scaricoimb,datacert,numerocert,coldal,colal,capctconf,codusc,lottorecipiente) VALUES (@id_magazzino,@fk_anagrafica,@denominazione_anagrafica,@codice_anagrafica,@fk_articolo,@codice_articolo,@descrizione_articolo,@um,@carico,@scarico,@prezzo_netto,@iva,@causale_documento,@fk_testata_documento,@fk_rigo_documento,@anno,@data,@fk_listino,@annotazione,@fk_magazzino,@cod_lotto,@fk_catsian,@fk_orsian,@fk_orspecsian,@ps,@ef,@bio,@fk_cultivar,@fk_registro,@fk_recipiente,@annata,@lotto_carico,@data_operazione,@fk_recdest,@fk_magdest,@fk_nomeclatore,@id_operazione_precedente,@fk_lotto_confezionato,@nop,@fkcommittente,@ndoc,@fk_lotto_confezionamento_dest,@nopsian,@ctz,@incvz,@fktipodoc,@codice_committente,@denominazione_committente,@ivato,@pagato,@fatturato,@fkfd,@molite,@idltrec,@idltrecdest,@fkimballo,@collic,@collis,@pdne,@collitot,@fkivart,@poszn,@targa,@bilancia,@contatorebilancia,@autofattura1,@fattura1,@dataraccolta,@qtamol,@qtadamol,@qtaolio,@qtasansa,@qtaacqua,@fklinea,@idop_causale,@resa_olio_1,@resa_sansa_1,@resa_acqua_1,@idtracciamol,@emricv,@fkrecmol,@fktrasp11,@dataop1,@colore,@taglia,@barcode1,@fktracciaimb,@confezionato,@caricoimb,@scaricoimb,@datacert,@numerocert,@coldal,@colal,@capctconf,@codusc,@lottorecipiente)"

                    ' id_magazzino and anno here have passed their own checks, separate from the
                    ' outgoing entry's.
                    aggiungi_parametro(tmp_comando, "@id_magazzino", OleDbType.Integer, .id_magazzino)
                    aggiungi_parametro(tmp_comando, "@fk_anagrafica", OleDbType.Integer, .fk_anagrafica)
                    aggiungi_parametro(tmp_comando, "@denominazione_anagrafica", OleDbType.VarChar, .denominazione_anagrafica & "")
                    aggiungi_parametro(tmp_comando, "@codice_anagrafica", OleDbType.VarChar, .codice_anagrafica & "")
                    aggiungi_parametro(tmp_comando, "@fk_articolo", OleDbType.Integer, .fk_articolo)
                    aggiungi_parametro(tmp_comando, "@codice_articolo", OleDbType.VarChar, .codice_articolo & "")
                    aggiungi_parametro(tmp_comando, "@descrizione_articolo", OleDbType.VarChar, .descrizione_articolo & "")
                    aggiungi_parametro(tmp_comando, "@um", OleDbType.VarChar, .um & "")
                    ' carico is the value that was compared with disponibilità above.
                    aggiungi_parametro(tmp_comando, "@carico", OleDbType.Double, .carico)
                    aggiungi_parametro(tmp_comando, "@scarico", OleDbType.Double, .scarico)
                    aggiungi_parametro(tmp_comando, "@prezzo_netto", OleDbType.Double, .prezzo_netto)
                    aggiungi_parametro(tmp_comando, "@iva", OleDbType.Double, .iva)
                    aggiungi_parametro(tmp_comando, "@causale_documento", OleDbType.VarChar, .causale_documento & "")
                    aggiungi_parametro(tmp_comando, "@fk_testata_documento", OleDbType.Integer, .fk_testata_documento)
                    aggiungi_parametro(tmp_comando, "@fk_rigo_documento", OleDbType.Integer, .fk_rigo_documento)
                    aggiungi_parametro(tmp_comando, "@anno", OleDbType.Integer, .anno)
                    If IsDate(.data_documento) = True Then
                        aggiungi_parametro(tmp_comando, "@data", OleDbType.Date, .data_documento)
                    Else
                        tmp_comando.Parameters.AddWithValue("@data", DBNull.Value)
                    End If

                    aggiungi_parametro(tmp_comando, "@fk_listino", OleDbType.Integer, .fk_listino)
                    aggiungi_parametro(tmp_comando, "@annotazione", OleDbType.VarChar, .annotazioni & "")
                    aggiungi_parametro(tmp_comando, "@fk_magazzino", OleDbType.Integer, .fk_magazzino)
                    aggiungi_parametro(tmp_comando, "@cod_lotto", OleDbType.VarChar, .codice_lotto & "")
                    aggiungi_parametro(tmp_comando, "@fk_catsian", OleDbType.Integer, .fk_categoria_sian)
                    aggiungi_parametro(tmp_comando, "@fk_orsian", OleDbType.Integer, .fk_origine_sian)
                    aggiungi_parametro(tmp_comando, "@fk_orspecsian", OleDbType.VarChar, .descrizione_origine_specifica_sian & "")
                    aggiungi_parametro(tmp_comando, "@ps", OleDbType.Boolean, .prima_spremitura)
                    aggiungi_parametro(tmp_comando, "@ef", OleDbType.Boolean, .estratto_freddo)
                    aggiungi_parametro(tmp_comando, "@bio", OleDbType.Boolean, .biologico)
                    aggiungi_parametro(tmp_comando, "@fk_cultivar", OleDbType.Integer, .fk_cultivar)
                    aggiungi_parametro(tmp_comando, "@fk_registro", OleDbType.Integer, .fk_registro)
                    aggiungi_parametro(tmp_comando, "@fk_recipiente", OleDbType.Integer, .fk_recipiente)
                    aggiungi_parametro(tmp_comando, "@annata", OleDbType.VarChar, .annata & "")
                    aggiungi_parametro(tmp_comando, "@lotto_carico", OleDbType.VarChar, .lotto_carico & "")
                    aggiungi_parametro(tmp_comando, "@data_operazione", OleDbType.Date, .data_operazione)
                    aggiungi_parametro(tmp_comando, "@fk_recdest", OleDbType.Integer, .fk_rec_destinazione)
                    aggiungi_parametro(tmp_comando, "@fk_magdest", OleDbType.Integer, .fk_idmagazzino_destinazione)
                    ' The incoming fk_nomeclatore is stored, but unlike the outgoing one it never
                    ' triggers the olive update.
                    aggiungi_parametro(tmp_comando, "@fk_nomeclatore", OleDbType.Integer, .fk_nomeclatore)
                    aggiungi_parametro(tmp_comando, "@id_operazione_precedente", OleDbType.Integer, .id_operazione_precedente)
                    aggiungi_parametro(tmp_comando, "@fk_lotto_confezionato", OleDbType.Integer, .fk_lotto_confezionato)
                    aggiungi_parametro(tmp_comando, "@nop", OleDbType.Integer, .numero_operazione)
                    aggiungi_parametro(tmp_comando, "@fkcommittente", OleDbType.Integer, .fkcommittente)
                    aggiungi_parametro(tmp_comando, "@ndoc", OleDbType.VarChar, .numero_documento & "")
                    aggiungi_parametro(tmp_comando, "@fk_lotto_confezionamento_dest", OleDbType.Integer, .fk_lotto_confezionamento_destinazione)
                    aggiungi_parametro(tmp_comando, "@nopsian", OleDbType.Integer, .numero_operazioni_sian)
                    aggiungi_parametro(tmp_comando, "@ctz", OleDbType.Boolean, .conto_terzi)
                    aggiungi_parametro(tmp_comando, "@incvz", OleDbType.Boolean, .in_conversione)
                    aggiungi_parametro(tmp_comando, "@fktipodoc", OleDbType.Integer, .fk_tipodocumento)
                    aggiungi_parametro(tmp_comando, "@codice_committente", OleDbType.VarChar, .codice_committente & "")
                    aggiungi_parametro(tmp_comando, "@denominazione_committente", OleDbType.VarChar, .denominazione_committente & "")
                    aggiungi_parametro(tmp_comando, "@ivato", OleDbType.Boolean, .prezzo_ivato)
                    aggiungi_parametro(tmp_comando, "@pagato", OleDbType.Boolean, .pagato)
                    aggiungi_parametro(tmp_comando, "@fatturato", OleDbType.Boolean, .fatturato)
                    aggiungi_parametro(tmp_comando, "@fkfd", OleDbType.Integer, .fkfondo)
                    aggiungi_parametro(tmp_comando, "@molite", OleDbType.Boolean, .molite)
                    aggiungi_parametro(tmp_comando, "@idltrec", OleDbType.VarChar, .idlottorec & "")
                    aggiungi_parametro(tmp_comando, "@idltrecdest", OleDbType.VarChar, .idlottorecdest & "")
                    aggiungi_parametro(tmp_comando, "@fkimballo", OleDbType.Integer, .fkimballo)
                    aggiungi_parametro(tmp_comando, "@collic", OleDbType.Double, .colli_carico)
                    aggiungi_parametro(tmp_comando, "@collis", OleDbType.Double, .colli_scarico)
                    aggiungi_parametro(tmp_comando, "@pdne", OleDbType.Integer, .pedane)
                    aggiungi_parametro(tmp_comando, "@collitot", OleDbType.Double, .colli_totali)
                    aggiungi_parametro(tmp_comando, "@fkivart", OleDbType.Integer, .fk_iva)
                    aggiungi_parametro(tmp_comando, "@poszn", OleDbType.VarChar, .posizione & "")
                    aggiungi_parametro(tmp_comando, "@targa", OleDbType.VarChar, .targa & "")
                    aggiungi_parametro(tmp_comando, "@bilancia", OleDbType.VarChar, .bilancia & "")
                    aggiungi_parametro(tmp_comando, "@contatorebilancia", OleDbType.Integer, .numero_bilancia)
                    aggiungi_parametro(tmp_comando, "@autofattura1", OleDbType.Boolean, .autofattura)
                    aggiungi_parametro(tmp_comando, "@fattura1", OleDbType.Boolean, .fattura)

                    ' Optional dates follow the same DBNull rule as in the outgoing insert.
                    If IsDate(.data_raccolta) = True Then
                        aggiungi_parametro(tmp_comando, "@dataraccolta", OleDbType.Date, .data_raccolta)

                    Else
                        tmp_comando.Parameters.AddWithValue("@dataraccolta", DBNull.Value)
                    End If
                    aggiungi_parametro(tmp_comando, "@qtamol", OleDbType.Double, .qta_molita)
                    aggiungi_parametro(tmp_comando, "@qtadamol", OleDbType.Double, .qta_da_molire)
                    aggiungi_parametro(tmp_comando, "@qtaolio", OleDbType.Double, .qta_olio)
                    aggiungi_parametro(tmp_comando, "@qtasansa", OleDbType.Double, .qta_sansa)
                    aggiungi_parametro(tmp_comando, "@qtaacqua", OleDbType.Double, .qta_acqua)
                    aggiungi_parametro(tmp_comando, "@fklinea", OleDbType.Integer, .fk_linea_lavorazione)
                    aggiungi_parametro(tmp_comando, "@idop_causale", OleDbType.Integer, .cod_operazione_causale)
                    aggiungi_parametro(tmp_comando, "@resa_olio_1", OleDbType.Double, .resa_olio)
                    aggiungi_parametro(tmp_comando, "@resa_sansa_1", OleDbType.Double, .resa_sansa)
                    aggiungi_parametro(tmp_comando, "@resa_acqua_1", OleDbType.Double, .resa_acqua)
                    aggiungi_parametro(tmp_comando, "@idtracciamol", OleDbType.Integer, .id_traccia_molitura)
                    aggiungi_parametro(tmp_comando, "@emricv", OleDbType.Boolean, .emette_ricevuta)
                    aggiungi_parametro(tmp_comando, "@fkrecmol", OleDbType.Integer, .fkrecipiente_per_molitura)
                    aggiungi_parametro(tmp_comando, "@fktrasp11", OleDbType.Integer, .fk_trasportatore)
                    ' Here too only the day is stored in dataop1, parsed with the current culture.
                    aggiungi_parametro(tmp_comando, "@dataop1", OleDbType.Date, .data_operazione.ToString("dd/MM/yyyy"))
                    aggiungi_parametro(tmp_comando, "@colore", OleDbType.VarChar, .colore & "")
                    aggiungi_parametro(tmp_comando, "@taglia", OleDbType.VarChar, .taglia & "")
                    aggiungi_parametro(tmp_comando, "@barcode1", OleDbType.VarChar, .barcode & "")
                    aggiungi_parametro(tmp_comando, "@fktracciaimb", OleDbType.Integer, .fktracciaimballi)
                    aggiungi_parametro(tmp_comando, "@confezionato", OleDbType.Boolean, .confezionato)
                    aggiungi_parametro(tmp_comando, "@caricoimb", OleDbType.Double, .carico_imballi)
                    aggiungi_parametro(tmp_comando, "@scaricoimb", OleDbType.Double, .scarico_imballi)
                    If IsDate(.data_certificato) = True Then
                        aggiungi_parametro(tmp_comando, "@datacert", OleDbType.Date, .data_certificato)
                    Else
                        tmp_comando.Parameters.AddWithValue("@datacert", DBNull.Value)
                    End If
                    aggiungi_parametro(tmp_comando, "@numerocert", OleDbType.VarChar, .numero_certificato & "")
                    aggiungi_parametro(tmp_comando, "@coldal", OleDbType.VarChar, .serie_collarini_dal & "")
                    aggiungi_parametro(tmp_comando, "@colal", OleDbType.VarChar, .serie_collarini_al & "")
                    aggiungi_parametro(tmp_comando, "@capctconf", OleDbType.Double, .capacita_confezione)
                    aggiungi_parametro(tmp_comando, "@codusc", OleDbType.VarChar, .codice_uscita_operzione_da_magazzino & "")
                    aggiungi_parametro(tmp_comando, "@lottorecipiente", OleDbType.VarChar, .lottorecipiente & "")
                End With
                ' As before, the text and the transaction are set just before the command
                ' executes.
                tmp_comando.CommandText = query
                tmp_comando.Transaction = mytransaction
                ' A failure here rolls back both rows through the Catch, because the outgoing
                ' insert is still uncommitted.
                tmp_comando.ExecuteNonQuery()
                tmp_comando.Dispose()
                tmp_comando = Nothing

            End If

            ' Reached only when every check passed or was confirmed and every statement succeeded,
            ' so both rows and the olive update are committed together.
            mytransaction.Commit()
            ' The transaction is disposed and cleared after the commit, so a later exception finds
            ' it Nothing and the Catch does not attempt a rollback.
            mytransaction.Dispose()
            mytransaction = Nothing


            ' The connection is closed and disposed only after the commit, because the commit
            ' needs it open.
            tmp_connessione.Close()
            tmp_connessione.Dispose()
            tmp_connessione = Nothing


            ' This is also returned when both arguments are Nothing.
            inserimento_record = True

        Catch ex As Exception
            ' Any exception thrown inside the Try, from a check, an insert or the olive update,
            ' rolls back everything written in this call, shows the message and returns False.
            If IsNothing(mytransaction) = False Then
                ' The rollback runs only when BeginTransaction returned and the transaction had
                ' not yet been committed and cleared.
                mytransaction.Rollback()
            End If
            ' The connection is closed on every exception path here, because it was opened before
            ' the Try.
            tmp_connessione.Close()
            tmp_connessione.Dispose()
            tmp_connessione = Nothing

            ' False is set before the message box, so the result is already decided while the
            ' message is shown.
            inserimento_record = False
            ' The caption here differs from the one used by the check warnings.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Inserimento record")
        End Try

    End Function


End Class
