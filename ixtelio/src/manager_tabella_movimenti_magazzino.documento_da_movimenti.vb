Partial Public Class manager_tabella_movimenti_magazzino
    ''' <summary>
    ''' Turns one stock movement into a document inside a single transaction: header, one line, one
    ''' VAT summary row, the locked movement, the document counter and any payment due dates.
    ''' Returns True only after the commit. Every other path returns False and leaves nothing
    ''' committed. A failure to open the connection is not caught here and reaches the caller.
    ''' </summary>
    Public Function genera_documento_da_movimenti(ByVal objtestata As tabella_testata_documenti, ByVal objrighe As tabella_righe_documenti, ByVal objriepiva As tabella_riepilogo_iva_documenti, ByVal objmag As tabella_movimenti_magazzino, ByVal objtipodoc As tabella_tipo_documenti, ByVal objlist As List(Of tabella_riepilogo_scadenza_pagamenti_documenti)) As Boolean
        ' query is not a local variable, so after this method returns it still holds the last
        ' statement built, including the one that failed.
        query = ""
        ' ok is what the Return at the end hands back, and it becomes True only after the commit
        ' succeeds. The early exits leave through Exit Function instead, which returns the
        ' function's own implicit result, a Boolean never assigned here and so False.
        Dim ok As Boolean = False
        ' The connection and transaction are declared outside the Try so that the Catch block can
        ' still reach both to roll back and close them.
        Dim connessione_db As OleDb.OleDbConnection
        Dim transazione_db As OleDb.OleDbTransaction = Nothing
        ' A new connection is built on each call, so nothing is shared with other calls. Every
        ' statement below runs on this one connection.
        connessione_db = New OleDb.OleDbConnection
        ' stringa_di_connesione is not declared in this method, so each call uses whatever value
        ' that member holds at the moment of the call.
        connessione_db.ConnectionString = stringa_di_connesione
        connessione_db.Open()
        ' Everything from BeginTransaction to the final close sits inside this Try. An exception
        ' thrown by any ExecuteNonQuery, or by any helper called along the way, jumps straight to
        ' the Catch and skips the steps after it.
        Try
            ' Every command below is enlisted in this one transaction. OleDb refuses to run a
            ' command on a connection with a pending transaction unless the command's Transaction
            ' is set, which is why each command sets it before executing.
            transazione_db = connessione_db.BeginTransaction()
            ' The header command gets its connection now, but its Transaction only just before it
            ' runs. No statement runs on it before then.
            Dim cmd_testata As New OleDb.OleDbCommand
            cmd_testata.Connection = connessione_db
            ' query is reused for each statement in turn: header, line, VAT summary, movement,
            ' counter and due dates. Each block overwrites it before building its own command.
            query = "INSERT INTO testata_documenti " &
        "(id_testata,fk_tipodocumento,fk_anagrafica," &
        "denominazione,codice,indirizzo,cap,citta,prov,partita_iva,codice_fiscale,dest_denominazione," &
        "dest_indirizzo,dest_cap,dest_citta,dest_prov,fk_listino,fk_agente,data_documento," &
        "numero_documento,lettera,totale_imponibile,totale_iva,spese_incasso," &
        "spese_trasporto,bolli,totale_documento,importo_pagato,abbuono,residuo_dapagare," &
        "fk_banca,fk_pagamento,fk_causale," &
        "fk_trasporto,fk_porto,fk_aspetto,annotazioni1,anno,sconto_fattura,totale,dataora," &
        "tot_colli,tot_peso,annotazione_doc," &
        "annotazione_anag,dati_trasportatore,rimorchio,motrice,allega,fk_registro,fk_magazzino,data_operazione,pagato," &
        "pspedana,posizione,trasbordo,usadi,nzdst,scimp,ritena,ritacc,ritpag,utile,noteddt,riford,totsc_1,totra_1,utileperc,totaqc_1,tipofatt,nomefe,statofe,utilelist,utileperclist,totacqlist,utile_cedi,attive,passive,annotazionicontratto,tiporitenuta,percsuimp,percaliqtrit,codcauspag," &
        "tipocassa,fkivacassa,rifammcassa,perciva_1,codiva_1,perccassa,percenasarco,totaleenasarco,fktestatafd,annofd,contattitel,fktrasp,dstrasp,totalepedane,pedanedate1,pedanerese1,fkfondoprov,dsfondoprov,blmag) VALUES " &
        "(@id_testata,@fk_tipodocumento,@fk_anagrafica," &
        "@denominazione,@codice,@indirizzo,@cap,@citta,@prov,@partita_iva,@codice_fiscale,@dest_denominazione," &
        "@dest_indirizzo,@dest_cap,@dest_citta,@dest_prov,@fk_listino,@fk_agente,@data_documento,@numero_documento,@lettera,@totale_imponibile,@totale_iva,@spese_incasso," &
        "@spese_trasporto,@bolli,@totale_documento,@importo_pagato,@abbuono,@residuo_dapagare,@fk_banca,@fk_pagamento,@fk_causale," &
        "@fk_trasporto,@fk_porto,@fk_aspetto,@annotazioni1,@anno,@sconto_fattura,@totale,@dataora," &
        "@tot_colli,@tot_peso,@annotazione_doc," &
        "@annotazione_anag,@dati_trasportatore,@rimorchio,@motrice,@allega,@fk_registro,@fk_magazzino,@data_operazione,@pagato," &
        "@pspedana,@posizione,@trasbordo,@usadi,@nzdst,@scimp,@ritena,@ritacc,@ritpag,@utile,@noteddt,@riford,@totsc_1,@totra_1,@utileperc,@totaqc_1,@tipofatt,@nomefe,@statofe,@utilelist,@utileperclist,@totacqlist,@utile_cedi,@attive,@passive,@annotazionicontratto,@tiporitenuta,@percsuimp,@percaliqtrit,@codcauspag,@tipocassa,@fkivacassa,@rifammcassa,perciva_1,codiva_1,@perccassa,@percenasarco,@totaleenasarco,@fktestatafd,@annofd,@contattitel,@fktrasp,@dstrasp,@totalepedane,@pedanedate1,@pedanerese1,@fkfondoprov,@dsfondoprov,@blmag)"
            ' The With block only reads objtestata. Its id and year are checked first, and the
            ' same properties are then bound as parameters, so the id that is checked is the id
            ' that is inserted.
            With objtestata
                ' A counter value of -1 means no id was produced. The check runs before any write,
                ' so closing the connection leaves the database untouched.
                If (.id_testata = -1) Then
                    ' MsgBox is modal and waits for the user. During that time the connection
                    ' stays open with the transaction begun.
                    MsgBox("Errore contatore record", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "DrateZo")
                    ' The transaction has been begun but nothing has run on it yet. Closing the
                    ' connection ends it.
                    transazione_db = Nothing
                    ' This path closes the connection but does not call Dispose on it or on the
                    ' transaction, unlike the commit and Catch paths below.
                    connessione_db.Close()
                    connessione_db = Nothing
                    ok = False
                    ' Leaving here skips both the Catch and the final Return ok. The caller
                    ' receives the function's default False.
                    Exit Function
                End If
                ' verifica_id checks the id against the same year. A False result is treated as
                ' the id already being taken, and the document is abandoned before the header is
                ' written.
                If (verifica_id("testata_documenti", "id_testata", "anno", .id_testata, .anno, connessione_db, transazione_db) = False) Then
                    ' Only a fixed text is shown. Neither the conflicting id nor the year is
                    ' included in the message.
                    MsgBox("Indice già inserito", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "DrateZo")
                    transazione_db = Nothing
                    connessione_db.Close()
                    connessione_db = Nothing
                    ok = False
                    ' As with the counter check, the header has not been written yet when this
                    ' exit is taken.
                    Exit Function
                End If
                ' OleDb binds parameters by position, not by name, so the order of these calls
                ' must follow the order of the placeholders in the VALUES list above. Adding,
                ' removing or moving a column means moving its call to the same position.
                aggiungi_parametro(cmd_testata, "@id_testata", OleDb.OleDbType.Integer, .id_testata)
                aggiungi_parametro(cmd_testata, "@fk_tipodocumento", OleDb.OleDbType.Integer, .fk_tipodoc)
                aggiungi_parametro(cmd_testata, "@fk_anagrafica", OleDb.OleDbType.Integer, .fk_anagrafica)
                ' Appending "" turns a Nothing string into an empty string, so text columns
                ' receive "" instead of a null.
                aggiungi_parametro(cmd_testata, "@denominazione", OleDb.OleDbType.VarChar, .denominazione & "")
                aggiungi_parametro(cmd_testata, "@codice", OleDb.OleDbType.VarChar, .codice & "")
                aggiungi_parametro(cmd_testata, "@indirizzo", OleDb.OleDbType.VarChar, .indirizzo & "")
                aggiungi_parametro(cmd_testata, "@cap", OleDb.OleDbType.VarChar, .cap & "")
                aggiungi_parametro(cmd_testata, "@citta", OleDb.OleDbType.VarChar, .citta & "")
                aggiungi_parametro(cmd_testata, "@prov", OleDb.OleDbType.VarChar, .prov & "")
                aggiungi_parametro(cmd_testata, "@partita_iva", OleDb.OleDbType.VarChar, .partita_iva & "")
                aggiungi_parametro(cmd_testata, "@codice_fiscale", OleDb.OleDbType.VarChar, .codice_fiscale & "")
                aggiungi_parametro(cmd_testata, "@dest_denominazione", OleDb.OleDbType.VarChar, .denominazione_dest & "")
                aggiungi_parametro(cmd_testata, "@dest_indirizzo", OleDb.OleDbType.VarChar, .indirizzo_dest & "")
                aggiungi_parametro(cmd_testata, "@dest_cap", OleDb.OleDbType.VarChar, .cap_dest & "")
                aggiungi_parametro(cmd_testata, "@dest_citta", OleDb.OleDbType.VarChar, .citta_dest & "")
                aggiungi_parametro(cmd_testata, "@dest_prov", OleDb.OleDbType.VarChar, .prov_dest & "")
                aggiungi_parametro(cmd_testata, "@fk_listino", OleDb.OleDbType.Integer, .fk_listino)
                aggiungi_parametro(cmd_testata, "@fk_agente", OleDb.OleDbType.Integer, .fk_agente)
                ' Unlike the dates on the movement further down, this date has no IsDate fallback
                ' to null. Whatever data_documento holds is passed on as a Date parameter.
                aggiungi_parametro(cmd_testata, "@data_documento", OleDb.OleDbType.Date, .data_documento)
                ' This is the header's own number. The counter update near the end reads
                ' numero_documento from objtipodoc instead, a separate object. The stored counter
                ' therefore matches this header only when the caller has set both properties to
                ' the same value.
                aggiungi_parametro(cmd_testata, "@numero_documento", OleDb.OleDbType.Integer, .numero_documento)
                aggiungi_parametro(cmd_testata, "@lettera", OleDb.OleDbType.VarChar, .lettera & "")
                aggiungi_parametro(cmd_testata, "@totale_imponibile", OleDb.OleDbType.Double, .totale_imponibile)
                aggiungi_parametro(cmd_testata, "@totale_iva", OleDb.OleDbType.Double, .totale_iva)
                aggiungi_parametro(cmd_testata, "@spese_incasso", OleDb.OleDbType.Double, .spese_incasso)
                aggiungi_parametro(cmd_testata, "@spese_trasporto", OleDb.OleDbType.Double, .spese_trasporto)
                aggiungi_parametro(cmd_testata, "@bolli", OleDb.OleDbType.Double, .bolli)
                aggiungi_parametro(cmd_testata, "@totale_documento", OleDb.OleDbType.Double, .totale_documento)
                aggiungi_parametro(cmd_testata, "@importo_pagato", OleDb.OleDbType.Double, .importo_pagato)
                ' abbuono is bound as text even though it sits among numeric totals. If the
                ' property is numeric, & "" converts it with the current culture's formatting, so
                ' 1.5 becomes "1,5" under an Italian locale.
                aggiungi_parametro(cmd_testata, "@abbuono", OleDb.OleDbType.VarChar, .abbuono & "")
                aggiungi_parametro(cmd_testata, "@residuo_dapagare", OleDb.OleDbType.Double, .residuo_da_pagare)
                aggiungi_parametro(cmd_testata, "@fk_banca", OleDb.OleDbType.Integer, .fk_banca)
                aggiungi_parametro(cmd_testata, "@fk_pagamento", OleDb.OleDbType.Integer, .fk_pagamento)
                aggiungi_parametro(cmd_testata, "@fk_causale", OleDb.OleDbType.Integer, .fk_causale)
                aggiungi_parametro(cmd_testata, "@fk_trasporto", OleDb.OleDbType.Integer, .fk_trasporto)
                aggiungi_parametro(cmd_testata, "@fk_porto", OleDb.OleDbType.Integer, .fk_porto)
                aggiungi_parametro(cmd_testata, "@fk_aspetto", OleDb.OleDbType.Integer, .fk_aspetto)
                aggiungi_parametro(cmd_testata, "@annotazioni1", OleDb.OleDbType.VarChar, .annotazioni1 & "")
                aggiungi_parametro(cmd_testata, "@anno", OleDb.OleDbType.Integer, .anno)
                ' sconto_fattura is stored as text in the same way, so a discount expression is
                ' saved exactly as its string form.
                aggiungi_parametro(cmd_testata, "@sconto_fattura", OleDb.OleDbType.VarChar, .sconto_fattura & "")
                aggiungi_parametro(cmd_testata, "@totale", OleDb.OleDbType.Double, .totale)
                ' dataora is a text column. The value is whatever string data_ora converts to, not
                ' a Date parameter.
                aggiungi_parametro(cmd_testata, "@dataora", OleDb.OleDbType.VarChar, .data_ora & "")
                aggiungi_parametro(cmd_testata, "@tot_colli", OleDb.OleDbType.Double, .totale_colli)
                aggiungi_parametro(cmd_testata, "@tot_peso", OleDb.OleDbType.Double, .totale_peso)
                aggiungi_parametro(cmd_testata, "@annotazione_doc", OleDb.OleDbType.VarChar, .annotazione_documento & "")
                aggiungi_parametro(cmd_testata, "@annotazione_anag", OleDb.OleDbType.VarChar, .annotazione_anagrafica & "")
                aggiungi_parametro(cmd_testata, "@dati_trasportatore", OleDb.OleDbType.VarChar, .dati_trasportatore & "")
                aggiungi_parametro(cmd_testata, "@rimorchio", OleDb.OleDbType.VarChar, .targa_rimorchio & "")
                aggiungi_parametro(cmd_testata, "@motrice", OleDb.OleDbType.VarChar, .targa_motrice & "")
                ' Boolean columns such as allega, pagato, usadi and ritpag receive the property
                ' values directly, with no null handling.
                aggiungi_parametro(cmd_testata, "@allega", OleDb.OleDbType.Boolean, .allega)
                aggiungi_parametro(cmd_testata, "@fk_registro", OleDb.OleDbType.Integer, .fk_registro)
                aggiungi_parametro(cmd_testata, "@fk_magazzino", OleDb.OleDbType.Integer, .fk_magazzino)
                aggiungi_parametro(cmd_testata, "@data_operazione", OleDb.OleDbType.Date, .data_operazione)
                aggiungi_parametro(cmd_testata, "@pagato", OleDb.OleDbType.Boolean, .pagato)
                aggiungi_parametro(cmd_testata, "@pspedana", OleDb.OleDbType.Double, .peso_pedana)
                aggiungi_parametro(cmd_testata, "@posizione", OleDb.OleDbType.VarChar, .posizione & "")
                aggiungi_parametro(cmd_testata, "@trasbordo", OleDb.OleDbType.VarChar, .trasbordo & "")
                aggiungi_parametro(cmd_testata, "@usadi", OleDb.OleDbType.Boolean, .usa_di)
                aggiungi_parametro(cmd_testata, "@nzdst", OleDb.OleDbType.VarChar, .nazione_destinazione & "")
                aggiungi_parametro(cmd_testata, "@scimp", OleDb.OleDbType.Boolean, .sconto_importo)
                aggiungi_parametro(cmd_testata, "@ritena", OleDb.OleDbType.Double, .ritenuta_enasarco)
                aggiungi_parametro(cmd_testata, "@ritacc", OleDb.OleDbType.Double, .ritenuta_acconto)
                aggiungi_parametro(cmd_testata, "@ritpag", OleDb.OleDbType.Boolean, .ritenuta_pagata)
                aggiungi_parametro(cmd_testata, "@utile", OleDb.OleDbType.Double, .utile)
                ' LongVarChar is used for note_ddt and the other long text fields, where a value
                ' may be longer than the VarChar columns allow.
                aggiungi_parametro(cmd_testata, "@noteddt", OleDb.OleDbType.LongVarChar, .note_ddt & "")
                aggiungi_parametro(cmd_testata, "@riford", OleDb.OleDbType.VarChar, .rifordine & "")
                aggiungi_parametro(cmd_testata, "@totsc_1", OleDb.OleDbType.Double, .totale_sconto)
                aggiungi_parametro(cmd_testata, "@totra_1", OleDb.OleDbType.Double, .totale_ritenuta_acconto)
                aggiungi_parametro(cmd_testata, "@utileperc", OleDb.OleDbType.Double, .utile_in_percentuale)
                aggiungi_parametro(cmd_testata, "@totaqc_1", OleDb.OleDbType.Double, .totale_acquisto)

                ' The text fields from here on follow the same & "" rule, so a Nothing becomes an
                ' empty string rather than a database null.
                aggiungi_parametro(cmd_testata, "@tipofatt", OleDb.OleDbType.VarChar, .tipo_fatturato & "")
                aggiungi_parametro(cmd_testata, "@nomefe", OleDb.OleDbType.VarChar, .nome_fattura_elettronica & "")
                aggiungi_parametro(cmd_testata, "@statofe", OleDb.OleDbType.LongVarChar, .stato_fattura_elettronica & "")
                aggiungi_parametro(cmd_testata, "@utilelist", OleDb.OleDbType.Double, .utile_listino)
                aggiungi_parametro(cmd_testata, "@utileperclist", OleDb.OleDbType.Double, .utile_percentuale_listino)
                aggiungi_parametro(cmd_testata, "@totacqlist", OleDb.OleDbType.Double, .totale_acquisto_listino)
                aggiungi_parametro(cmd_testata, "@utile_cedi", OleDb.OleDbType.Double, .utile_cedi)
                aggiungi_parametro(cmd_testata, "@attive", OleDb.OleDbType.Boolean, .solo_attive)
                aggiungi_parametro(cmd_testata, "@passive", OleDb.OleDbType.Boolean, .solo_passive)
                aggiungi_parametro(cmd_testata, "@annotazionicontratto", OleDb.OleDbType.VarChar, .annotazione_per_contratto & "")
                aggiungi_parametro(cmd_testata, "@tiporitenuta", OleDb.OleDbType.VarChar, .tipo_ritenuta & "")
                aggiungi_parametro(cmd_testata, "@percsuimp", OleDb.OleDbType.Double, .percentuale_imponibile_ritenuta)
                aggiungi_parametro(cmd_testata, "@percaliqtrit", OleDb.OleDbType.Double, .percentuale_calcolo_aliquota_ritenuta)
                aggiungi_parametro(cmd_testata, "@codcauspag", OleDb.OleDbType.VarChar, .codice_causale_pagamento_ritenuta & "")
                aggiungi_parametro(cmd_testata, "@tipocassa", OleDb.OleDbType.VarChar, .tipo_cassa & "")
                aggiungi_parametro(cmd_testata, "@fkivacassa", OleDb.OleDbType.Integer, .fk_ivacassa)
                aggiungi_parametro(cmd_testata, "@rifammcassa", OleDb.OleDbType.VarChar, .rif_normativo_cassa & "")
                aggiungi_parametro(cmd_testata, "@perciva_1", OleDb.OleDbType.Double, .percentuale_iva_cassa)
                aggiungi_parametro(cmd_testata, "@codiva_1", OleDb.OleDbType.VarChar, .codiva_cassa & "")
                aggiungi_parametro(cmd_testata, "@perccassa", OleDb.OleDbType.Double, .percentuale_cassa)
                aggiungi_parametro(cmd_testata, "@percenasarco", OleDb.OleDbType.Double, .percentuale_enasarco)
                aggiungi_parametro(cmd_testata, "@totaleenasarco", OleDb.OleDbType.Double, .totale_enasarco)
                ' The deferred invoice is referenced by an id together with a year, the same
                ' id-plus-year shape used to check header ids.
                aggiungi_parametro(cmd_testata, "@fktestatafd", OleDb.OleDbType.Integer, .fk_testatata_fattura_differita)
                aggiungi_parametro(cmd_testata, "@annofd", OleDb.OleDbType.Integer, .anno_fatturadifferita)
                aggiungi_parametro(cmd_testata, "@contattitel", OleDb.OleDbType.VarChar, .contatti_telefonici & "")
                aggiungi_parametro(cmd_testata, "@fktrasp", OleDb.OleDbType.Integer, .fk_trasportatore)
                aggiungi_parametro(cmd_testata, "@dstrasp", OleDb.OleDbType.VarChar, .denominazione_trasportatore & "")
                aggiungi_parametro(cmd_testata, "@totalepedane", OleDb.OleDbType.Double, .totale_pedane)
                aggiungi_parametro(cmd_testata, "@pedanedate1", OleDb.OleDbType.Double, .pedane_date)
                aggiungi_parametro(cmd_testata, "@pedanerese1", OleDb.OleDbType.Double, .pedane_rese)
                ' fk_fondo_provenienza is stored as an id, and its description goes into the
                ' long-text dsfondoprov parameter two lines below.
                aggiungi_parametro(cmd_testata, "@fkfondoprov", OleDb.OleDbType.Integer, .fk_fondo_provenienza)
                aggiungi_parametro(cmd_testata, "@dsfondoprov", OleDb.OleDbType.LongVarChar, .descrizione_fondo & "")
                ' This is the last placeholder in the VALUES list, so it must remain the last
                ' call. Appending a new column means adding its placeholder after @blmag and its
                ' call after this line.
                aggiungi_parametro(cmd_testata, "@blmag", OleDb.OleDbType.Boolean, .blocca_eliminazione_magazzino)
            End With
            ' CommandText is assigned after the parameters are added. The order does not matter as
            ' long as both are set before ExecuteNonQuery.
            cmd_testata.CommandText = query
            cmd_testata.Transaction = transazione_db
            ' The count of affected rows is not checked. A failure here raises an exception, which
            ' sends control to the Catch and rolls back.
            cmd_testata.ExecuteNonQuery()
            ' The header command is disposed as soon as it has run. The next statement gets a
            ' fresh command, so no parameters carry over between statements.
            cmd_testata.Dispose()
            cmd_testata = Nothing

            ' Each statement gets its own command because positional parameters accumulate on a
            ' command. Reusing one would leave the header's parameters in front of the line's.
            Dim cmd_righe As New OleDb.OleDbCommand
            cmd_righe.Connection = connessione_db
            ' Transaction is set at creation here and set again just before execution. Either
            ' assignment alone would enlist the command.
            cmd_righe.Transaction = transazione_db
            query = "INSERT INTO righe_documenti " &
        "(id_riga,fk_testata,codice_articolo,descrizione_articolo,um," &
        "qta,prezzo_netto,sconto,importo_netto,iva,importo_ivato,fk_articolo,anno,codlotto,peso_lordo,fk_tipoimballo,descrizione_imballo,colli,peso_netto,fk_iva,cod_iva," &
        "descrizione_iva,imposta,fk_recipiente,annota,annata,fkregistro,fknomeclatore,fklottoconf,pedane,colli1,contcolli,pzacq,utile_rigo,note_rigo,pzord,utileperc_rigo,impnettoacq,tipofatt1,psntcas,pslrdcas,pos1,targa1,rigoddt,testataddt,annoddt,ltrec,prezzo_ivato,lottorec1) VALUES " &
        "(@id_riga,@fk_testata,@codice_articolo,@descrizione_articolo,@um,@qta,@prezzo_netto,@sconto,@importo_netto,@iva,@importo_ivato,@fk_articolo,@anno,@codlotto,@peso_lordo,@fk_tipoimballo,@descrizione_imballo,@colli,@peso_netto,@fk_iva,@cod_iva,@descrizione_iva,@imposta,@fk_recipiente,@annota,@annata,@fkregistro,@fknomeclatore,@fklottoconf,@pedane,@colli1,contcolli,@pzacq,@utile_rigo,@note_rigo,@pzord,@utileperc_rigo,@impnettoacq,@tipofatt1,@psntcas,@pslrdcas,@pos1,@targa1,@rigoddt,@testataddt,@annoddt,@ltrec,@prezzo_ivato,@lottorec1)"
            ' These checks run after the header insert, so a failure here has to discard a pending
            ' header as well.
            With objrighe
                ' The line is checked the same way as the header: an id of -1 first, then the
                ' per-year check.
                If (.id_riga = -1) Then
                    MsgBox("Errore contatore record", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "DrateZo")
                    ' The header insert has already run but is not committed. Closing the
                    ' connection without a commit rolls back the pending transaction, so the
                    ' header is dropped with this exit.
                    transazione_db = Nothing
                    connessione_db.Close()
                    connessione_db = Nothing
                    ok = False
                    Exit Function
                End If
                ' The line id is checked per year, the same way as the header id.
                If (verifica_id("righe_documenti", "id_riga", "anno", .id_riga, .anno, connessione_db, transazione_db) = False) Then
                    MsgBox("Indice già inserito", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "DrateZo")
                    transazione_db = Nothing
                    connessione_db.Close()
                    connessione_db = Nothing
                    ok = False
                    Exit Function
                End If
                ' The same positional rule applies: these calls must follow the order of the
                ' placeholders in the righe_documenti VALUES list.
                aggiungi_parametro(cmd_righe, "@id_riga", OleDb.OleDbType.Integer, .id_riga)
                ' fk_testata comes from objrighe. Nothing here copies objtestata.id_testata into
                ' it, so the link between the line and its header is whatever the caller set.
                aggiungi_parametro(cmd_righe, "@fk_testata", OleDb.OleDbType.Integer, .fk_testata)
                aggiungi_parametro(cmd_righe, "@codice_articolo", OleDb.OleDbType.VarChar, .codice_articolo & "")
                aggiungi_parametro(cmd_righe, "@descrizione_articolo", OleDb.OleDbType.VarChar, .descrizione_articolo & "")
                aggiungi_parametro(cmd_righe, "@um", OleDb.OleDbType.VarChar, .um & "")
                ' qta, prezzo_netto, importo_netto, iva and importo_ivato are written exactly as
                ' received. No amount is recomputed from another here.
                aggiungi_parametro(cmd_righe, "@qta", OleDb.OleDbType.Double, .qta)
                aggiungi_parametro(cmd_righe, "@prezzo_netto", OleDb.OleDbType.Double, .prezzo_netto)
                ' The line discount is stored as text, the same way as the header's
                ' sconto_fattura.
                aggiungi_parametro(cmd_righe, "@sconto", OleDb.OleDbType.VarChar, .sconto & "")
                aggiungi_parametro(cmd_righe, "@importo_netto", OleDb.OleDbType.Double, .importo_netto)
                aggiungi_parametro(cmd_righe, "@iva", OleDb.OleDbType.Double, .iva)
                aggiungi_parametro(cmd_righe, "@importo_ivato", OleDb.OleDbType.Double, .importo_ivato)
                ' fk_articolo is bound as text and, unlike the other text values, without & "", so
                ' its value is handed to aggiungi_parametro unchanged.
                aggiungi_parametro(cmd_righe, "@fk_articolo", OleDb.OleDbType.VarChar, .fk_articolo)
                ' The year is stored in the row and is also the year the per-year id check above
                ' used.
                aggiungi_parametro(cmd_righe, "@anno", OleDb.OleDbType.Integer, .anno)
                aggiungi_parametro(cmd_righe, "@codlotto", OleDb.OleDbType.VarChar, .codice_lotto & "")
                aggiungi_parametro(cmd_righe, "@peso_lordo", OleDb.OleDbType.Double, .peso_lordo)
                aggiungi_parametro(cmd_righe, "@fk_tipoimballo", OleDb.OleDbType.Integer, .fk_imballo)
                aggiungi_parametro(cmd_righe, "@descrizione_imballo", OleDb.OleDbType.VarChar, .descrizione_imballo & "")
                aggiungi_parametro(cmd_righe, "@colli", OleDb.OleDbType.Double, .colli)
                aggiungi_parametro(cmd_righe, "@peso_netto", OleDb.OleDbType.Double, .peso_netto)
                aggiungi_parametro(cmd_righe, "@fk_iva", OleDb.OleDbType.Integer, .fk_iva)
                aggiungi_parametro(cmd_righe, "@cod_iva", OleDb.OleDbType.VarChar, .codice_iva & "")
                aggiungi_parametro(cmd_righe, "@descrizione_iva", OleDb.OleDbType.VarChar, .descrizione_iva & "")
                aggiungi_parametro(cmd_righe, "@imposta", OleDb.OleDbType.Double, .imposta)
                aggiungi_parametro(cmd_righe, "@fk_recipiente", OleDb.OleDbType.Integer, .fk_recipiente)
                ' The Boolean annota column is filled from the note property of objrighe.
                aggiungi_parametro(cmd_righe, "@annota", OleDb.OleDbType.Boolean, .note)
                aggiungi_parametro(cmd_righe, "@annata", OleDb.OleDbType.VarChar, .annata & "")
                aggiungi_parametro(cmd_righe, "@fkregistro", OleDb.OleDbType.Integer, .fkregistro)
                aggiungi_parametro(cmd_righe, "@fknomeclatore", OleDb.OleDbType.Integer, .fk_nomeclatore)
                aggiungi_parametro(cmd_righe, "@fklottoconf", OleDb.OleDbType.Integer, .fk_lotto_confezionato)
                aggiungi_parametro(cmd_righe, "@pedane", OleDb.OleDbType.Double, .pedane)
                aggiungi_parametro(cmd_righe, "@colli1", OleDb.OleDbType.Double, .colli1)
                aggiungi_parametro(cmd_righe, "@contcolli", OleDb.OleDbType.Boolean, .conteggio_acolli)
                aggiungi_parametro(cmd_righe, "@pzacq", OleDb.OleDbType.Double, .prezzo_acquisto)
                aggiungi_parametro(cmd_righe, "@utile_rigo", OleDb.OleDbType.Double, .utile_rigo)
                aggiungi_parametro(cmd_righe, "@note_rigo", OleDb.OleDbType.VarChar, .note_rigo & "")
                aggiungi_parametro(cmd_righe, "@pzord", OleDb.OleDbType.Double, .prezzo_ordine)
                aggiungi_parametro(cmd_righe, "@utileperc_rigo", OleDb.OleDbType.Double, .utile_percentuale)
                aggiungi_parametro(cmd_righe, "@impnettoacq", OleDb.OleDbType.Double, .importo_netto_acquisto)
                aggiungi_parametro(cmd_righe, "@tipofatt1", OleDb.OleDbType.VarChar, .tipo_fatturato & "")
                aggiungi_parametro(cmd_righe, "@psntcas", OleDb.OleDbType.Double, .peso_netto_cassetta)
                aggiungi_parametro(cmd_righe, "@pslrdcas", OleDb.OleDbType.Double, .peso_lordo_cassetta)
                ' The line's position, plate and DDT references are copied through as given.
                ' rigoddt, testataddt and annoddt are three separate integers.
                aggiungi_parametro(cmd_righe, "@pos1", OleDb.OleDbType.VarChar, .posizione & "")
                aggiungi_parametro(cmd_righe, "@targa1", OleDb.OleDbType.VarChar, .targa & "")
                aggiungi_parametro(cmd_righe, "@rigoddt", OleDb.OleDbType.Integer, .rigo_ddt)
                aggiungi_parametro(cmd_righe, "@testataddt", OleDb.OleDbType.Integer, .testata_ddt)
                aggiungi_parametro(cmd_righe, "@annoddt", OleDb.OleDbType.Integer, .anno_ddt)
                aggiungi_parametro(cmd_righe, "@ltrec", OleDb.OleDbType.VarChar, .id_lotto_recipiente & "")
                aggiungi_parametro(cmd_righe, "@prezzo_ivato", OleDb.OleDbType.Double, .prezzo_ivato)
                aggiungi_parametro(cmd_righe, "@lottorec1", OleDb.OleDbType.VarChar, .lottorec & "")
            End With
            ' The same steps as for the header: set the text, enlist in the transaction, execute,
            ' then dispose.
            cmd_righe.CommandText = query
            cmd_righe.Transaction = transazione_db
            ' If this insert fails, the Catch rolls back the header as well, because both are in
            ' the same transaction.
            cmd_righe.ExecuteNonQuery()
            cmd_righe.Dispose()
            cmd_righe = Nothing

            ' The VAT summary command follows the same pattern. It has no checks before execution,
            ' so nothing can end this step early except an exception.
            Dim cmd_riepilogo As New OleDb.OleDbCommand
            cmd_riepilogo.Connection = connessione_db
            cmd_riepilogo.Transaction = transazione_db
            query = "INSERT INTO riepilogo_iva_documenti " &
        "(fk_testata,fk_iva,codice_iva,descrizione_iva,iva,totale_imponibile,totale_imposta,anno) VALUES " &
        "(@fk_testata,@fk_iva,@codice_iva,@descrizione_iva,@iva,@totale_imponibile,@totale_imposta,@anno)"
            ' The summary row has no id of its own and is not checked with verifica_id. Each call
            ' writes exactly one VAT row, so a document with several VAT rates gets only the rate
            ' given in objriepiva.
            With objriepiva
                ' fk_testata here also comes from the caller's object. The summary row is tied to
                ' the header only through this value.
                aggiungi_parametro(cmd_riepilogo, "@fk_testata", OleDb.OleDbType.Integer, .fk_testata)
                aggiungi_parametro(cmd_riepilogo, "@fk_iva", OleDb.OleDbType.Integer, .fk_iva)
                ' codice_iva is bound without & "", unlike descrizione_iva on the next line.
                aggiungi_parametro(cmd_riepilogo, "@codice_iva", OleDb.OleDbType.VarChar, .codice_iva)
                aggiungi_parametro(cmd_riepilogo, "@descrizione_iva", OleDb.OleDbType.VarChar, .descrizione_iva & "")
                aggiungi_parametro(cmd_riepilogo, "@iva", OleDb.OleDbType.Double, .iva)
                ' The taxable amount and the tax are stored as given. The header's
                ' totale_imponibile and totale_iva are written independently and are not compared
                ' with these.
                aggiungi_parametro(cmd_riepilogo, "@totale_imponibile", OleDb.OleDbType.Double, .totale_imponibile)
                aggiungi_parametro(cmd_riepilogo, "@totale_imposta", OleDb.OleDbType.Double, .totale_imposta)
                aggiungi_parametro(cmd_riepilogo, "@anno", OleDb.OleDbType.Integer, .anno)
            End With
            cmd_riepilogo.CommandText = query
            cmd_riepilogo.Transaction = transazione_db
            ' A failure here rolls back the header and the line together with this row.
            cmd_riepilogo.ExecuteNonQuery()
            cmd_riepilogo.Dispose()
            cmd_riepilogo = Nothing

            ' The movement update is the fourth statement. It is enlisted in the transaction only
            ' at the assignment just before it executes.
            Dim cmd_mag As New OleDb.OleDbCommand
            cmd_mag.Connection = connessione_db
            ' The movement is found by id_magazzino together with anno, so ids are unique only
            ' within a year. bloccaeliminazione is always set to true here, which marks the
            ' movement as turned into a document.
            query = "UPDATE magazzino SET " &
        "fk_anagrafica=@fk_anagrafica,denominazione_anagrafica=@denominazione_anagrafica,codice_anagrafica=@codice_anagrafica,fk_articolo=@fk_articolo,codice_articolo=@codice_articolo,descrizione_articolo=@descrizione_articolo,um=@um,carico=@carico,scarico=@scarico,prezzo_netto=@prezzo_netto,iva=@iva,causale_documento=@causale_documento,fk_testata_documento=@fk_testata_documento,fk_rigo_documento=@fk_rigo_documento,data=@data,anno=@anno,fk_listino=@fk_listino,annotazione=@annotazione,fk_magazzino=@fk_magazzino,cod_lotto=@cod_lotto,fk_catsian=@fk_catsian,fk_orsian=@fk_orsian,fk_orspecsian=@fk_orspecsian,ps=@ps,ef=@ef,bio=@bio,fk_cultivar=@fk_cultivar,fk_registro=@fk_registro,fk_recipiente=@fk_recipiente,annata=@annata,lotto_carico=@lotto_carico,data_operazione=@data_operazione,fk_recdest=@fk_recdest,fk_magdest=@fk_magdest,fk_nomeclatore=@fk_nomeclatore,id_operazione_precedente=@id_operazione_precedente,fk_lotto_confezionato=@fk_lotto_confezionato,nop=@nop,fkcommittente=@fkcommittente,ndoc=@ndoc,fk_lotto_confezionamento_dest=@fk_lotto_confezionamento_dest,nopsian=@nopsian,ctz=@ctz,incvz=@incvz,fktipodoc=@fktipodoc,codice_committente=@codice_committente,denominazione_committente=@denominazione_committente,ivato=@ivato,pagato=@pagato,fatturato=@fatturato,fkfd=@fkfd,molite=@molite,idltrec=@idltrec,idltrecdest=@idltrecdest,fkimballo=@fkimballo,collic=@collic,collis=@collis,pdne=@pdne,collitot=@collitot,fkivart=@fkivart,poszn=@poszn,targa=@targa,bilancia=@bilancia,contatorebilancia=@contatorebilancia,autofattura1=@autofattura1,fattura1=@fattura1,dataraccolta=@dataraccolta,qtamol=@qtamol,qtadamol=@qtadamol,qtaolio=@qtaolio,qtasansa=@qtasansa,qtaacqua=@qtaacqua,fklinea=@fklinea,idop_causale=@idop_causale,resa_olio_1=@resa_olio_1,resa_sansa_1=@resa_sansa_1,resa_acqua_1=@resa_acqua_1,idtracciamol=@idtracciamol,bloccaeliminazione=true WHERE id_magazzino=@id_magazzino AND anno=@anno"
            ' Every column in the SET list is rewritten from objmag, so any property the caller
            ' left at its default overwrites the value stored in the row.
            With objmag
                ' The calls must follow the order of the SET list, with the WHERE parameters last.
                aggiungi_parametro(cmd_mag, "@fk_anagrafica", OleDb.OleDbType.Integer, .fk_anagrafica)
                aggiungi_parametro(cmd_mag, "@denominazione_anagrafica", OleDb.OleDbType.VarChar, .denominazione_anagrafica & "")
                aggiungi_parametro(cmd_mag, "@codice_anagrafica", OleDb.OleDbType.VarChar, .codice_anagrafica & "")
                aggiungi_parametro(cmd_mag, "@fk_articolo", OleDb.OleDbType.Integer, .fk_articolo)
                aggiungi_parametro(cmd_mag, "@codice_articolo", OleDb.OleDbType.VarChar, .codice_articolo & "")
                aggiungi_parametro(cmd_mag, "@descrizione_articolo", OleDb.OleDbType.VarChar, .descrizione_articolo & "")
                aggiungi_parametro(cmd_mag, "@um", OleDb.OleDbType.VarChar, .um & "")
                aggiungi_parametro(cmd_mag, "@carico", OleDb.OleDbType.Double, .carico)
                aggiungi_parametro(cmd_mag, "@scarico", OleDb.OleDbType.Double, .scarico)
                aggiungi_parametro(cmd_mag, "@prezzo_netto", OleDb.OleDbType.Double, .prezzo_netto)
                aggiungi_parametro(cmd_mag, "@iva", OleDb.OleDbType.Double, .iva)
                aggiungi_parametro(cmd_mag, "@causale_documento", OleDb.OleDbType.VarChar, .causale_documento & "")
                ' The document links on the movement come from objmag. They are not taken from
                ' objtestata or objrighe in this method, so the caller must set them to match.
                aggiungi_parametro(cmd_mag, "@fk_testata_documento", OleDb.OleDbType.Integer, .fk_testata_documento)
                aggiungi_parametro(cmd_mag, "@fk_rigo_documento", OleDb.OleDbType.Integer, .fk_rigo_documento)
                ' A value that is not a valid date is stored as a database null, not as a default
                ' date.
                If (IsDate(.data_documento)) Then
                    ' For a valid date the typed Date parameter is used. Either branch adds
                    ' exactly one parameter, so the positions after it do not shift.
                    aggiungi_parametro(cmd_mag, "@data", OleDb.OleDbType.Date, .data_documento)
                Else
                    ' AddWithValue with DBNull.Value adds a parameter without an explicit OleDb
                    ' type. For example, if data_documento is Nothing, IsDate returns False and
                    ' the column is set to null.
                    cmd_mag.Parameters.AddWithValue("@data", DBNull.Value)
                End If
                ' This is the first of the two @anno values, the one in the SET slot. It writes
                ' back the same year that the WHERE clause searches on.
                aggiungi_parametro(cmd_mag, "@anno", OleDb.OleDbType.Integer, .anno)
                aggiungi_parametro(cmd_mag, "@fk_listino", OleDb.OleDbType.Integer, .fk_listino)
                aggiungi_parametro(cmd_mag, "@annotazione", OleDb.OleDbType.VarChar, .annotazioni & "")
                aggiungi_parametro(cmd_mag, "@fk_magazzino", OleDb.OleDbType.Integer, .fk_magazzino)
                aggiungi_parametro(cmd_mag, "@cod_lotto", OleDb.OleDbType.VarChar, .codice_lotto & "")
                aggiungi_parametro(cmd_mag, "@fk_catsian", OleDb.OleDbType.Integer, .fk_categoria_sian)
                aggiungi_parametro(cmd_mag, "@fk_orsian", OleDb.OleDbType.Integer, .fk_origine_sian)
                aggiungi_parametro(cmd_mag, "@fk_orspecsian", OleDb.OleDbType.VarChar, .descrizione_origine_specifica_sian & "")
                aggiungi_parametro(cmd_mag, "@ps", OleDb.OleDbType.Boolean, .prima_spremitura)
                aggiungi_parametro(cmd_mag, "@ef", OleDb.OleDbType.Boolean, .estratto_freddo)
                aggiungi_parametro(cmd_mag, "@bio", OleDb.OleDbType.Boolean, .biologico)
                aggiungi_parametro(cmd_mag, "@fk_cultivar", OleDb.OleDbType.Integer, .fk_cultivar)
                aggiungi_parametro(cmd_mag, "@fk_registro", OleDb.OleDbType.Integer, .fk_registro)
                aggiungi_parametro(cmd_mag, "@fk_recipiente", OleDb.OleDbType.Integer, .fk_recipiente)
                aggiungi_parametro(cmd_mag, "@annata", OleDb.OleDbType.VarChar, .annata & "")
                aggiungi_parametro(cmd_mag, "@lotto_carico", OleDb.OleDbType.VarChar, .lotto_carico & "")
                ' data_operazione has no IsDate check and is passed directly, unlike data and
                ' dataraccolta.
                aggiungi_parametro(cmd_mag, "@data_operazione", OleDb.OleDbType.Date, .data_operazione)
                aggiungi_parametro(cmd_mag, "@fk_recdest", OleDb.OleDbType.Integer, .fk_rec_destinazione)
                aggiungi_parametro(cmd_mag, "@fk_magdest", OleDb.OleDbType.Integer, .fk_idmagazzino_destinazione)
                aggiungi_parametro(cmd_mag, "@fk_nomeclatore", OleDb.OleDbType.Integer, .fk_nomeclatore)

                aggiungi_parametro(cmd_mag, "@id_operazione_precedente", OleDb.OleDbType.Integer, .id_operazione_precedente)
                aggiungi_parametro(cmd_mag, "@fk_lotto_confezionato", OleDb.OleDbType.Integer, .fk_lotto_confezionato)
                ' The numbering fields are copied through as given. ndoc is bound as text even
                ' though the header's numero_documento is an integer.
                aggiungi_parametro(cmd_mag, "@nop", OleDb.OleDbType.Integer, .numero_operazione)
                aggiungi_parametro(cmd_mag, "@fkcommittente", OleDb.OleDbType.Integer, .fkcommittente)
                aggiungi_parametro(cmd_mag, "@ndoc", OleDb.OleDbType.VarChar, .numero_documento & "")
                aggiungi_parametro(cmd_mag, "@fk_lotto_confezionamento_dest", OleDb.OleDbType.Integer, .fk_lotto_confezionamento_destinazione)
                aggiungi_parametro(cmd_mag, "@nopsian", OleDb.OleDbType.Integer, .numero_operazioni_sian)
                aggiungi_parametro(cmd_mag, "@ctz", OleDb.OleDbType.Boolean, .conto_terzi)
                aggiungi_parametro(cmd_mag, "@incvz", OleDb.OleDbType.Boolean, .in_conversione)
                aggiungi_parametro(cmd_mag, "@fktipodoc", OleDb.OleDbType.Integer, .fk_tipodocumento)
                aggiungi_parametro(cmd_mag, "@codice_committente", OleDb.OleDbType.VarChar, .codice_committente & "")
                aggiungi_parametro(cmd_mag, "@denominazione_committente", OleDb.OleDbType.VarChar, .denominazione_committente & "")

                ' The Boolean ivato column is filled from prezzo_ivato on the movement object.
                aggiungi_parametro(cmd_mag, "@ivato", OleDb.OleDbType.Boolean, .prezzo_ivato)

                aggiungi_parametro(cmd_mag, "@pagato", OleDb.OleDbType.Boolean, .pagato)
                aggiungi_parametro(cmd_mag, "@fatturato", OleDb.OleDbType.Boolean, .fatturato)
                aggiungi_parametro(cmd_mag, "@fkfd", OleDb.OleDbType.Integer, .fkfondo)
                aggiungi_parametro(cmd_mag, "@molite", OleDb.OleDbType.Boolean, .molite)
                aggiungi_parametro(cmd_mag, "@idltrec", OleDb.OleDbType.VarChar, .idlottorec & "")
                aggiungi_parametro(cmd_mag, "@idltrecdest", OleDb.OleDbType.VarChar, .idlottorecdest & "")
                aggiungi_parametro(cmd_mag, "@fkimballo", OleDb.OleDbType.Integer, .fkimballo)
                aggiungi_parametro(cmd_mag, "@collic", OleDb.OleDbType.Double, .colli_carico)
                aggiungi_parametro(cmd_mag, "@collis", OleDb.OleDbType.Double, .colli_scarico)
                ' pedane is bound as an Integer here, while the pallet counts on the header and on
                ' the line are bound as Double.
                aggiungi_parametro(cmd_mag, "@pdne", OleDb.OleDbType.Integer, .pedane)
                aggiungi_parametro(cmd_mag, "@collitot", OleDb.OleDbType.Double, .colli_totali)
                ' fkivart takes the movement's fk_iva.
                aggiungi_parametro(cmd_mag, "@fkivart", OleDb.OleDbType.Integer, .fk_iva)
                aggiungi_parametro(cmd_mag, "@poszn", OleDb.OleDbType.VarChar, .posizione & "") 'posizione
                aggiungi_parametro(cmd_mag, "@targa", OleDb.OleDbType.VarChar, .targa & "")
                aggiungi_parametro(cmd_mag, "@bilancia", OleDb.OleDbType.VarChar, .bilancia & "")
                aggiungi_parametro(cmd_mag, "@contatorebilancia", OleDb.OleDbType.Integer, .numero_bilancia)
                aggiungi_parametro(cmd_mag, "@autofattura1", OleDb.OleDbType.Boolean, .autofattura)
                aggiungi_parametro(cmd_mag, "@fattura1", OleDb.OleDbType.Boolean, .fattura)
                ' Same as data: an invalid or missing harvest date is stored as null.
                If (IsDate(.data_raccolta)) Then
                    aggiungi_parametro(cmd_mag, "@dataraccolta", OleDb.OleDbType.Date, .data_raccolta)
                Else
                    cmd_mag.Parameters.AddWithValue("@dataraccolta", DBNull.Value)
                End If
                ' The milling quantities and yields are written exactly as they arrive, with no
                ' recalculation.
                aggiungi_parametro(cmd_mag, "@qtamol", OleDb.OleDbType.Double, .qta_molita)
                aggiungi_parametro(cmd_mag, "@qtadamol", OleDb.OleDbType.Double, .qta_da_molire)
                aggiungi_parametro(cmd_mag, "@qtaolio", OleDb.OleDbType.Double, .qta_olio)
                aggiungi_parametro(cmd_mag, "@qtasansa", OleDb.OleDbType.Double, .qta_sansa)
                aggiungi_parametro(cmd_mag, "@qtaacqua", OleDb.OleDbType.Double, .qta_acqua)
                aggiungi_parametro(cmd_mag, "@fklinea", OleDb.OleDbType.Integer, .fk_linea_lavorazione)
                aggiungi_parametro(cmd_mag, "@idop_causale", OleDb.OleDbType.Integer, .cod_operazione_causale)
                aggiungi_parametro(cmd_mag, "@resa_olio_1", OleDb.OleDbType.Double, .resa_olio)
                aggiungi_parametro(cmd_mag, "@resa_sansa_1", OleDb.OleDbType.Double, .resa_sansa)
                aggiungi_parametro(cmd_mag, "@resa_acqua_1", OleDb.OleDbType.Double, .resa_acqua)
                aggiungi_parametro(cmd_mag, "@idtracciamol", OleDb.OleDbType.Integer, .id_traccia_molitura)

                ' The WHERE parameters come last, in the order id_magazzino and then anno,
                ' matching the end of the statement.
                aggiungi_parametro(cmd_mag, "@id_magazzino", OleDb.OleDbType.Integer, .id_magazzino)
                ' @anno appears twice in the UPDATE, once in SET and once in WHERE. Positional
                ' binding needs a second value here, in the WHERE slot after @id_magazzino.
                aggiungi_parametro(cmd_mag, "@anno", OleDb.OleDbType.Integer, .anno)
            End With
            cmd_mag.CommandText = query
            cmd_mag.Transaction = transazione_db
            ' The affected-row count is discarded. A movement that matches no row under this id
            ' and year updates nothing and does not stop the document.
            cmd_mag.ExecuteNonQuery()
            cmd_mag.Dispose()
            ' After this command has run, the header, the line, the summary and the movement
            ' change are all pending together.
            cmd_mag = Nothing

            'imposto la numerazione
            If objtipodoc.disattiva_numerazione = False Then
                Dim cmd As OleDb.OleDbCommand
                cmd = New OleDb.OleDbCommand
                ' This command is enlisted in the transaction just before it runs, like the
                ' others.
                cmd.Connection = connessione_db
                ' The statement is built in two pieces. The positional order is @numero followed
                ' by @id_tipodoc.
                query = "UPDATE tipi_documenti SET numero=@numero"
                query = query & " WHERE id_tipodoc=@id_tipodoc"
                With objtipodoc
                    ' The value stored is the number of the document being created, not a number
                    ' incremented here. The caller is expected to pass the next number in
                    ' numero_documento.
                    aggiungi_parametro(cmd, "@numero", OleDb.OleDbType.Integer, .numero_documento)
                    ' A positive contatore_documento_numero redirects the update to that document
                    ' type's counter row. Zero or a negative value updates the type's own row.
                    If .contatore_documento_numero > 0 Then
                        ' For example, a type whose contatore_documento_numero is 2 writes its
                        ' number into the tipi_documenti row with id 2, and its own row keeps its
                        ' old number.
                        aggiungi_parametro(cmd, "@id_tipodoc", OleDb.OleDbType.Integer, .contatore_documento_numero)
                    Else
                        ' A type whose contatore_documento_numero is 0 updates the row for its own
                        ' id_tipodocumento.
                        aggiungi_parametro(cmd, "@id_tipodoc", OleDb.OleDbType.Integer, .id_tipodocumento)
                    End If
                End With
                cmd.CommandText = query
                cmd.Transaction = transazione_db
                ' The row count is not checked. If no tipi_documenti row has the chosen id,
                ' nothing is updated and the method carries on to the due dates.
                cmd.ExecuteNonQuery()
                ' Unlike the earlier commands, this one is not disposed. Only the reference is
                ' cleared.
                cmd = Nothing
            End If

            ' A Nothing list and an empty list both write no due dates. The document is still
            ' committed.
            If IsNothing(objlist) = False Then
                ' One command is built for each due date because each one carries its own id and
                ' parameters.
                For i = 0 To objlist.Count - 1
                    ' A fresh command is created on each pass, so the parameters of one due date
                    ' never mix with those of the next.
                    Dim cmd_scadenza As New OleDb.OleDbCommand
                    cmd_scadenza.Connection = connessione_db
                    ' The insert text is the same on every pass and is rebuilt each time, so query
                    ' ends up holding it after the loop.
                    query = "INSERT INTO riepilogo_scadenza_pagamento_documenti " &
            "(id_riepilogo,fk_testata,fk_tipopag,scadenza,importo,anno,saldata,commento,fksogg,fkbanca,entrate,uscite,causalepag,acconto,dtinc,ftsdi,posz1,fkcauspag,assn) VALUES (@id_riepilogo,@fk_testata,@fk_tipopag,@scadenza,@importo,@anno,@saldata,@commento,@fksogg,@fkbanca,@entrate,@uscite,@causalepag,@acconto,@dtinc,@ftsdi,@posz1,@fkcauspag,@assn)"
                    ' Each item is read through the With block by index. The items are not
                    ' modified.
                    With objlist.Item(i)
                        ' Each due date is checked before it is inserted. A bad id anywhere in the
                        ' list, even after earlier due dates have been inserted, cancels the
                        ' document.
                        If (.id_riepilogo_scadenza = -1) Then
                            ' For example, with three due dates where the third has id -1, the
                            ' first two have already been inserted on earlier passes. They are
                            ' discarded together with the rest of the document.
                            MsgBox("Errore contatore record", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "DrateZo")
                            ' At this point the header, line, VAT summary, movement update and
                            ' counter update are all pending. Closing without a commit discards
                            ' them, so one bad due date cancels the whole document.
                            transazione_db = Nothing
                            connessione_db.Close()
                            connessione_db = Nothing
                            ok = False
                            ' This exit also bypasses the commit, the Catch and the final Return.
                            Exit Function
                        End If
                        ' Due-date ids are checked per year, the same way as the header and line
                        ' ids.
                        If (verifica_id("riepilogo_scadenza_pagamento_documenti", "id_riepilogo", "anno", .id_riepilogo_scadenza, .anno, connessione_db, transazione_db) = False) Then
                            ' The per-year check sees the due dates already inserted on earlier
                            ' passes of this loop, since they share the transaction. Two items
                            ' with the same id in one list are therefore caught on the second of
                            ' them.
                            MsgBox("Indice già inserito", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "DrateZo")
                            transazione_db = Nothing
                            connessione_db.Close()
                            connessione_db = Nothing
                            ok = False
                            Exit Function
                        End If

                        ' These calls must follow the order of the VALUES list of the due-date
                        ' insert.
                        aggiungi_parametro(cmd_scadenza, "@id_riepilogo", OleDb.OleDbType.Integer, .id_riepilogo_scadenza)
                        aggiungi_parametro(cmd_scadenza, "@fk_testata", OleDb.OleDbType.Integer, .fk_testata)
                        aggiungi_parametro(cmd_scadenza, "@fk_tipopag", OleDb.OleDbType.Integer, .fk_idtipopagamento)
                        ' The due date itself has no IsDate fallback. Only the collection date
                        ' below can become null.
                        aggiungi_parametro(cmd_scadenza, "@scadenza", OleDb.OleDbType.Date, .scadenza)
                        ' importo, entrate, uscite and acconto are stored as given. They are not
                        ' checked against the header's total.
                        aggiungi_parametro(cmd_scadenza, "@importo", OleDb.OleDbType.Double, .importo)
                        aggiungi_parametro(cmd_scadenza, "@anno", OleDb.OleDbType.Integer, .anno)
                        aggiungi_parametro(cmd_scadenza, "@saldata", OleDb.OleDbType.Boolean, .saldata)
                        aggiungi_parametro(cmd_scadenza, "@commento", OleDb.OleDbType.VarChar, .annotazione & "")
                        aggiungi_parametro(cmd_scadenza, "@fksogg", OleDb.OleDbType.Integer, .fk_soggetto)
                        aggiungi_parametro(cmd_scadenza, "@fkbanca", OleDb.OleDbType.Integer, .fkbanca)
                        aggiungi_parametro(cmd_scadenza, "@entrate", OleDb.OleDbType.Double, .entrate)
                        aggiungi_parametro(cmd_scadenza, "@uscite", OleDb.OleDbType.Double, .uscite)
                        aggiungi_parametro(cmd_scadenza, "@causalepag", OleDb.OleDbType.VarChar, .causale_pagamento & "")
                        aggiungi_parametro(cmd_scadenza, "@acconto", OleDb.OleDbType.Double, .acconto)
                        ' The collection date is optional. An invalid value is stored as null.
                        If (IsDate(.data_incasso)) Then
                            aggiungi_parametro(cmd_scadenza, "@dtinc", OleDb.OleDbType.Date, .data_incasso)
                        Else
                            ' As with the movement dates, the null parameter takes the same
                            ' position as the typed one would, so @ftsdi and the parameters after
                            ' it keep their slots.
                            cmd_scadenza.Parameters.AddWithValue("@dtinc", DBNull.Value)
                        End If
                        aggiungi_parametro(cmd_scadenza, "@ftsdi", OleDb.OleDbType.VarChar, .fattura_sdi & "")
                        aggiungi_parametro(cmd_scadenza, "@posz1", OleDb.OleDbType.LongVarChar, .posizione & "")
                        aggiungi_parametro(cmd_scadenza, "@fkcauspag", OleDb.OleDbType.Integer, .fk_causale_pagamento)
                        aggiungi_parametro(cmd_scadenza, "@assn", OleDb.OleDbType.VarChar, .assegno_numero & "")
                    End With
                    cmd_scadenza.CommandText = query
                    cmd_scadenza.Transaction = transazione_db
                    ' A failure on any item goes to the Catch and rolls back everything, including
                    ' the due dates inserted on earlier passes.
                    cmd_scadenza.ExecuteNonQuery()
                    ' The command reference is cleared at the end of each pass without calling
                    ' Dispose.
                    cmd_scadenza = Nothing
                Next
            End If

            ' The commit comes only after every step has succeeded. Nothing written above is
            ' visible outside this connection before this line.
            transazione_db.Commit()
            ' The transaction and connection are released only after the commit has returned
            ' without error.
            transazione_db.Dispose()
            transazione_db = Nothing
            ' Close comes after the commit, so no pending work is left on the connection when it
            ' ends.
            connessione_db.Close()
            connessione_db.Dispose()
            connessione_db = Nothing
            ' This is the only assignment of True in the method.
            ok = True
        Catch ex As Exception
            ' The exception message is shown as is. Any failing statement, from the header insert
            ' through the due-date loop, reaches this point.
            MsgBox(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "DrateZo")
            ' Rolling back undoes every statement run so far, including the counter advance, so a
            ' failed document does not use up a number.
            transazione_db.Rollback()
            ' After the rollback, the transaction and connection are disposed in the same order as
            ' on the success path.
            transazione_db.Dispose()
            transazione_db = Nothing
            connessione_db.Close()
            connessione_db.Dispose()
            connessione_db = Nothing
            ' The Catch returns False through the final Return, so the caller sees the same result
            ' as for an early exit.
            ok = False
        End Try
        ' Return ok is reached only on the commit path and after the Catch. The early validation
        ' exits leave before this line.
        Return ok
    End Function

End Class
