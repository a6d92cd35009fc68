Partial Public Class manager_tabella_movimenti_magazzino

    ''' <summary>
    ''' Writes one grouped document and locks its source movements, all in a single OleDb
    ''' transaction. It returns True only after the commit. A failed check or any exception returns
    ''' False, and nothing from this call is committed. objtestata, objrighe, objriepiva and
    ''' objtipodoc must not be Nothing, and objmag must be a list, which may be empty. objlist may
    ''' be Nothing.
    ''' </summary>
    Public Function genera_documento_raggruppato_da_movimenti(ByVal objtestata As tabella_testata_documenti, ByVal objrighe As tabella_righe_documenti,
                                                   ByVal objriepiva As tabella_riepilogo_iva_documenti, ByVal objmag As List(Of tabella_movimenti_magazzino), ByVal objtipodoc As tabella_tipo_documenti,
                                                   ByVal objlist As List(Of tabella_riepilogo_scadenza_pagamenti_documenti)) As Boolean

        ' Each call creates and opens its own connection, and every statement in this method runs
        ' on it. No open connection is kept between calls.
        Dim connessione As OleDb.OleDbConnection
        ' The result stays False on every path except the one that reaches the commit and the
        ' close at the end of the Try block.
        Dim risultato As Boolean = False
        ' Starts as Nothing and is assigned once, by BeginTransaction. Every command and every
        ' verifica_id call below then receives this same transaction.
        Dim transazione As OleDb.OleDbTransaction = Nothing
        ' query is a class member rather than a local. It is cleared here and overwritten before
        ' each command runs.
        query = ""
        '************************CONNESSIONE 

        connessione = New OleDb.OleDbConnection
        ' The connection string is read from stringa_di_connesione on every call. A change to that
        ' member affects the next call, not one that is already running.
        connessione.ConnectionString = stringa_di_connesione
        ' Open is outside the Try block. A connection failure therefore reaches the caller as an
        ' exception instead of returning False.
        connessione.Open()

        ' Everything from BeginTransaction to the final close sits inside this Try. An exception
        ' at any step therefore lands in the single Catch below.
        Try

            ' Starting the transaction before the first check ties all the writes together. The
            ' header, the line, the tax summary, the stock updates, the counter change and the due
            ' dates commit or roll back as one unit.
            transazione = connessione.BeginTransaction()
            ' This first command carries only the header insert. Later sections build fresh
            ' commands, so their parameter lists start empty.
            Dim comando As New OleDb.OleDbCommand
            ' The Transaction property of this command is set later, just before it executes, once
            ' all header parameters are in place.
            comando.Connection = connessione

            '*************** SALVATAGGIO DATI

            '*********SEZIONE TESTATA DOCUMENTI

            query = "INSERT INTO testata_documenti (id_testata,fk_tipodocumento,fk_anagrafica,denominazione,codice,indirizzo,cap,citta,prov,partita_iva,codice_fiscale,dest_denominazione,dest_indirizzo,dest_cap,dest_citta,dest_prov,fk_listino,fk_agente,data_documento,numero_documento,lettera,totale_imponibile,totale_iva,spese_incasso,spese_trasporto,bolli,totale_documento,importo_pagato,abbuono,residuo_dapagare,fk_banca,fk_pagamento,fk_causale,fk_trasporto,fk_porto,fk_aspetto,annotazioni1,anno,sconto_fattura,totale,dataora,tot_colli,tot_peso,annotazione_doc,annotazione_anag,dati_trasportatore,rimorchio,motrice,allega,fk_registro,fk_magazzino,data_operazione,pagato,pspedana,posizione,trasbordo,usadi,nzdst,scimp,ritena,ritacc,ritpag,utile,noteddt,riford,totsc_1,totra_1,utileperc,totaqc_1,tipofatt,nomefe,statofe,utilelist,utileperclist,totacqlist,utile_cedi,attive,passive,annotazionicontratto,tiporitenuta,percsuimp,percaliqtrit,codcauspag,tipocassa,fkivacassa,rifammcassa,perciva_1,codiva_1,perccassa,percenasarco,totaleenasarco,fktestatafd,annofd,contattitel,fktrasp,dstrasp,totalepedane,pedanedate1,pedanerese1,fkfondoprov,dsfondoprov,blmag) VALUES (@id_testata,@fk_tipodocumento,@fk_anagrafica,@denominazione,@codice,@indirizzo,@cap,@citta,@prov,@partita_iva,@codice_fiscale,@dest_denominazione,@dest_indirizzo,@dest_cap,@dest_citta,@dest_prov,@fk_listino,@fk_agente,@data_documento,@numero_documento,@lettera,@totale_imponibile,@totale_iva,@spese_incasso,@spese_trasporto,@bolli,@totale_documento,@importo_pagato,@abbuono,@residuo_dapagare,@fk_banca,@fk_pagamento,@fk_causale,@fk_trasporto,@fk_porto,@fk_aspetto,@annotazioni1,@anno,@sconto_fattura,@totale,@dataora,@tot_colli,@tot_peso,@annotazione_doc,@annotazione_anag,@dati_trasportatore,@rimorchio,@motrice,@allega,@fk_registro,@fk_magazzino,@data_operazione,@pagato,@pspedana,@posizione,@trasbordo,@usadi,@nzdst,@scimp,@ritena,@ritacc,@ritpag,@utile,@noteddt,@riford,@totsc_1,@totra_1,@utileperc,@totaqc_1,@tipofatt,@nomefe,@statofe,@utilelist,@utileperclist,@totacqlist,@utile_cedi,@attive,@passive,@annotazionicontratto,@tiporitenuta,@percsuimp,@percaliqtrit,@codcauspag,@tipocassa,@fkivacassa,@rifammcassa,perciva_1,codiva_1,@perccassa,@percenasarco,@totaleenasarco,@fktestatafd,@annofd,@contattitel,@fktrasp,@dstrasp,@totalepedane,@pedanedate1,@pedanerese1,@fkfondoprov,@dsfondoprov,@blmag)"
            ' An id_testata of -1 marks a failed counter read. It is rejected before any parameter
            ' is built or anything is written.
            If objtestata.id_testata = -1 Then  'CONTROLLO ERRORE CONTATORE
                ' MsgBox is modal. The user must dismiss the message before the function closes
                ' the connection and returns False.
                MsgBox("Errore contatore record", MsgBoxStyle.Critical, "DrateZo")
                ' The local reference is cleared here. Because Exit Try follows, neither the
                ' Commit at the end nor the Rollback in the Catch runs on this path.
                transazione = Nothing
                ' The close happens inside the Try, before Exit Try. Execution resumes after End
                ' Try, and no later statement closes the connection.
                connessione.Close()
                ' Nothing after End Try uses the connection, so the reference can be dropped here.
                connessione = Nothing
                ' risultato is still False at this point. Setting it again keeps the failure
                ' result visible next to the exit.
                risultato = False
                ' Exit Try skips the Commit, so nothing is saved. Closing a connection with a
                ' pending transaction discards that transaction, and the function returns False.
                Exit Try
            End If

            'CONTROLLO INDICE ANNO
            If function_dll.verifica_id("testata_documenti", "id_testata", "anno", objtestata.id_testata,
                                             objtestata.anno, connessione, transazione) = False Then
                ' verifica_id returning False is treated as the pair id_testata and anno being
                ' already in use. The check runs on the same connection and transaction as the
                ' inserts that follow.
                MsgBox("Indice già inserito", MsgBoxStyle.Critical, "DrateZo")
                ' This is the same exit sequence as the counter error above. It is taken when
                ' verifica_id rejects the id_testata and anno pair for the header.
                transazione = Nothing
                connessione.Close()
                connessione = Nothing
                risultato = False
                Exit Try
            End If

            ' The OleDb provider binds parameters by position, not by name. These
            ' aggiungi_parametro calls must therefore follow the exact order of the placeholders
            ' in the VALUES list above. When a column is added, removed or moved, its parameter
            ' must move to the same place here.
            With objtestata
                ' id_testata is supplied by the caller and not generated by the database. It is
                ' the same value that verifica_id has just checked against objtestata.anno.
                function_dll.aggiungi_parametro(comando, "@id_testata", OleDb.OleDbType.Integer, .id_testata)
                ' fk_tipodoc on objtestata fills fk_tipodocumento. objtipodoc is not read here; it
                ' is used only by the counter update further down.
                function_dll.aggiungi_parametro(comando, "@fk_tipodocumento", OleDb.OleDbType.Integer, .fk_tipodoc)
                function_dll.aggiungi_parametro(comando, "@fk_anagrafica", OleDb.OleDbType.Integer, .fk_anagrafica)
                ' Appending "" turns a Nothing string into an empty one, so these text columns
                ' receive empty text rather than NULL.
                function_dll.aggiungi_parametro(comando, "@denominazione", OleDb.OleDbType.VarChar, .denominazione & "")
                function_dll.aggiungi_parametro(comando, "@codice", OleDb.OleDbType.VarChar, .codice & "")
                function_dll.aggiungi_parametro(comando, "@indirizzo", OleDb.OleDbType.VarChar, .indirizzo & "")
                function_dll.aggiungi_parametro(comando, "@cap", OleDb.OleDbType.VarChar, .cap & "")
                function_dll.aggiungi_parametro(comando, "@citta", OleDb.OleDbType.VarChar, .citta & "")
                function_dll.aggiungi_parametro(comando, "@prov", OleDb.OleDbType.VarChar, .prov & "")
                function_dll.aggiungi_parametro(comando, "@partita_iva", OleDb.OleDbType.VarChar, .partita_iva & "")
                function_dll.aggiungi_parametro(comando, "@codice_fiscale", OleDb.OleDbType.VarChar, .codice_fiscale & "")
                ' The destination fields come from the members ending in _dest and fill the
                ' columns starting with dest_. The affix sits at opposite ends in the object and
                ' in the table.
                function_dll.aggiungi_parametro(comando, "@dest_denominazione", OleDb.OleDbType.VarChar, .denominazione_dest & "")
                function_dll.aggiungi_parametro(comando, "@dest_indirizzo", OleDb.OleDbType.VarChar, .indirizzo_dest & "")
                function_dll.aggiungi_parametro(comando, "@dest_cap", OleDb.OleDbType.VarChar, .cap_dest & "")
                function_dll.aggiungi_parametro(comando, "@dest_citta", OleDb.OleDbType.VarChar, .citta_dest & "")
                function_dll.aggiungi_parametro(comando, "@dest_prov", OleDb.OleDbType.VarChar, .prov_dest & "")
                function_dll.aggiungi_parametro(comando, "@fk_listino", OleDb.OleDbType.Integer, .fk_listino)
                function_dll.aggiungi_parametro(comando, "@fk_agente", OleDb.OleDbType.Integer, .fk_agente)
                ' data_documento is bound as a Date with no IsDate fallback, unlike the optional
                ' dates in the stock and due-date sections.
                function_dll.aggiungi_parametro(comando, "@data_documento", OleDb.OleDbType.Date, .data_documento)
                ' The header number comes from objtestata. The counter written to tipi_documenti
                ' later comes from objtipodoc.numero_documento, and this method does not compare
                ' the two.
                function_dll.aggiungi_parametro(comando, "@numero_documento", OleDb.OleDbType.Integer, .numero_documento)
                function_dll.aggiungi_parametro(comando, "@lettera", OleDb.OleDbType.VarChar, .lettera & "")
                function_dll.aggiungi_parametro(comando, "@totale_imponibile", OleDb.OleDbType.Double, .totale_imponibile)
                function_dll.aggiungi_parametro(comando, "@totale_iva", OleDb.OleDbType.Double, .totale_iva)
                function_dll.aggiungi_parametro(comando, "@spese_incasso", OleDb.OleDbType.Double, .spese_incasso)
                function_dll.aggiungi_parametro(comando, "@spese_trasporto", OleDb.OleDbType.Double, .spese_trasporto)
                function_dll.aggiungi_parametro(comando, "@bolli", OleDb.OleDbType.Double, .bolli)
                function_dll.aggiungi_parametro(comando, "@totale_documento", OleDb.OleDbType.Double, .totale_documento)
                function_dll.aggiungi_parametro(comando, "@importo_pagato", OleDb.OleDbType.Double, .importo_pagato)
                ' abbuono is sent as text, not as Double like the amounts around it, and gets the
                ' same & "" conversion as the other text fields.
                function_dll.aggiungi_parametro(comando, "@abbuono", OleDb.OleDbType.VarChar, .abbuono & "")
                function_dll.aggiungi_parametro(comando, "@residuo_dapagare", OleDb.OleDbType.Double, .residuo_da_pagare)
                function_dll.aggiungi_parametro(comando, "@fk_banca", OleDb.OleDbType.Integer, .fk_banca)
                function_dll.aggiungi_parametro(comando, "@fk_pagamento", OleDb.OleDbType.Integer, .fk_pagamento)
                function_dll.aggiungi_parametro(comando, "@fk_causale", OleDb.OleDbType.Integer, .fk_causale)
                function_dll.aggiungi_parametro(comando, "@fk_trasporto", OleDb.OleDbType.Integer, .fk_trasporto)
                function_dll.aggiungi_parametro(comando, "@fk_porto", OleDb.OleDbType.Integer, .fk_porto)
                function_dll.aggiungi_parametro(comando, "@fk_aspetto", OleDb.OleDbType.Integer, .fk_aspetto)
                function_dll.aggiungi_parametro(comando, "@annotazioni1", OleDb.OleDbType.VarChar, .annotazioni1 & "")
                ' This anno is the value passed to verifica_id together with id_testata, so the
                ' stored pair is exactly the pair that was checked.
                function_dll.aggiungi_parametro(comando, "@anno", OleDb.OleDbType.Integer, .anno)
                function_dll.aggiungi_parametro(comando, "@sconto_fattura", OleDb.OleDbType.VarChar, .sconto_fattura & "")
                function_dll.aggiungi_parametro(comando, "@totale", OleDb.OleDbType.Double, .totale)
                ' dataora is bound as VarChar, so its column receives text rather than a date
                ' value.
                function_dll.aggiungi_parametro(comando, "@dataora", OleDb.OleDbType.VarChar, .data_ora & "")
                function_dll.aggiungi_parametro(comando, "@tot_colli", OleDb.OleDbType.Double, .totale_colli)
                function_dll.aggiungi_parametro(comando, "@tot_peso", OleDb.OleDbType.Double, .totale_peso)
                function_dll.aggiungi_parametro(comando, "@annotazione_doc", OleDb.OleDbType.VarChar, .annotazione_documento & "")
                function_dll.aggiungi_parametro(comando, "@annotazione_anag", OleDb.OleDbType.VarChar, .annotazione_anagrafica & "")
                function_dll.aggiungi_parametro(comando, "@dati_trasportatore", OleDb.OleDbType.VarChar, .dati_trasportatore & "")
                function_dll.aggiungi_parametro(comando, "@rimorchio", OleDb.OleDbType.VarChar, .targa_rimorchio & "")
                function_dll.aggiungi_parametro(comando, "@motrice", OleDb.OleDbType.VarChar, .targa_motrice & "")
                ' Boolean fields are bound with OleDbType.Boolean and receive no empty-string
                ' conversion.
                function_dll.aggiungi_parametro(comando, "@allega", OleDb.OleDbType.Boolean, .allega)
                function_dll.aggiungi_parametro(comando, "@fk_registro", OleDb.OleDbType.Integer, .fk_registro)
                function_dll.aggiungi_parametro(comando, "@fk_magazzino", OleDb.OleDbType.Integer, .fk_magazzino)
                function_dll.aggiungi_parametro(comando, "@data_operazione", OleDb.OleDbType.Date, .data_operazione)
                function_dll.aggiungi_parametro(comando, "@pagato", OleDb.OleDbType.Boolean, .pagato)
                function_dll.aggiungi_parametro(comando, "@pspedana", OleDb.OleDbType.Double, .peso_pedana)
                function_dll.aggiungi_parametro(comando, "@posizione", OleDb.OleDbType.VarChar, .posizione & "")
                function_dll.aggiungi_parametro(comando, "@trasbordo", OleDb.OleDbType.VarChar, .trasbordo & "")
                function_dll.aggiungi_parametro(comando, "@usadi", OleDb.OleDbType.Boolean, .usa_di)
                function_dll.aggiungi_parametro(comando, "@nzdst", OleDb.OleDbType.VarChar, .nazione_destinazione & "")
                function_dll.aggiungi_parametro(comando, "@scimp", OleDb.OleDbType.Boolean, .sconto_importo)
                function_dll.aggiungi_parametro(comando, "@ritena", OleDb.OleDbType.Double, .ritenuta_enasarco)
                function_dll.aggiungi_parametro(comando, "@ritacc", OleDb.OleDbType.Double, .ritenuta_acconto)
                function_dll.aggiungi_parametro(comando, "@ritpag", OleDb.OleDbType.Boolean, .ritenuta_pagata)
                function_dll.aggiungi_parametro(comando, "@utile", OleDb.OleDbType.Double, .utile)
                ' note_ddt uses LongVarChar, the OleDb type for long text.
                ' stato_fattura_elettronica and descrizione_fondo further down use it as well.
                function_dll.aggiungi_parametro(comando, "@noteddt", OleDb.OleDbType.LongVarChar, .note_ddt & "")
                function_dll.aggiungi_parametro(comando, "@riford", OleDb.OleDbType.VarChar, .rifordine & "")
                function_dll.aggiungi_parametro(comando, "@totsc_1", OleDb.OleDbType.Double, .totale_sconto)
                function_dll.aggiungi_parametro(comando, "@totra_1", OleDb.OleDbType.Double, .totale_ritenuta_acconto)
                function_dll.aggiungi_parametro(comando, "@utileperc", OleDb.OleDbType.Double, .utile_in_percentuale)
                function_dll.aggiungi_parametro(comando, "@totaqc_1", OleDb.OleDbType.Double, .totale_acquisto)
                function_dll.aggiungi_parametro(comando, "@tipofatt", OleDb.OleDbType.VarChar, .tipo_fatturato & "")
                function_dll.aggiungi_parametro(comando, "@nomefe", OleDb.OleDbType.VarChar, .nome_fattura_elettronica & "")
                function_dll.aggiungi_parametro(comando, "@statofe", OleDb.OleDbType.LongVarChar, .stato_fattura_elettronica & "")
                function_dll.aggiungi_parametro(comando, "@utilelist", OleDb.OleDbType.Double, .utile_listino)
                function_dll.aggiungi_parametro(comando, "@utileperclist", OleDb.OleDbType.Double, .utile_percentuale_listino)
                function_dll.aggiungi_parametro(comando, "@totacqlist", OleDb.OleDbType.Double, .totale_acquisto_listino)
                function_dll.aggiungi_parametro(comando, "@utile_cedi", OleDb.OleDbType.Double, .utile_cedi)
                function_dll.aggiungi_parametro(comando, "@attive", OleDb.OleDbType.Boolean, .solo_attive)
                function_dll.aggiungi_parametro(comando, "@passive", OleDb.OleDbType.Boolean, .solo_passive)
                function_dll.aggiungi_parametro(comando, "@annotazionicontratto", OleDb.OleDbType.VarChar, .annotazione_per_contratto & "")
                function_dll.aggiungi_parametro(comando, "@tiporitenuta", OleDb.OleDbType.VarChar, .tipo_ritenuta & "")
                function_dll.aggiungi_parametro(comando, "@percsuimp", OleDb.OleDbType.Double, .percentuale_imponibile_ritenuta)
                function_dll.aggiungi_parametro(comando, "@percaliqtrit", OleDb.OleDbType.Double, .percentuale_calcolo_aliquota_ritenuta)
                function_dll.aggiungi_parametro(comando, "@codcauspag", OleDb.OleDbType.VarChar, .codice_causale_pagamento_ritenuta & "")
                function_dll.aggiungi_parametro(comando, "@tipocassa", OleDb.OleDbType.VarChar, .tipo_cassa & "")
                function_dll.aggiungi_parametro(comando, "@fkivacassa", OleDb.OleDbType.Integer, .fk_ivacassa)
                function_dll.aggiungi_parametro(comando, "@rifammcassa", OleDb.OleDbType.VarChar, .rif_normativo_cassa & "")
                function_dll.aggiungi_parametro(comando, "@perciva_1", OleDb.OleDbType.Double, .percentuale_iva_cassa)
                function_dll.aggiungi_parametro(comando, "@codiva_1", OleDb.OleDbType.VarChar, .codiva_cassa & "")
                function_dll.aggiungi_parametro(comando, "@perccassa", OleDb.OleDbType.Double, .percentuale_cassa)
                function_dll.aggiungi_parametro(comando, "@percenasarco", OleDb.OleDbType.Double, .percentuale_enasarco)
                function_dll.aggiungi_parametro(comando, "@totaleenasarco", OleDb.OleDbType.Double, .totale_enasarco)
                ' fk_testatata_fattura_differita and anno_fatturadifferita are written as given.
                ' Nothing in this method checks that they refer to an existing header.
                function_dll.aggiungi_parametro(comando, "@fktestatafd", OleDb.OleDbType.Integer, .fk_testatata_fattura_differita)
                function_dll.aggiungi_parametro(comando, "@annofd", OleDb.OleDbType.Integer, .anno_fatturadifferita)
                function_dll.aggiungi_parametro(comando, "@contattitel", OleDb.OleDbType.VarChar, .contatti_telefonici & "")
                function_dll.aggiungi_parametro(comando, "@fktrasp", OleDb.OleDbType.Integer, .fk_trasportatore)
                function_dll.aggiungi_parametro(comando, "@dstrasp", OleDb.OleDbType.VarChar, .denominazione_trasportatore & "")
                function_dll.aggiungi_parametro(comando, "@totalepedane", OleDb.OleDbType.Double, .totale_pedane)
                function_dll.aggiungi_parametro(comando, "@pedanedate1", OleDb.OleDbType.Double, .pedane_date)
                function_dll.aggiungi_parametro(comando, "@pedanerese1", OleDb.OleDbType.Double, .pedane_rese)
                function_dll.aggiungi_parametro(comando, "@fkfondoprov", OleDb.OleDbType.Integer, .fk_fondo_provenienza)
                function_dll.aggiungi_parametro(comando, "@dsfondoprov", OleDb.OleDbType.LongVarChar, .descrizione_fondo & "")
                ' The header's own lock flag comes from the caller. By contrast, every movement
                ' updated later gets bloccaeliminazione forced to true.
                function_dll.aggiungi_parametro(comando, "@blmag", OleDb.OleDbType.Boolean, .blocca_eliminazione_magazzino)
            End With

            ' Setting CommandText after adding the parameters is allowed, because binding only
            ' happens when the command executes.
            comando.CommandText = query
            ' A command on a connection with a pending transaction must be enlisted in it, or
            ' OleDb refuses to execute it. Every command below sets Transaction for the same
            ' reason.
            comando.Transaction = transazione
            ' A database error here goes to the Catch block, which rolls the transaction back. At
            ' this point the header is the only statement of this call that has written data.
            comando.ExecuteNonQuery()
            ' The header command is released before the next section, so its parameters cannot
            ' carry over into the line insert.
            comando.Dispose()
            comando = Nothing

            '************SEZIONE RIGHE DOCUMENTI 
            comando = New OleDb.OleDbCommand
            ' This command is tied to the connection and the transaction before any parameter is
            ' added. Transaction is assigned again, with the same value, just before execution.
            comando.Connection = connessione
            comando.Transaction = transazione
            ' The line insert follows the same pattern as the header: the parameters below must
            ' match the column order of this VALUES list one for one.
            query = "INSERT INTO righe_documenti (id_riga,fk_testata,codice_articolo,descrizione_articolo,um,qta,prezzo_netto,sconto,importo_netto,iva,importo_ivato,fk_articolo,anno,codlotto,peso_lordo,fk_tipoimballo,descrizione_imballo,colli,peso_netto,fk_iva,cod_iva,descrizione_iva,imposta,fk_recipiente,annota,annata,fkregistro,fknomeclatore,fklottoconf,pedane,colli1,contcolli,pzacq,utile_rigo,note_rigo,pzord,utileperc_rigo,impnettoacq,tipofatt1,psntcas,pslrdcas,pos1,targa1,rigoddt,testataddt,annoddt,ltrec,prezzo_ivato) VALUES (@id_riga,@fk_testata,@codice_articolo,@descrizione_articolo,@um,@qta,@prezzo_netto,@sconto,@importo_netto,@iva,@importo_ivato,@fk_articolo,@anno,@codlotto,@peso_lordo,@fk_tipoimballo,@descrizione_imballo,@colli,@peso_netto,@fk_iva,@cod_iva,@descrizione_iva,@imposta,@fk_recipiente,@annota,@annata,@fkregistro,@fknomeclatore,@fklottoconf,@pedane,@colli1,contcolli,@pzacq,@utile_rigo,@note_rigo,@pzord,@utileperc_rigo,@impnettoacq,@tipofatt1,@psntcas,@pslrdcas,@pos1,@targa1,@rigoddt,@testataddt,@annoddt,@ltrec,@prezzo_ivato)"

            ' An id_riga of -1 marks a failed counter read for the line. By this point the header
            ' insert has already run inside the transaction.
            If objrighe.id_riga = -1 Then  'CONTROLLO ERRORI CONTATORE
                ' The failure exit is the same as for the header: a message, a cleared reference,
                ' a closed connection and a False result.
                MsgBox("Errore contatore record", MsgBoxStyle.Critical, "DrateZo")
                transazione = Nothing
                connessione.Close()
                connessione = Nothing
                risultato = False
                ' Leaving here also discards the header already inserted above. Commit is never
                ' reached, and the connection is closed while the transaction is still pending.
                Exit Try
            End If

            'CONTROLLO INDICE ANNO
            If function_dll.verifica_id("righe_documenti", "id_riga", "anno", objrighe.id_riga,
                                               objrighe.anno, connessione, transazione) = False Then
                ' Taken when verifica_id rejects the id_riga and anno pair. The header inserted
                ' above is discarded together with the transaction.
                MsgBox("Indice già inserito", MsgBoxStyle.Critical, "DrateZo")
                transazione = Nothing
                connessione.Close()
                connessione = Nothing
                risultato = False
                Exit Try
            End If

            ' The grouped document always gets exactly one line, taken from objrighe.
            With objrighe
                ' Like id_testata, id_riga is supplied by the caller. It was just checked against
                ' objrighe.anno.
                function_dll.aggiungi_parametro(comando, "@id_riga", OleDb.OleDbType.Integer, .id_riga)
                ' fk_testata is read from objrighe itself. This method does not copy
                ' objtestata.id_testata into it, so the caller must set the link between line and
                ' header.
                function_dll.aggiungi_parametro(comando, "@fk_testata", OleDb.OleDbType.Integer, .fk_testata)
                function_dll.aggiungi_parametro(comando, "@codice_articolo", OleDb.OleDbType.VarChar, .codice_articolo & "")
                function_dll.aggiungi_parametro(comando, "@descrizione_articolo", OleDb.OleDbType.VarChar, .descrizione_articolo & "")
                function_dll.aggiungi_parametro(comando, "@um", OleDb.OleDbType.VarChar, .um & "")
                ' Quantities, prices and amounts are stored as Double exactly as supplied. No
                ' totals are computed here from the line values.
                function_dll.aggiungi_parametro(comando, "@qta", OleDb.OleDbType.Double, .qta)
                function_dll.aggiungi_parametro(comando, "@prezzo_netto", OleDb.OleDbType.Double, .prezzo_netto)
                function_dll.aggiungi_parametro(comando, "@sconto", OleDb.OleDbType.VarChar, .sconto & "")
                function_dll.aggiungi_parametro(comando, "@importo_netto", OleDb.OleDbType.Double, .importo_netto)
                function_dll.aggiungi_parametro(comando, "@iva", OleDb.OleDbType.Double, .iva)
                function_dll.aggiungi_parametro(comando, "@importo_ivato", OleDb.OleDbType.Double, .importo_ivato)
                function_dll.aggiungi_parametro(comando, "@fk_articolo", OleDb.OleDbType.VarChar, .fk_articolo)
                ' This anno is the same value that verifica_id used with id_riga, so the stored
                ' pair matches the checked pair.
                function_dll.aggiungi_parametro(comando, "@anno", OleDb.OleDbType.Integer, .anno)
                function_dll.aggiungi_parametro(comando, "@codlotto", OleDb.OleDbType.VarChar, .codice_lotto & "")
                function_dll.aggiungi_parametro(comando, "@peso_lordo", OleDb.OleDbType.Double, .peso_lordo)
                function_dll.aggiungi_parametro(comando, "@fk_tipoimballo", OleDb.OleDbType.Integer, .fk_imballo)
                function_dll.aggiungi_parametro(comando, "@descrizione_imballo", OleDb.OleDbType.VarChar, .descrizione_imballo & "")
                function_dll.aggiungi_parametro(comando, "@colli", OleDb.OleDbType.Double, .colli)
                function_dll.aggiungi_parametro(comando, "@peso_netto", OleDb.OleDbType.Double, .peso_netto)
                function_dll.aggiungi_parametro(comando, "@fk_iva", OleDb.OleDbType.Integer, .fk_iva)
                function_dll.aggiungi_parametro(comando, "@cod_iva", OleDb.OleDbType.VarChar, .codice_iva & "")
                function_dll.aggiungi_parametro(comando, "@descrizione_iva", OleDb.OleDbType.VarChar, .descrizione_iva & "")
                function_dll.aggiungi_parametro(comando, "@imposta", OleDb.OleDbType.Double, .imposta)
                function_dll.aggiungi_parametro(comando, "@fk_recipiente", OleDb.OleDbType.Integer, .fk_recipiente)
                ' The annota column receives the line's Boolean note field, not its text. The text
                ' goes to note_rigo further down.
                function_dll.aggiungi_parametro(comando, "@annota", OleDb.OleDbType.Boolean, .note)
                function_dll.aggiungi_parametro(comando, "@annata", OleDb.OleDbType.VarChar, .annata & "")
                function_dll.aggiungi_parametro(comando, "@fkregistro", OleDb.OleDbType.Integer, .fkregistro)
                function_dll.aggiungi_parametro(comando, "@fknomeclatore", OleDb.OleDbType.Integer, .fk_nomeclatore)
                function_dll.aggiungi_parametro(comando, "@fklottoconf", OleDb.OleDbType.Integer, .fk_lotto_confezionato)
                function_dll.aggiungi_parametro(comando, "@pedane", OleDb.OleDbType.Double, .pedane)
                function_dll.aggiungi_parametro(comando, "@colli1", OleDb.OleDbType.Double, .colli1)
                function_dll.aggiungi_parametro(comando, "@contcolli", OleDb.OleDbType.Boolean, .conteggio_acolli)
                function_dll.aggiungi_parametro(comando, "@pzacq", OleDb.OleDbType.Double, .prezzo_acquisto)
                function_dll.aggiungi_parametro(comando, "@utile_rigo", OleDb.OleDbType.Double, .utile_rigo)
                function_dll.aggiungi_parametro(comando, "@note_rigo", OleDb.OleDbType.VarChar, .note_rigo & "")
                function_dll.aggiungi_parametro(comando, "@pzord", OleDb.OleDbType.Double, .prezzo_ordine)
                function_dll.aggiungi_parametro(comando, "@utileperc_rigo", OleDb.OleDbType.Double, .utile_percentuale)
                function_dll.aggiungi_parametro(comando, "@impnettoacq", OleDb.OleDbType.Double, .importo_netto_acquisto)
                function_dll.aggiungi_parametro(comando, "@tipofatt1", OleDb.OleDbType.VarChar, .tipo_fatturato & "")
                function_dll.aggiungi_parametro(comando, "@psntcas", OleDb.OleDbType.Double, .peso_netto_cassetta)
                function_dll.aggiungi_parametro(comando, "@pslrdcas", OleDb.OleDbType.Double, .peso_lordo_cassetta)
                function_dll.aggiungi_parametro(comando, "@pos1", OleDb.OleDbType.VarChar, .posizione & "")
                function_dll.aggiungi_parametro(comando, "@targa1", OleDb.OleDbType.VarChar, .targa & "")
                ' rigo_ddt, testata_ddt and anno_ddt are copied as given. This method does not
                ' look up the rows they refer to.
                function_dll.aggiungi_parametro(comando, "@rigoddt", OleDb.OleDbType.Integer, .rigo_ddt)
                function_dll.aggiungi_parametro(comando, "@testataddt", OleDb.OleDbType.Integer, .testata_ddt)
                function_dll.aggiungi_parametro(comando, "@annoddt", OleDb.OleDbType.Integer, .anno_ddt)
                function_dll.aggiungi_parametro(comando, "@ltrec", OleDb.OleDbType.VarChar, .id_lotto_recipiente & "")
                ' prezzo_ivato is the last placeholder in the VALUES list, so this call must stay
                ' last.
                function_dll.aggiungi_parametro(comando, "@prezzo_ivato", OleDb.OleDbType.Double, .prezzo_ivato)

            End With

            ' The query text is assigned after the line's parameters are in place, just as for the
            ' header.
            comando.CommandText = query
            comando.Transaction = transazione
            ' An error here rolls back both this line and the header already inserted in the same
            ' transaction.
            comando.ExecuteNonQuery()
            ' The line command is disposed before the tax summary section builds its own command.
            comando.Dispose()
            comando = Nothing

            '***********SEZIONE RIEPILOGO IVA

            comando = New OleDb.OleDbCommand
            comando.Connection = connessione
            comando.Transaction = transazione
            ' The tax summary insert lists eight columns, and the eight parameters below follow
            ' them in the same order.
            query = "INSERT INTO riepilogo_iva_documenti (fk_testata,fk_iva,codice_iva,descrizione_iva,iva,totale_imponibile,totale_imposta,anno) VALUES (@fk_testata,@fk_iva,@codice_iva,@descrizione_iva,@iva,@totale_imponibile,@totale_imposta,@anno)"

            ' There is a single tax summary row, and its insert has no id column. No counter or
            ' duplicate check applies to it, and anno is taken from objriepiva as given.
            With objriepiva
                ' fk_testata is read from objriepiva, separately from objrighe.fk_testata and
                ' objtestata.id_testata. This method does not check that the three agree.
                function_dll.aggiungi_parametro(comando, "@fk_testata", OleDb.OleDbType.Integer, .fk_testata)
                function_dll.aggiungi_parametro(comando, "@fk_iva", OleDb.OleDbType.Integer, .fk_iva)
                ' codice_iva is passed as given, without the & "" conversion applied to
                ' descrizione_iva and to the other text fields.
                function_dll.aggiungi_parametro(comando, "@codice_iva", OleDb.OleDbType.VarChar, .codice_iva)
                function_dll.aggiungi_parametro(comando, "@descrizione_iva", OleDb.OleDbType.VarChar, .descrizione_iva & "")
                function_dll.aggiungi_parametro(comando, "@iva", OleDb.OleDbType.Double, .iva)
                ' totale_imponibile and totale_imposta are stored as supplied. Nothing here
                ' recomputes them from the single line.
                function_dll.aggiungi_parametro(comando, "@totale_imponibile", OleDb.OleDbType.Double, .totale_imponibile)
                function_dll.aggiungi_parametro(comando, "@totale_imposta", OleDb.OleDbType.Double, .totale_imposta)
                function_dll.aggiungi_parametro(comando, "@anno", OleDb.OleDbType.Integer, .anno)
            End With
            comando.CommandText = query
            comando.Transaction = transazione
            ' An error on this insert also rolls back the header and the line inserted before it.
            comando.ExecuteNonQuery()
            ' The command is disposed here. Its reference is cleared at the start of the stock
            ' section.
            comando.Dispose()

            '***************SEZIONE MODIFICA MAGAZZINO COLLEGATO
            comando = Nothing
            ' i is declared once and used as the index for both the movement loop and the due-date
            ' loop. Each For starts it again from zero.
            Dim i As Integer
            ' An empty objmag runs no update. The header, the line and the tax summary are still
            ' written.
            For i = 0 To objmag.Count - 1
                ' Each movement gets a new command, so its parameter list starts empty and the
                ' positions line up with the statement again.
                comando = New OleDb.OleDbCommand
                ' The command gets its connection now and its transaction just before execution,
                ' at the end of the loop body.
                comando.Connection = connessione
                ' Every movement passed in is rewritten with the values it carries, and
                ' bloccaeliminazione is forced to true, which locks it against deletion. The row
                ' is matched on the pair id_magazzino and anno, so ids are only unique within a
                ' year. A pair that matches no row updates nothing and raises no error.
                query = "UPDATE magazzino SET fk_anagrafica=@fk_anagrafica,denominazione_anagrafica=@denominazione_anagrafica,codice_anagrafica=@codice_anagrafica,fk_articolo=@fk_articolo,codice_articolo=@codice_articolo,descrizione_articolo=@descrizione_articolo,um=@um,carico=@carico,scarico=@scarico,prezzo_netto=@prezzo_netto,iva=@iva,causale_documento=@causale_documento,fk_testata_documento=@fk_testata_documento,fk_rigo_documento=@fk_rigo_documento,data=@data,anno=@anno,fk_listino=@fk_listino,annotazione=@annotazione,fk_magazzino=@fk_magazzino,cod_lotto=@cod_lotto,fk_catsian=@fk_catsian,fk_orsian=@fk_orsian,fk_orspecsian=@fk_orspecsian,ps=@ps,ef=@ef,bio=@bio,fk_cultivar=@fk_cultivar,fk_registro=@fk_registro,fk_recipiente=@fk_recipiente,annata=@annata,lotto_carico=@lotto_carico,data_operazione=@data_operazione,fk_recdest=@fk_recdest,fk_magdest=@fk_magdest,fk_nomeclatore=@fk_nomeclatore,id_operazione_precedente=@id_operazione_precedente,fk_lotto_confezionato=@fk_lotto_confezionato,nop=@nop,fkcommittente=@fkcommittente,ndoc=@ndoc,fk_lotto_confezionamento_dest=@fk_lotto_confezionamento_dest,nopsian=@nopsian,ctz=@ctz,incvz=@incvz,fktipodoc=@fktipodoc,codice_committente=@codice_committente,denominazione_committente=@denominazione_committente,ivato=@ivato,pagato=@pagato,fatturato=@fatturato,fkfd=@fkfd,molite=@molite,idltrec=@idltrec,idltrecdest=@idltrecdest,fkimballo=@fkimballo,collic=@collic,collis=@collis,pdne=@pdne,collitot=@collitot,fkivart=@fkivart,poszn=@poszn,targa=@targa,bilancia=@bilancia,contatorebilancia=@contatorebilancia,autofattura1=@autofattura1,fattura1=@fattura1,dataraccolta=@dataraccolta,qtamol=@qtamol,qtadamol=@qtadamol,qtaolio=@qtaolio,qtasansa=@qtasansa,qtaacqua=@qtaacqua,fklinea=@fklinea,idop_causale=@idop_causale,resa_olio_1=@resa_olio_1,resa_sansa_1=@resa_sansa_1,resa_acqua_1=@resa_acqua_1,idtracciamol=@idtracciamol,bloccaeliminazione=true WHERE id_magazzino=@id_magazzino AND anno=@anno"

                ' The parameters start at fk_anagrafica because the SET list begins there.
                ' id_magazzino is not a SET column and is bound only for the WHERE clause at the
                ' end.
                function_dll.aggiungi_parametro(comando, "@fk_anagrafica", OleDb.OleDbType.Integer, objmag(i).fk_anagrafica)
                function_dll.aggiungi_parametro(comando, "@denominazione_anagrafica", OleDb.OleDbType.VarChar, objmag(i).denominazione_anagrafica & "")
                function_dll.aggiungi_parametro(comando, "@codice_anagrafica", OleDb.OleDbType.VarChar, objmag(i).codice_anagrafica & "")
                function_dll.aggiungi_parametro(comando, "@fk_articolo", OleDb.OleDbType.Integer, objmag(i).fk_articolo)
                function_dll.aggiungi_parametro(comando, "@codice_articolo", OleDb.OleDbType.VarChar, objmag(i).codice_articolo & "")
                function_dll.aggiungi_parametro(comando, "@descrizione_articolo", OleDb.OleDbType.VarChar, objmag(i).descrizione_articolo & "")
                function_dll.aggiungi_parametro(comando, "@um", OleDb.OleDbType.VarChar, objmag(i).um & "")
                function_dll.aggiungi_parametro(comando, "@carico", OleDb.OleDbType.Double, objmag(i).carico)
                function_dll.aggiungi_parametro(comando, "@scarico", OleDb.OleDbType.Double, objmag(i).scarico)
                function_dll.aggiungi_parametro(comando, "@prezzo_netto", OleDb.OleDbType.Double, objmag(i).prezzo_netto)
                function_dll.aggiungi_parametro(comando, "@iva", OleDb.OleDbType.Double, objmag(i).iva)
                function_dll.aggiungi_parametro(comando, "@causale_documento", OleDb.OleDbType.VarChar, objmag(i).causale_documento & "")
                ' fk_testata_documento and fk_rigo_documento are written from each movement as
                ' given. This method does not set them to the ids of the header or line it just
                ' inserted.
                function_dll.aggiungi_parametro(comando, "@fk_testata_documento", OleDb.OleDbType.Integer, objmag(i).fk_testata_documento)
                function_dll.aggiungi_parametro(comando, "@fk_rigo_documento", OleDb.OleDbType.Integer, objmag(i).fk_rigo_documento)
                ' When data_documento is not a valid date, the column is set to NULL. The
                ' parameter is still added at this position, so the positional order is kept.
                If IsDate(objmag(i).data_documento) = True Then
                    ' IsDate returns True for a Date value or for a string that converts to a
                    ' date. Only then is data_documento bound as a Date.
                    function_dll.aggiungi_parametro(comando, "@data", OleDb.OleDbType.Date, objmag(i).data_documento)
                Else
                    ' AddWithValue adds the parameter directly, without going through
                    ' aggiungi_parametro. Its value is DBNull.Value, so the data column becomes
                    ' NULL.
                    comando.Parameters.AddWithValue("@data", DBNull.Value)
                End If
                ' This first @anno fills anno=@anno in the SET list, between data and fk_listino.
                ' It must sit exactly here for the later parameters to line up.
                function_dll.aggiungi_parametro(comando, "@anno", OleDb.OleDbType.Integer, objmag(i).anno)
                function_dll.aggiungi_parametro(comando, "@fk_listino", OleDb.OleDbType.Integer, objmag(i).fk_listino)
                function_dll.aggiungi_parametro(comando, "@annotazione", OleDb.OleDbType.VarChar, objmag(i).annotazioni & "")
                function_dll.aggiungi_parametro(comando, "@fk_magazzino", OleDb.OleDbType.Integer, objmag(i).fk_magazzino)
                function_dll.aggiungi_parametro(comando, "@cod_lotto", OleDb.OleDbType.VarChar, objmag(i).codice_lotto & "")
                function_dll.aggiungi_parametro(comando, "@fk_catsian", OleDb.OleDbType.Integer, objmag(i).fk_categoria_sian)
                function_dll.aggiungi_parametro(comando, "@fk_orsian", OleDb.OleDbType.Integer, objmag(i).fk_origine_sian)
                function_dll.aggiungi_parametro(comando, "@fk_orspecsian", OleDb.OleDbType.VarChar, objmag(i).descrizione_origine_specifica_sian & "")
                ' ps, ef and bio are Boolean flags copied unchanged from the movement.
                function_dll.aggiungi_parametro(comando, "@ps", OleDb.OleDbType.Boolean, objmag(i).prima_spremitura)
                function_dll.aggiungi_parametro(comando, "@ef", OleDb.OleDbType.Boolean, objmag(i).estratto_freddo)
                function_dll.aggiungi_parametro(comando, "@bio", OleDb.OleDbType.Boolean, objmag(i).biologico)
                function_dll.aggiungi_parametro(comando, "@fk_cultivar", OleDb.OleDbType.Integer, objmag(i).fk_cultivar)
                function_dll.aggiungi_parametro(comando, "@fk_registro", OleDb.OleDbType.Integer, objmag(i).fk_registro)
                function_dll.aggiungi_parametro(comando, "@fk_recipiente", OleDb.OleDbType.Integer, objmag(i).fk_recipiente)
                function_dll.aggiungi_parametro(comando, "@annata", OleDb.OleDbType.VarChar, objmag(i).annata & "")
                function_dll.aggiungi_parametro(comando, "@lotto_carico", OleDb.OleDbType.VarChar, objmag(i).lotto_carico & "")
                ' data_operazione has no IsDate check. It is always bound as a Date through
                ' aggiungi_parametro, unlike data and dataraccolta.
                function_dll.aggiungi_parametro(comando, "@data_operazione", OleDb.OleDbType.Date, objmag(i).data_operazione)
                function_dll.aggiungi_parametro(comando, "@fk_recdest", OleDb.OleDbType.Integer, objmag(i).fk_rec_destinazione)
                function_dll.aggiungi_parametro(comando, "@fk_magdest", OleDb.OleDbType.Integer, objmag(i).fk_idmagazzino_destinazione)
                function_dll.aggiungi_parametro(comando, "@fk_nomeclatore", OleDb.OleDbType.Integer, objmag(i).fk_nomeclatore)
                ' id_operazione_precedente and the lot links are overwritten with the values the
                ' movement carries. The update does not read the current row first.
                function_dll.aggiungi_parametro(comando, "@id_operazione_precedente", OleDb.OleDbType.Integer, objmag(i).id_operazione_precedente)
                function_dll.aggiungi_parametro(comando, "@fk_lotto_confezionato", OleDb.OleDbType.Integer, objmag(i).fk_lotto_confezionato)
                function_dll.aggiungi_parametro(comando, "@nop", OleDb.OleDbType.Integer, objmag(i).numero_operazione)

                function_dll.aggiungi_parametro(comando, "@fkcommittente", OleDb.OleDbType.Integer, objmag(i).fkcommittente)
                function_dll.aggiungi_parametro(comando, "@ndoc", OleDb.OleDbType.VarChar, objmag(i).numero_documento & "")
                function_dll.aggiungi_parametro(comando, "@fk_lotto_confezionamento_dest", OleDb.OleDbType.Integer, objmag(i).fk_lotto_confezionamento_destinazione)
                function_dll.aggiungi_parametro(comando, "@nopsian", OleDb.OleDbType.Integer, objmag(i).numero_operazioni_sian)
                ' ctz and incvz receive the Boolean fields conto_terzi and in_conversione.
                function_dll.aggiungi_parametro(comando, "@ctz", OleDb.OleDbType.Boolean, objmag(i).conto_terzi)
                function_dll.aggiungi_parametro(comando, "@incvz", OleDb.OleDbType.Boolean, objmag(i).in_conversione)

                ' fktipodoc comes from each movement's fk_tipodocumento, not from objtipodoc or
                ' objtestata. Each row therefore keeps whatever type the caller put on it.
                function_dll.aggiungi_parametro(comando, "@fktipodoc", OleDb.OleDbType.Integer, objmag(i).fk_tipodocumento)
                function_dll.aggiungi_parametro(comando, "@codice_committente", OleDb.OleDbType.VarChar, objmag(i).codice_committente & "")
                function_dll.aggiungi_parametro(comando, "@denominazione_committente", OleDb.OleDbType.VarChar, objmag(i).denominazione_committente & "")

                ' The object and column names differ here: prezzo_ivato fills ivato, and fk_iva
                ' fills fkivart further down.
                function_dll.aggiungi_parametro(comando, "@ivato", OleDb.OleDbType.Boolean, objmag(i).prezzo_ivato)
                function_dll.aggiungi_parametro(comando, "@pagato", OleDb.OleDbType.Boolean, objmag(i).pagato)
                ' fatturato is written from the movement as given. Nothing here sets it to True
                ' because of the grouped document.
                function_dll.aggiungi_parametro(comando, "@fatturato", OleDb.OleDbType.Boolean, objmag(i).fatturato)
                function_dll.aggiungi_parametro(comando, "@fkfd", OleDb.OleDbType.Integer, objmag(i).fkfondo)
                function_dll.aggiungi_parametro(comando, "@molite", OleDb.OleDbType.Boolean, objmag(i).molite)
                function_dll.aggiungi_parametro(comando, "@idltrec", OleDb.OleDbType.VarChar, objmag(i).idlottorec & "")
                function_dll.aggiungi_parametro(comando, "@idltrecdest", OleDb.OleDbType.VarChar, objmag(i).idlottorecdest & "")
                function_dll.aggiungi_parametro(comando, "@fkimballo", OleDb.OleDbType.Integer, objmag(i).fkimballo)
                function_dll.aggiungi_parametro(comando, "@collic", OleDb.OleDbType.Double, objmag(i).colli_carico)
                function_dll.aggiungi_parametro(comando, "@collis", OleDb.OleDbType.Double, objmag(i).colli_scarico)
                function_dll.aggiungi_parametro(comando, "@pdne", OleDb.OleDbType.Integer, objmag(i).pedane)
                function_dll.aggiungi_parametro(comando, "@collitot", OleDb.OleDbType.Double, objmag(i).colli_totali)
                function_dll.aggiungi_parametro(comando, "@fkivart", OleDb.OleDbType.Integer, objmag(i).fk_iva)
                function_dll.aggiungi_parametro(comando, "@poszn", OleDb.OleDbType.VarChar, objmag(i).posizione & "")
                function_dll.aggiungi_parametro(comando, "@targa", OleDb.OleDbType.VarChar, objmag(i).targa & "")
                function_dll.aggiungi_parametro(comando, "@bilancia", OleDb.OleDbType.VarChar, objmag(i).bilancia & "")
                function_dll.aggiungi_parametro(comando, "@contatorebilancia", OleDb.OleDbType.Integer, objmag(i).numero_bilancia)
                function_dll.aggiungi_parametro(comando, "@autofattura1", OleDb.OleDbType.Boolean, objmag(i).autofattura)
                function_dll.aggiungi_parametro(comando, "@fattura1", OleDb.OleDbType.Boolean, objmag(i).fattura)
                ' data_raccolta falls back to NULL in the same way, and its parameter keeps its
                ' place in the sequence.
                If IsDate(objmag(i).data_raccolta) = True Then
                    ' The same IsDate rule as for data applies: a Date, or a value that converts
                    ' to one, is bound as a Date.
                    function_dll.aggiungi_parametro(comando, "@dataraccolta", OleDb.OleDbType.Date, objmag(i).data_raccolta)
                Else
                    ' This DBNull parameter takes the @dataraccolta position between fattura1 and
                    ' qtamol, so the parameters after it stay aligned.
                    comando.Parameters.AddWithValue("@dataraccolta", DBNull.Value)
                End If
                ' The quantity and yield fields are copied from the movement as Double values and
                ' are not recalculated.
                function_dll.aggiungi_parametro(comando, "@qtamol", OleDb.OleDbType.Double, objmag(i).qta_molita)
                function_dll.aggiungi_parametro(comando, "@qtadamol", OleDb.OleDbType.Double, objmag(i).qta_da_molire)
                function_dll.aggiungi_parametro(comando, "@qtaolio", OleDb.OleDbType.Double, objmag(i).qta_olio)
                function_dll.aggiungi_parametro(comando, "@qtasansa", OleDb.OleDbType.Double, objmag(i).qta_sansa)
                function_dll.aggiungi_parametro(comando, "@qtaacqua", OleDb.OleDbType.Double, objmag(i).qta_acqua)
                function_dll.aggiungi_parametro(comando, "@fklinea", OleDb.OleDbType.Integer, objmag(i).fk_linea_lavorazione)

                function_dll.aggiungi_parametro(comando, "@idop_causale", OleDb.OleDbType.Integer, objmag(i).cod_operazione_causale)
                function_dll.aggiungi_parametro(comando, "@resa_olio_1", OleDb.OleDbType.Double, objmag(i).resa_olio)
                function_dll.aggiungi_parametro(comando, "@resa_sansa_1", OleDb.OleDbType.Double, objmag(i).resa_sansa)
                function_dll.aggiungi_parametro(comando, "@resa_acqua_1", OleDb.OleDbType.Double, objmag(i).resa_acqua)
                ' id_traccia_molitura is the last SET value before bloccaeliminazione. That column
                ' has no parameter because true is written literally in the statement.
                function_dll.aggiungi_parametro(comando, "@idtracciamol", OleDb.OleDbType.Integer, objmag(i).id_traccia_molitura)

                ' @anno is added a second time because the statement uses it twice, once in SET
                ' and once in WHERE. With positional binding each occurrence needs its own
                ' parameter in sequence. These last two must stay at the end, matching the WHERE
                ' clause.
                function_dll.aggiungi_parametro(comando, "@id_magazzino", OleDb.OleDbType.Integer, objmag(i).id_magazzino)
                function_dll.aggiungi_parametro(comando, "@anno", OleDb.OleDbType.Integer, objmag(i).anno)

                ' The statement text is the same for every movement. Only the parameter values
                ' change from one pass to the next.
                comando.CommandText = query
                comando.Transaction = transazione
                ' A database error on any movement rolls back every earlier update in this loop,
                ' along with the document already inserted.
                comando.ExecuteNonQuery()
                ' Each movement's command is disposed at the end of its pass, before the next one
                ' is built.
                comando.Dispose()
                comando = Nothing

            Next

            ' When numbering is disabled, the stored counter is left untouched and no statement
            ' runs against tipi_documenti.
            If objtipodoc.disattiva_numerazione = False Then
                ' A fresh command is built for the counter. It takes exactly two parameters,
                ' @numero and then @id_tipodoc, in the order the statement uses them.
                comando = New OleDb.OleDbCommand
                comando.Connection = connessione
                ' The counter row is chosen by id alone, with no anno condition, so the same row
                ' serves every year.
                query = "UPDATE tipi_documenti SET numero=@numero"
                ' The WHERE clause is appended separately. @numero is added before @id_tipodoc
                ' below because it appears first in this text.
                query &= " WHERE id_tipodoc=@id_tipodoc"
                With objtipodoc
                    ' The value stored is objtipodoc.numero_documento as given. It replaces the
                    ' counter outright and is not incremented here.
                    function_dll.aggiungi_parametro(comando, "@numero", OleDb.OleDbType.Integer, .numero_documento)
                    ' A positive contatore_documento_numero names another tipi_documenti row, and
                    ' that row's numero is overwritten instead of this type's own. Zero or less
                    ' updates the row of id_tipodocumento. Example: id_tipodocumento 5 with
                    ' contatore_documento_numero 3 writes numero_documento into row 3 and leaves
                    ' row 5 unchanged.
                    If .contatore_documento_numero > 0 Then
                        ' Both branches add a parameter with the same name at the same position,
                        ' so the statement always ends up with exactly two parameters.
                        function_dll.aggiungi_parametro(comando, "@id_tipodoc", OleDb.OleDbType.Integer, .contatore_documento_numero)
                    Else
                        function_dll.aggiungi_parametro(comando, "@id_tipodoc", OleDb.OleDbType.Integer, .id_tipodocumento)
                    End If
                End With

                comando.CommandText = query
                comando.Transaction = transazione
                ' An error on the counter update rolls back the document and all the stock updates
                ' as well.
                comando.ExecuteNonQuery()
                comando = Nothing
            End If

            ' Nothing means no due dates are written. An empty list gives the same result. Entries
            ' are checked and inserted one at a time, in list order.
            If IsNothing(objlist) = False Then
                ' The loop bounds follow objlist.Count. For example, three entries give i = 0, 1
                ' and 2, while an empty list gives 0 To -1 and no pass at all.
                For i = 0 To objlist.Count - 1
                    ' A new command per due date keeps each entry's parameters separate from the
                    ' previous one.
                    comando = New OleDb.OleDbCommand
                    ' The connection is assigned now. The transaction is assigned just before
                    ' execution, after all parameters have been added.
                    comando.Connection = connessione
                    ' The statement text is the same on every pass. The parameters below fill its
                    ' nineteen placeholders in order.
                    query = "INSERT INTO riepilogo_scadenza_pagamento_documenti (id_riepilogo,fk_testata,fk_tipopag,scadenza,importo,anno,saldata,commento,fksogg,fkbanca,entrate,uscite,causalepag,acconto,dtinc,ftsdi,posz1,fkcauspag,assn) VALUES (@id_riepilogo,@fk_testata,@fk_tipopag,@scadenza,@importo,@anno,@saldata,@commento,@fksogg,@fkbanca,@entrate,@uscite,@causalepag,@acconto,@dtinc,@ftsdi,@posz1,@fkcauspag,@assn)"

                    ' The counter check runs for each entry, before that entry's verifica_id check
                    ' and before any of its parameters are added.
                    If objlist(i).id_riepilogo_scadenza = -1 Then  'CONTROLLO ERRORI CONTATORE
                        MsgBox("Errore contatore record", MsgBoxStyle.Critical, "DrateZo")
                        transazione = Nothing
                        connessione.Close()
                        connessione = Nothing
                        risultato = False
                        ' A bad id at any position aborts the whole document. The due dates
                        ' inserted for earlier entries, the header, the line, the tax summary, the
                        ' stock updates and the counter change are all left uncommitted.
                        Exit Try
                    End If

                    'CONTROLLO INDICE ANNO
                    If function_dll.verifica_id("riepilogo_scadenza_pagamento_documenti", "id_riepilogo", "anno", objlist(i).id_riepilogo_scadenza,
                                                 objlist(i).anno, connessione, transazione) = False Then
                        ' This is the same exit as the counter error above, taken when verifica_id
                        ' rejects the id_riepilogo and anno pair.
                        MsgBox("Indice già inserito", MsgBoxStyle.Critical, "DrateZo")
                        transazione = Nothing
                        connessione.Close()
                        connessione = Nothing
                        risultato = False
                        ' The same applies when the id and year pair is already taken. Earlier
                        ' entries of this list are lost together with the rest of the document.
                        Exit Try
                    End If

                    ' id_riepilogo_scadenza is the id checked just above, and it fills the
                    ' id_riepilogo column.
                    function_dll.aggiungi_parametro(comando, "@id_riepilogo", OleDb.OleDbType.Integer, objlist(i).id_riepilogo_scadenza)
                    ' fk_testata comes from each entry as given. This method does not set it to
                    ' objtestata.id_testata.
                    function_dll.aggiungi_parametro(comando, "@fk_testata", OleDb.OleDbType.Integer, objlist(i).fk_testata)
                    function_dll.aggiungi_parametro(comando, "@fk_tipopag", OleDb.OleDbType.Integer, objlist(i).fk_idtipopagamento)
                    ' scadenza is bound as a Date with no IsDate fallback. In this block only
                    ' data_incasso can become NULL.
                    function_dll.aggiungi_parametro(comando, "@scadenza", OleDb.OleDbType.Date, objlist(i).scadenza)
                    function_dll.aggiungi_parametro(comando, "@importo", OleDb.OleDbType.Double, objlist(i).importo)
                    function_dll.aggiungi_parametro(comando, "@anno", OleDb.OleDbType.Integer, objlist(i).anno)
                    function_dll.aggiungi_parametro(comando, "@saldata", OleDb.OleDbType.Boolean, objlist(i).saldata)
                    ' The entry's annotazione fills the commento column.
                    function_dll.aggiungi_parametro(comando, "@commento", OleDb.OleDbType.VarChar, objlist(i).annotazione & "")
                    function_dll.aggiungi_parametro(comando, "@fksogg", OleDb.OleDbType.Integer, objlist(i).fk_soggetto)
                    function_dll.aggiungi_parametro(comando, "@fkbanca", OleDb.OleDbType.Integer, objlist(i).fkbanca)
                    ' entrate and uscite are stored as supplied. Nothing here derives them from
                    ' importo or acconto.
                    function_dll.aggiungi_parametro(comando, "@entrate", OleDb.OleDbType.Double, objlist(i).entrate)
                    function_dll.aggiungi_parametro(comando, "@uscite", OleDb.OleDbType.Double, objlist(i).uscite)
                    function_dll.aggiungi_parametro(comando, "@causalepag", OleDb.OleDbType.VarChar, objlist(i).causale_pagamento & "")
                    function_dll.aggiungi_parametro(comando, "@acconto", OleDb.OleDbType.Double, objlist(i).acconto)
                    ' A missing or invalid data_incasso is stored as NULL, still at this
                    ' parameter's position.
                    If IsDate(objlist(i).data_incasso) = True Then
                        function_dll.aggiungi_parametro(comando, "@dtinc", OleDb.OleDbType.Date, objlist(i).data_incasso)
                    Else
                        comando.Parameters.AddWithValue("@dtinc", DBNull.Value)
                    End If
                    function_dll.aggiungi_parametro(comando, "@ftsdi", OleDb.OleDbType.VarChar, objlist(i).fattura_sdi & "")
                    function_dll.aggiungi_parametro(comando, "@posz1", OleDb.OleDbType.LongVarChar, objlist(i).posizione & "")
                    function_dll.aggiungi_parametro(comando, "@fkcauspag", OleDb.OleDbType.Integer, objlist(i).fk_causale_pagamento)
                    ' assegno_numero matches the last placeholder, so this call must stay at the
                    ' end.
                    function_dll.aggiungi_parametro(comando, "@assn", OleDb.OleDbType.VarChar, objlist(i).assegno_numero & "")

                    comando.CommandText = query
                    comando.Transaction = transazione
                    ' A failing insert rolls back every earlier due date, together with the rest
                    ' of the document.
                    comando.ExecuteNonQuery()
                    comando = Nothing

                Next
            End If


            ' Commit is the only point where the data become permanent. risultato becomes True
            ' only after the commit and the connection close succeed.
            transazione.Commit()
            ' The transaction is disposed only after Commit has returned.
            transazione.Dispose()
            transazione = Nothing

            ' On the success path the connection is closed and disposed after the commit, so the
            ' saved data no longer depend on it.
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing

            ' This line is reached only when every section has run and the commit has succeeded.
            risultato = True


        Catch ex As Exception
            ' Any exception from the inserts or updates rolls back everything written so far in
            ' this call. A partly written document never remains.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            ' Rollback undoes every insert and update this call ran inside the transaction,
            ' including the change to the document counter.
            transazione.Rollback()
            transazione.Dispose()
            transazione = Nothing

            ' The connection is also closed and disposed in the Catch, so a failing call does not
            ' leave it open.
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            ' After End Try the function returns this False, the same result as a failed counter
            ' or duplicate check.
            risultato = False

        End Try

        ' False is returned both after a failed check and after an exception. The caller cannot
        ' tell the two apart from the result alone, and the message box has already been shown in
        ' either case.
        Return risultato

    End Function

End Class
