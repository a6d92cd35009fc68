' Persists a summary document built from warehouse movements, using one OleDb connection and one
' transaction for every statement. The header goes into testata_documenti, each line into
' righe_documenti and each VAT summary entry into riepilogo_iva_documenti. Each supplied magazzino
' movement is then rewritten and flagged bloccaeliminazione, the document-type counter in
' tipi_documenti is advanced, and any payment due dates go into
' riepilogo_scadenza_pagamento_documenti. The caller prepares every object, including ids, totals
' and foreign keys, and the code only checks ids and writes them. Work becomes permanent only at
' the final Commit, and failures are reported with a message box and a False result rather than by
' throwing.
Imports System.Data.OleDb
Partial Public Class manager_tabella_movimenti_magazzino

    ''' <summary>
    ''' Returns True only when every statement ran and the transaction was committed, and False on
    ''' any validation stop or caught exception. objrighe, objriepiva and objmag may be empty lists,
    ''' and then their loops simply do nothing. Only objlist is tested for Nothing, so if the
    ''' header, any of the other three lists or objtipodoc is Nothing, the first access to it throws
    ''' inside the Try and takes the rollback path.
    ''' </summary>
    Public Function genera_documento_riepilogativo_da_movimenti(ByVal objtestata As tabella_testata_documenti, ByVal objrighe As List(Of tabella_righe_documenti), ByVal objriepiva As List(Of tabella_riepilogo_iva_documenti), ByVal objmag As List(Of tabella_movimenti_magazzino), ByVal objtipodoc As tabella_tipo_documenti, ByVal objlist As List(Of tabella_riepilogo_scadenza_pagamenti_documenti)) As Boolean
        'Creazione di un documento riepilogativo 
        Dim accessdb As System.Data.OleDb.OleDbConnection
        ' Stays False on every exit path except the one that reaches the Commit, so the caller can
        ' treat True as "everything was written".
        Dim variabile_ritorno As Boolean = False
        ' Starts as Nothing and is only assigned by BeginTransaction inside the Try, so it holds a
        ' live transaction only from that point on.
        Dim transazione As System.Data.OleDb.OleDbTransaction = Nothing
        ' query is not declared in this method, so it is state held outside it. It is overwritten
        ' before each statement and still holds the last SQL text used when the method returns.
        query = ""
        accessdb = New System.Data.OleDb.OleDbConnection
        accessdb.ConnectionString = stringa_di_connesione
        ' The connection is opened before the Try, so a failure to open it is not handled here and
        ' the exception goes straight to the caller without any message box.
        accessdb.Open()
        Try
            ' Every command below must run on this one transaction so that the header, lines,
            ' summaries, movement updates, counter and due dates are committed or rolled back
            ' together.
            transazione = accessdb.BeginTransaction
            Dim command As OleDbCommand = New OleDbCommand

            command.Connection = accessdb
            ' OleDb binds parameters by position, not by name. The order of the aggiungi_parametro
            ' calls below must therefore follow this VALUES list exactly, and adding, removing or
            ' moving a column means changing the column list, the VALUES list and the call
            ' sequence together.
            query = "INSERT INTO testata_documenti (id_testata,fk_tipodocumento,fk_anagrafica,denominazione,codice,indirizzo,cap,citta,prov,partita_iva,codice_fiscale,dest_denominazione,dest_indirizzo,dest_cap,dest_citta,dest_prov,fk_listino,fk_agente,data_documento,numero_documento,lettera,totale_imponibile,totale_iva,spese_incasso,spese_trasporto,bolli,totale_documento,importo_pagato,abbuono,residuo_dapagare,fk_banca,fk_pagamento,fk_causale,fk_trasporto,fk_porto,fk_aspetto,annotazioni1,anno,sconto_fattura,totale,dataora,tot_colli,tot_peso,annotazione_doc,annotazione_anag,dati_trasportatore,rimorchio,motrice,allega,fk_registro,fk_magazzino,data_operazione,pagato,pspedana,posizione,trasbordo,usadi,nzdst,scimp,ritena,ritacc,ritpag,utile,noteddt,riford,totsc_1,totra_1,utileperc,totaqc_1,tipofatt,nomefe,statofe,utilelist,utileperclist,totacqlist,utile_cedi,attive,passive,annotazionicontratto,tiporitenuta,percsuimp,percaliqtrit,codcauspag,tipocassa,fkivacassa,rifammcassa,perciva_1,codiva_1,perccassa,percenasarco,totaleenasarco,fktestatafd,annofd,contattitel,fktrasp,dstrasp,totalepedane,pedanedate1,pedanerese1,fkfondoprov,dsfondoprov,blmag) VALUES (@id_testata,@fk_tipodocumento,@fk_anagrafica,@denominazione,@codice,@indirizzo,@cap,@citta,@prov,@partita_iva,@codice_fiscale,@dest_denominazione,@dest_indirizzo,@dest_cap,@dest_citta,@dest_prov,@fk_listino,@fk_agente,@data_documento,@numero_documento,@lettera,@totale_imponibile,@totale_iva,@spese_incasso,@spese_trasporto,@bolli,@totale_documento,@importo_pagato,@abbuono,@residuo_dapagare,@fk_banca,@fk_pagamento,@fk_causale,@fk_trasporto,@fk_porto,@fk_aspetto,@annotazioni1,@anno,@sconto_fattura,@totale,@dataora,@tot_colli,@tot_peso,@annotazione_doc,@annotazione_anag,@dati_trasportatore,@rimorchio,@motrice,@allega,@fk_registro,@fk_magazzino,@data_operazione,@pagato,@pspedana,@posizione,@trasbordo,@usadi,@nzdst,@scimp,@ritena,@ritacc,@ritpag,@utile,@noteddt,@riford,@totsc_1,@totra_1,@utileperc,@totaqc_1,@tipofatt,@nomefe,@statofe,@utilelist,@utileperclist,@totacqlist,@utile_cedi,@attive,@passive,@annotazionicontratto,@tiporitenuta,@percsuimp,@percaliqtrit,@codcauspag,@tipocassa,@fkivacassa,@rifammcassa,perciva_1,codiva_1,@perccassa,@percenasarco,@totaleenasarco,@fktestatafd,@annofd,@contattitel,@fktrasp,@dstrasp,@totalepedane,@pedanedate1,@pedanerese1,@fkfondoprov,@dsfondoprov,@blmag)"
            ' An id_testata of -1 is rejected before anything is written. The code treats it as a
            ' failed id allocation, so the header must already carry its final id when this method
            ' is called.
            If objtestata.id_testata = -1 Then
                MsgBox("Errore contatore record", MsgBoxStyle.Critical, "DrateZo")
                ' This exit never reaches Commit. Nothing inserted by this call is committed, and
                ' the connection is closed with the transaction left pending.
                transazione = Nothing
                accessdb.Close()
                accessdb = Nothing
                variabile_ritorno = False
                Return False
            End If
            ' The new header's id and anno pair is checked against testata_documenti using the
            ' open connection and transaction. A False result stops the whole operation with a
            ' message, before the INSERT runs.
            If function_dll.verifica_id("testata_documenti", "id_testata", "anno", objtestata.id_testata, objtestata.anno, accessdb, transazione) = False Then
                MsgBox("Indice già inserito", MsgBoxStyle.Critical, "DrateZo")
                transazione = Nothing
                accessdb.Close()
                accessdb = Nothing
                variabile_ritorno = False
                Return False
            End If
            ' Each field of the header object feeds one positional parameter. Text fields are
            ' concatenated with an empty string so that a Nothing string becomes "" and a NULL
            ' never reaches a text column.
            With objtestata
                function_dll.aggiungi_parametro(command, "@id_testata", OleDbType.Integer, .id_testata)
                function_dll.aggiungi_parametro(command, "@fk_tipodocumento", OleDbType.Integer, .fk_tipodoc)
                function_dll.aggiungi_parametro(command, "@fk_anagrafica", OleDbType.Integer, .fk_anagrafica)
                ' In VB, concatenating Nothing with "" yields "". For example, a denominazione of
                ' Nothing is stored as an empty string, which keeps later string comparisons and
                ' concatenations on this column from meeting NULL.
                function_dll.aggiungi_parametro(command, "@denominazione", OleDbType.VarChar, .denominazione & "")
                function_dll.aggiungi_parametro(command, "@codice", OleDbType.VarChar, .codice & "")
                function_dll.aggiungi_parametro(command, "@indirizzo", OleDbType.VarChar, .indirizzo & "")
                function_dll.aggiungi_parametro(command, "@cap", OleDbType.VarChar, .cap & "")
                function_dll.aggiungi_parametro(command, "@citta", OleDbType.VarChar, .citta & "")
                function_dll.aggiungi_parametro(command, "@prov", OleDbType.VarChar, .prov & "")
                function_dll.aggiungi_parametro(command, "@partita_iva", OleDbType.VarChar, .partita_iva & "")
                function_dll.aggiungi_parametro(command, "@codice_fiscale", OleDbType.VarChar, .codice_fiscale & "")
                function_dll.aggiungi_parametro(command, "@dest_denominazione", OleDbType.VarChar, .denominazione_dest & "")
                function_dll.aggiungi_parametro(command, "@dest_indirizzo", OleDbType.VarChar, .indirizzo_dest & "")
                function_dll.aggiungi_parametro(command, "@dest_cap", OleDbType.VarChar, .cap_dest & "")
                function_dll.aggiungi_parametro(command, "@dest_citta", OleDbType.VarChar, .citta_dest & "")
                function_dll.aggiungi_parametro(command, "@dest_prov", OleDbType.VarChar, .prov_dest & "")
                function_dll.aggiungi_parametro(command, "@fk_listino", OleDbType.Integer, .fk_listino)
                function_dll.aggiungi_parametro(command, "@fk_agente", OleDbType.Integer, .fk_agente)
                ' data_documento is bound directly as a date with no IsDate fallback, unlike the
                ' magazzino and due-date dates further down. The header must therefore always
                ' carry a real document date.
                function_dll.aggiungi_parametro(command, "@data_documento", OleDbType.Date, .data_documento)
                function_dll.aggiungi_parametro(command, "@numero_documento", OleDbType.Integer, .numero_documento)
                function_dll.aggiungi_parametro(command, "@lettera", OleDbType.VarChar, .lettera & "")
                function_dll.aggiungi_parametro(command, "@totale_imponibile", OleDbType.Double, .totale_imponibile)
                function_dll.aggiungi_parametro(command, "@totale_iva", OleDbType.Double, .totale_iva)
                function_dll.aggiungi_parametro(command, "@spese_incasso", OleDbType.Double, .spese_incasso)
                function_dll.aggiungi_parametro(command, "@spese_trasporto", OleDbType.Double, .spese_trasporto)
                function_dll.aggiungi_parametro(command, "@bolli", OleDbType.Double, .bolli)
                function_dll.aggiungi_parametro(command, "@totale_documento", OleDbType.Double, .totale_documento)
                function_dll.aggiungi_parametro(command, "@importo_pagato", OleDbType.Double, .importo_pagato)
                ' abbuono and sconto_fattura are bound as text rather than numbers, so whatever
                ' string form the header object holds is stored as-is.
                function_dll.aggiungi_parametro(command, "@abbuono", OleDbType.VarChar, .abbuono & "")
                function_dll.aggiungi_parametro(command, "@residuo_dapagare", OleDbType.Double, .residuo_da_pagare)
                function_dll.aggiungi_parametro(command, "@fk_banca", OleDbType.Integer, .fk_banca)
                function_dll.aggiungi_parametro(command, "@fk_pagamento", OleDbType.Integer, .fk_pagamento)
                function_dll.aggiungi_parametro(command, "@fk_causale", OleDbType.Integer, .fk_causale)
                function_dll.aggiungi_parametro(command, "@fk_trasporto", OleDbType.Integer, .fk_trasporto)
                function_dll.aggiungi_parametro(command, "@fk_porto", OleDbType.Integer, .fk_porto)
                function_dll.aggiungi_parametro(command, "@fk_aspetto", OleDbType.Integer, .fk_aspetto)
                function_dll.aggiungi_parametro(command, "@annotazioni1", OleDbType.VarChar, .annotazioni1 & "")
                function_dll.aggiungi_parametro(command, "@anno", OleDbType.Integer, .anno)
                function_dll.aggiungi_parametro(command, "@sconto_fattura", OleDbType.VarChar, .sconto_fattura & "")
                function_dll.aggiungi_parametro(command, "@totale", OleDbType.Double, .totale)
                function_dll.aggiungi_parametro(command, "@dataora", OleDbType.VarChar, .data_ora & "")
                function_dll.aggiungi_parametro(command, "@tot_colli", OleDbType.Double, .totale_colli)
                function_dll.aggiungi_parametro(command, "@tot_peso", OleDbType.Double, .totale_peso)
                function_dll.aggiungi_parametro(command, "@annotazione_doc", OleDbType.VarChar, .annotazione_documento & "")
                function_dll.aggiungi_parametro(command, "@annotazione_anag", OleDbType.VarChar, .annotazione_anagrafica & "")
                function_dll.aggiungi_parametro(command, "@dati_trasportatore", OleDbType.VarChar, .dati_trasportatore & "")
                function_dll.aggiungi_parametro(command, "@rimorchio", OleDbType.VarChar, .targa_rimorchio & "")
                function_dll.aggiungi_parametro(command, "@motrice", OleDbType.VarChar, .targa_motrice & "")
                ' Boolean fields such as allega, pagato and usa_di map to yes/no columns. The same
                ' pattern is repeated for every flag on the header.
                function_dll.aggiungi_parametro(command, "@allega", OleDbType.Boolean, .allega)
                function_dll.aggiungi_parametro(command, "@fk_registro", OleDbType.Integer, .fk_registro)
                function_dll.aggiungi_parametro(command, "@fk_magazzino", OleDbType.Integer, .fk_magazzino)
                function_dll.aggiungi_parametro(command, "@data_operazione", OleDbType.Date, .data_operazione)
                function_dll.aggiungi_parametro(command, "@pagato", OleDbType.Boolean, .pagato)
                function_dll.aggiungi_parametro(command, "@pspedana", OleDbType.Double, .peso_pedana)
                function_dll.aggiungi_parametro(command, "@posizione", OleDbType.VarChar, .posizione & "")
                function_dll.aggiungi_parametro(command, "@trasbordo", OleDbType.VarChar, .trasbordo & "")
                function_dll.aggiungi_parametro(command, "@usadi", OleDbType.Boolean, .usa_di)
                function_dll.aggiungi_parametro(command, "@nzdst", OleDbType.VarChar, .nazione_destinazione & "")
                function_dll.aggiungi_parametro(command, "@scimp", OleDbType.Boolean, .sconto_importo)
                function_dll.aggiungi_parametro(command, "@ritena", OleDbType.Double, .ritenuta_enasarco)
                function_dll.aggiungi_parametro(command, "@ritacc", OleDbType.Double, .ritenuta_acconto)
                function_dll.aggiungi_parametro(command, "@ritpag", OleDbType.Boolean, .ritenuta_pagata)
                function_dll.aggiungi_parametro(command, "@utile", OleDbType.Double, .utile)
                ' note_ddt, stato_fattura_elettronica and descrizione_fondo are bound as
                ' LongVarChar, the long-text type, so they are not limited to the length of the
                ' VarChar columns.
                function_dll.aggiungi_parametro(command, "@noteddt", OleDbType.LongVarChar, .note_ddt & "")
                function_dll.aggiungi_parametro(command, "@riford", OleDbType.VarChar, .rifordine & "")
                function_dll.aggiungi_parametro(command, "@totsc_1", OleDbType.Double, .totale_sconto)
                function_dll.aggiungi_parametro(command, "@totra_1", OleDbType.Double, .totale_ritenuta_acconto)
                function_dll.aggiungi_parametro(command, "@utileperc", OleDbType.Double, .utile_in_percentuale)
                function_dll.aggiungi_parametro(command, "@totaqc_1", OleDbType.Double, .totale_acquisto)
                function_dll.aggiungi_parametro(command, "@tipofatt", OleDbType.VarChar, .tipo_fatturato & "")
                function_dll.aggiungi_parametro(command, "@nomefe", OleDbType.VarChar, .nome_fattura_elettronica & "")
                function_dll.aggiungi_parametro(command, "@statofe", OleDbType.LongVarChar, .stato_fattura_elettronica & "")
                function_dll.aggiungi_parametro(command, "@utilelist", OleDbType.Double, .utile_listino)
                function_dll.aggiungi_parametro(command, "@utileperclist", OleDbType.Double, .utile_percentuale_listino)
                function_dll.aggiungi_parametro(command, "@totacqlist", OleDbType.Double, .totale_acquisto_listino)
                function_dll.aggiungi_parametro(command, "@utile_cedi", OleDbType.Double, .utile_cedi)
                function_dll.aggiungi_parametro(command, "@attive", OleDbType.Boolean, .solo_attive)
                function_dll.aggiungi_parametro(command, "@passive", OleDbType.Boolean, .solo_passive)
                function_dll.aggiungi_parametro(command, "@annotazionicontratto", OleDbType.VarChar, .annotazione_per_contratto & "")
                function_dll.aggiungi_parametro(command, "@tiporitenuta", OleDbType.VarChar, .tipo_ritenuta & "")
                function_dll.aggiungi_parametro(command, "@percsuimp", OleDbType.Double, .percentuale_imponibile_ritenuta)
                function_dll.aggiungi_parametro(command, "@percaliqtrit", OleDbType.Double, .percentuale_calcolo_aliquota_ritenuta)
                function_dll.aggiungi_parametro(command, "@codcauspag", OleDbType.VarChar, .codice_causale_pagamento_ritenuta & "")
                function_dll.aggiungi_parametro(command, "@tipocassa", OleDbType.VarChar, .tipo_cassa & "")
                function_dll.aggiungi_parametro(command, "@fkivacassa", OleDbType.Integer, .fk_ivacassa)
                function_dll.aggiungi_parametro(command, "@rifammcassa", OleDbType.VarChar, .rif_normativo_cassa & "")
                function_dll.aggiungi_parametro(command, "@perciva_1", OleDbType.Double, .percentuale_iva_cassa)
                function_dll.aggiungi_parametro(command, "@codiva_1", OleDbType.VarChar, .codiva_cassa & "")
                function_dll.aggiungi_parametro(command, "@perccassa", OleDbType.Double, .percentuale_cassa)
                function_dll.aggiungi_parametro(command, "@percenasarco", OleDbType.Double, .percentuale_enasarco)
                function_dll.aggiungi_parametro(command, "@totaleenasarco", OleDbType.Double, .totale_enasarco)
                ' These fields link the header to a deferred invoice by id and year. A default of
                ' 0 simply stores 0, because no existence check is made here.
                function_dll.aggiungi_parametro(command, "@fktestatafd", OleDbType.Integer, .fk_testatata_fattura_differita)
                function_dll.aggiungi_parametro(command, "@annofd", OleDbType.Integer, .anno_fatturadifferita)
                function_dll.aggiungi_parametro(command, "@contattitel", OleDbType.VarChar, .contatti_telefonici & "")
                function_dll.aggiungi_parametro(command, "@fktrasp", OleDbType.Integer, .fk_trasportatore)
                function_dll.aggiungi_parametro(command, "@dstrasp", OleDbType.VarChar, .denominazione_trasportatore & "")
                function_dll.aggiungi_parametro(command, "@totalepedane", OleDbType.Double, .totale_pedane)
                function_dll.aggiungi_parametro(command, "@pedanedate1", OleDbType.Double, .pedane_date)
                function_dll.aggiungi_parametro(command, "@pedanerese1", OleDbType.Double, .pedane_rese)
                function_dll.aggiungi_parametro(command, "@fkfondoprov", OleDbType.Integer, .fk_fondo_provenienza)
                function_dll.aggiungi_parametro(command, "@dsfondoprov", OleDbType.LongVarChar, .descrizione_fondo & "")
                ' blocca_eliminazione_magazzino is the last parameter, matching the last column of
                ' the INSERT. Any new header column must be inserted at the matching position and
                ' not simply appended here.
                function_dll.aggiungi_parametro(command, "@blmag", OleDbType.Boolean, .blocca_eliminazione_magazzino)
            End With

            command.CommandText = query
            ' OleDbCommand refuses to execute while its connection has a pending local transaction
            ' unless Transaction is set to that transaction, so each command is bound before
            ' ExecuteNonQuery.
            command.Transaction = transazione
            ' If the INSERT fails, for example on a duplicate key or a type mismatch, the
            ' exception jumps to the Catch, which rolls back and returns False.
            command.ExecuteNonQuery()
            command.Dispose()
            command = Nothing

            ' Lines are written only after the header INSERT succeeded. Each line gets its own new
            ' command, so parameters from the previous line cannot carry over into the positional
            ' binding.
            For i As Integer = 0 To objrighe.Count - 1
                command = New OleDbCommand
                command.Connection = accessdb
                command.Transaction = transazione
                ' The SQL text is rebuilt on every pass. Its column order must match the sequence
                ' of aggiungi_parametro calls that follows, because binding is positional.
                query = "INSERT INTO righe_documenti (id_riga,fk_testata,codice_articolo,descrizione_articolo,um,qta,prezzo_netto,sconto,importo_netto,iva,importo_ivato,fk_articolo,anno,codlotto,peso_lordo,fk_tipoimballo,descrizione_imballo,colli,peso_netto,fk_iva,cod_iva,descrizione_iva,imposta,fk_recipiente,annota,annata,fkregistro,fknomeclatore,fklottoconf,pedane,colli1,contcolli,pzacq,utile_rigo,note_rigo,pzord,utileperc_rigo,impnettoacq,tipofatt1,psntcas,pslrdcas,pos1,targa1,rigoddt,testataddt,annoddt,ltrec,prezzo_ivato,lottorec1) VALUES (@id_riga,@fk_testata,@codice_articolo,@descrizione_articolo,@um,@qta,@prezzo_netto,@sconto,@importo_netto,@iva,@importo_ivato,@fk_articolo,@anno,@codlotto,@peso_lordo,@fk_tipoimballo,@descrizione_imballo,@colli,@peso_netto,@fk_iva,@cod_iva,@descrizione_iva,@imposta,@fk_recipiente,@annota,@annata,@fkregistro,@fknomeclatore,@fklottoconf,@pedane,@colli1,contcolli,@pzacq,@utile_rigo,@note_rigo,@pzord,@utileperc_rigo,@impnettoacq,@tipofatt1,@psntcas,@pslrdcas,@pos1,@targa1,@rigoddt,@testataddt,@annoddt,@ltrec,@prezzo_ivato,@lottorec1)"

                ' Each line must carry a real id. One line with -1 stops the method even if
                ' earlier lines were already inserted, and none of them is committed.
                If objrighe(i).id_riga = -1 Then
                    MsgBox("Errore contatore record", MsgBoxStyle.Critical, "DrateZo")
                    transazione = Nothing
                    accessdb.Close()
                    accessdb = Nothing
                    variabile_ritorno = False
                    Return False
                End If
                ' Each line's id and anno pair is checked the same way as the header's. A False
                ' result abandons the document part-way through the loop without committing.
                If function_dll.verifica_id("righe_documenti", "id_riga", "anno", objrighe(i).id_riga, objrighe(i).anno, accessdb, transazione) = False Then
                    MsgBox("Indice già inserito", MsgBoxStyle.Critical, "DrateZo")
                    transazione = Nothing
                    accessdb.Close()
                    accessdb = Nothing
                    variabile_ritorno = False
                    Return False
                End If
                ' fk_testata comes from the line object itself, not from the header written above.
                ' The caller must set it to the header's id_testata, otherwise the lines point at
                ' another document.
                function_dll.aggiungi_parametro(command, "@id_riga", OleDbType.Integer, objrighe(i).id_riga)
                function_dll.aggiungi_parametro(command, "@fk_testata", OleDbType.Integer, objrighe(i).fk_testata)
                function_dll.aggiungi_parametro(command, "@codice_articolo", OleDbType.VarChar, objrighe(i).codice_articolo & "")
                function_dll.aggiungi_parametro(command, "@descrizione_articolo", OleDbType.VarChar, objrighe(i).descrizione_articolo & "")
                function_dll.aggiungi_parametro(command, "@um", OleDbType.VarChar, objrighe(i).um & "")
                function_dll.aggiungi_parametro(command, "@qta", OleDbType.Double, objrighe(i).qta)
                function_dll.aggiungi_parametro(command, "@prezzo_netto", OleDbType.Double, objrighe(i).prezzo_netto)
                function_dll.aggiungi_parametro(command, "@sconto", OleDbType.VarChar, objrighe(i).sconto & "")
                function_dll.aggiungi_parametro(command, "@importo_netto", OleDbType.Double, objrighe(i).importo_netto)
                function_dll.aggiungi_parametro(command, "@iva", OleDbType.Double, objrighe(i).iva)
                function_dll.aggiungi_parametro(command, "@importo_ivato", OleDbType.Double, objrighe(i).importo_ivato)
                ' fk_articolo is bound as text on the lines while the magazzino update binds its
                ' own fk_articolo as an integer, so the two columns are fed with different types.
                function_dll.aggiungi_parametro(command, "@fk_articolo", OleDbType.VarChar, objrighe(i).fk_articolo)
                function_dll.aggiungi_parametro(command, "@anno", OleDbType.Integer, objrighe(i).anno)
                function_dll.aggiungi_parametro(command, "@codlotto", OleDbType.VarChar, objrighe(i).codice_lotto & "")
                function_dll.aggiungi_parametro(command, "@peso_lordo", OleDbType.Double, objrighe(i).peso_lordo)
                function_dll.aggiungi_parametro(command, "@fk_tipoimballo", OleDbType.Integer, objrighe(i).fk_imballo)
                function_dll.aggiungi_parametro(command, "@descrizione_imballo", OleDbType.VarChar, objrighe(i).descrizione_imballo & "")
                function_dll.aggiungi_parametro(command, "@colli", OleDbType.Double, objrighe(i).colli)
                function_dll.aggiungi_parametro(command, "@peso_netto", OleDbType.Double, objrighe(i).peso_netto)
                function_dll.aggiungi_parametro(command, "@fk_iva", OleDbType.Integer, objrighe(i).fk_iva)
                function_dll.aggiungi_parametro(command, "@cod_iva", OleDbType.VarChar, objrighe(i).codice_iva & "")
                function_dll.aggiungi_parametro(command, "@descrizione_iva", OleDbType.VarChar, objrighe(i).descrizione_iva & "")
                function_dll.aggiungi_parametro(command, "@imposta", OleDbType.Double, objrighe(i).imposta)
                function_dll.aggiungi_parametro(command, "@fk_recipiente", OleDbType.Integer, objrighe(i).fk_recipiente)
                function_dll.aggiungi_parametro(command, "@annota", OleDbType.Boolean, objrighe(i).note)
                function_dll.aggiungi_parametro(command, "@annata", OleDbType.VarChar, objrighe(i).annata & "")
                function_dll.aggiungi_parametro(command, "@fkregistro", OleDbType.Integer, objrighe(i).fkregistro)
                function_dll.aggiungi_parametro(command, "@fknomeclatore", OleDbType.Integer, objrighe(i).fk_nomeclatore)
                function_dll.aggiungi_parametro(command, "@fklottoconf", OleDbType.Integer, objrighe(i).fk_lotto_confezionato)
                function_dll.aggiungi_parametro(command, "@pedane", OleDbType.Double, objrighe(i).pedane)
                function_dll.aggiungi_parametro(command, "@colli1", OleDbType.Double, objrighe(i).colli1)
                function_dll.aggiungi_parametro(command, "@contcolli", OleDbType.Boolean, objrighe(i).conteggio_acolli)
                function_dll.aggiungi_parametro(command, "@pzacq", OleDbType.Double, objrighe(i).prezzo_acquisto)
                function_dll.aggiungi_parametro(command, "@utile_rigo", OleDbType.Double, objrighe(i).utile_rigo)
                function_dll.aggiungi_parametro(command, "@note_rigo", OleDbType.VarChar, objrighe(i).note_rigo & "")
                function_dll.aggiungi_parametro(command, "@pzord", OleDbType.Double, objrighe(i).prezzo_ordine)
                function_dll.aggiungi_parametro(command, "@utileperc_rigo", OleDbType.Double, objrighe(i).utile_percentuale)
                function_dll.aggiungi_parametro(command, "@impnettoacq", OleDbType.Double, objrighe(i).importo_netto_acquisto)
                function_dll.aggiungi_parametro(command, "@tipofatt1", OleDbType.VarChar, objrighe(i).tipo_fatturato & "")
                function_dll.aggiungi_parametro(command, "@psntcas", OleDbType.Double, objrighe(i).peso_netto_cassetta)
                function_dll.aggiungi_parametro(command, "@pslrdcas", OleDbType.Double, objrighe(i).peso_lordo_cassetta)
                function_dll.aggiungi_parametro(command, "@pos1", OleDbType.VarChar, objrighe(i).posizione & "")
                function_dll.aggiungi_parametro(command, "@targa1", OleDbType.VarChar, objrighe(i).targa & "")
                ' rigo_ddt, testata_ddt and anno_ddt store the reference from this line back to a
                ' source transport-document line. They are copied exactly as the caller supplies
                ' them.
                function_dll.aggiungi_parametro(command, "@rigoddt", OleDbType.Integer, objrighe(i).rigo_ddt)
                function_dll.aggiungi_parametro(command, "@testataddt", OleDbType.Integer, objrighe(i).testata_ddt)
                function_dll.aggiungi_parametro(command, "@annoddt", OleDbType.Integer, objrighe(i).anno_ddt)
                function_dll.aggiungi_parametro(command, "@ltrec", OleDbType.VarChar, objrighe(i).id_lotto_recipiente & "")
                function_dll.aggiungi_parametro(command, "@prezzo_ivato", OleDbType.Double, objrighe(i).prezzo_ivato)
                function_dll.aggiungi_parametro(command, "@lottorec1", OleDbType.VarChar, objrighe(i).lottorec & "")

                ' The command text is assigned after all parameters are added. The order of these
                ' two steps does not matter for OleDb, because binding happens when the command
                ' executes.
                command.CommandText = query
                command.Transaction = transazione
                command.ExecuteNonQuery()
                ' The command is disposed on each pass before a new one is created, so each line
                ' holds no resources beyond its own iteration.
                command.Dispose()
                command = Nothing
            Next

            ' VAT summary rows carry no id column, so no -1 check and no verifica_id check are
            ' made. Every entry in objriepiva is inserted as given, and duplicates in the list
            ' produce duplicate rows.
            For i As Integer = 0 To objriepiva.Count - 1
                command = New OleDbCommand
                command.Connection = accessdb
                command.Transaction = transazione
                ' The summary is linked to the document only through fk_testata and anno, both
                ' taken from each summary object.
                query = "INSERT INTO riepilogo_iva_documenti (fk_testata,fk_iva,codice_iva,descrizione_iva,iva,totale_imponibile,totale_imposta,anno) VALUES (@fk_testata,@fk_iva,@codice_iva,@descrizione_iva,@iva,@totale_imponibile,@totale_imposta,@anno)"

                function_dll.aggiungi_parametro(command, "@fk_testata", OleDbType.Integer, objriepiva(i).fk_testata)
                function_dll.aggiungi_parametro(command, "@fk_iva", OleDbType.Integer, objriepiva(i).fk_iva)
                ' codice_iva is passed without the empty-string concatenation used for other text
                ' fields, so a Nothing value goes to aggiungi_parametro unchanged.
                function_dll.aggiungi_parametro(command, "@codice_iva", OleDbType.VarChar, objriepiva(i).codice_iva)
                function_dll.aggiungi_parametro(command, "@descrizione_iva", OleDbType.VarChar, objriepiva(i).descrizione_iva & "")
                function_dll.aggiungi_parametro(command, "@iva", OleDbType.Double, objriepiva(i).iva)
                function_dll.aggiungi_parametro(command, "@totale_imponibile", OleDbType.Double, objriepiva(i).totale_imponibile)
                function_dll.aggiungi_parametro(command, "@totale_imposta", OleDbType.Double, objriepiva(i).totale_imposta)
                function_dll.aggiungi_parametro(command, "@anno", OleDbType.Integer, objriepiva(i).anno)

                command.CommandText = query
                command.Transaction = transazione
                command.ExecuteNonQuery()
                command.Dispose()
                command = Nothing
            Next

            ' Existing magazzino movements are updated, not inserted. Every column is overwritten
            ' with the values in the supplied object, so the caller must pass fully loaded
            ' movement records and not partial ones.
            For i As Integer = 0 To objmag.Count - 1
                'fare update dei records associati ai righi movimenticandidati
                command = New OleDbCommand
                ' The transaction is attached later, just before execution. What matters is that
                ' it is set before ExecuteNonQuery runs.
                command.Connection = accessdb

                ' The SET list writes every column from the object and then sets
                ' bloccaeliminazione to true as a literal. Each movement used for the document is
                ' therefore flagged as blocked from deletion, with no parameter involved. The
                ' WHERE clause matches on both id_magazzino and anno.
                query = "UPDATE magazzino SET fk_anagrafica=@fk_anagrafica,denominazione_anagrafica=@denominazione_anagrafica,codice_anagrafica=@codice_anagrafica,fk_articolo=@fk_articolo,codice_articolo=@codice_articolo,descrizione_articolo=@descrizione_articolo,um=@um,carico=@carico,scarico=@scarico,prezzo_netto=@prezzo_netto,iva=@iva,causale_documento=@causale_documento,fk_testata_documento=@fk_testata_documento,fk_rigo_documento=@fk_rigo_documento,data=@data,anno=@anno,fk_listino=@fk_listino,annotazione=@annotazione,fk_magazzino=@fk_magazzino,cod_lotto=@cod_lotto,fk_catsian=@fk_catsian,fk_orsian=@fk_orsian,fk_orspecsian=@fk_orspecsian,ps=@ps,ef=@ef,bio=@bio,fk_cultivar=@fk_cultivar,fk_registro=@fk_registro,fk_recipiente=@fk_recipiente,annata=@annata,lotto_carico=@lotto_carico,data_operazione=@data_operazione,fk_recdest=@fk_recdest,fk_magdest=@fk_magdest,fk_nomeclatore=@fk_nomeclatore,id_operazione_precedente=@id_operazione_precedente,fk_lotto_confezionato=@fk_lotto_confezionato,nop=@nop,fkcommittente=@fkcommittente,ndoc=@ndoc,fk_lotto_confezionamento_dest=@fk_lotto_confezionamento_dest,nopsian=@nopsian,ctz=@ctz,incvz=@incvz,fktipodoc=@fktipodoc,codice_committente=@codice_committente,denominazione_committente=@denominazione_committente,ivato=@ivato,pagato=@pagato,fatturato=@fatturato,fkfd=@fkfd,molite=@molite,idltrec=@idltrec,idltrecdest=@idltrecdest,fkimballo=@fkimballo,collic=@collic,collis=@collis,pdne=@pdne,collitot=@collitot,fkivart=@fkivart,poszn=@poszn,targa=@targa,bilancia=@bilancia,contatorebilancia=@contatorebilancia,autofattura1=@autofattura1,fattura1=@fattura1,dataraccolta=@dataraccolta,qtamol=@qtamol,qtadamol=@qtadamol,qtaolio=@qtaolio,qtasansa=@qtasansa,qtaacqua=@qtaacqua,fklinea=@fklinea,idop_causale=@idop_causale,resa_olio_1=@resa_olio_1,resa_sansa_1=@resa_sansa_1,resa_acqua_1=@resa_acqua_1,idtracciamol=@idtracciamol,bloccaeliminazione=true WHERE id_magazzino=@id_magazzino AND anno=@anno"

                function_dll.aggiungi_parametro(command, "@fk_anagrafica", OleDbType.Integer, objmag(i).fk_anagrafica)
                function_dll.aggiungi_parametro(command, "@denominazione_anagrafica", OleDbType.VarChar, objmag(i).denominazione_anagrafica & "")
                function_dll.aggiungi_parametro(command, "@codice_anagrafica", OleDbType.VarChar, objmag(i).codice_anagrafica & "")
                function_dll.aggiungi_parametro(command, "@fk_articolo", OleDbType.Integer, objmag(i).fk_articolo)
                function_dll.aggiungi_parametro(command, "@codice_articolo", OleDbType.VarChar, objmag(i).codice_articolo & "")
                function_dll.aggiungi_parametro(command, "@descrizione_articolo", OleDbType.VarChar, objmag(i).descrizione_articolo & "")
                function_dll.aggiungi_parametro(command, "@um", OleDbType.VarChar, objmag(i).um & "")
                function_dll.aggiungi_parametro(command, "@carico", OleDbType.Double, objmag(i).carico)
                function_dll.aggiungi_parametro(command, "@scarico", OleDbType.Double, objmag(i).scarico)
                function_dll.aggiungi_parametro(command, "@prezzo_netto", OleDbType.Double, objmag(i).prezzo_netto)
                function_dll.aggiungi_parametro(command, "@iva", OleDbType.Double, objmag(i).iva)
                function_dll.aggiungi_parametro(command, "@causale_documento", OleDbType.VarChar, objmag(i).causale_documento & "")
                ' fk_testata_documento and fk_rigo_documento are how a movement points at the
                ' document and line it now belongs to. Their values come from the movement
                ' objects, so the caller must fill them in beforehand.
                function_dll.aggiungi_parametro(command, "@fk_testata_documento", OleDbType.Integer, objmag(i).fk_testata_documento)
                function_dll.aggiungi_parametro(command, "@fk_rigo_documento", OleDbType.Integer, objmag(i).fk_rigo_documento)
                ' When data_documento is not something IsDate accepts, for example Nothing or an
                ' empty string, the column is set to NULL. A valid date is bound as a Date.
                If IsDate(objmag(i).data_documento) = True Then
                    function_dll.aggiungi_parametro(command, "@data", OleDbType.Date, objmag(i).data_documento)
                Else
                    ' AddWithValue with DBNull.Value still adds a parameter at this position, so
                    ' the positional count stays the same in both branches.
                    command.Parameters.AddWithValue("@data", DBNull.Value)
                End If
                ' This is the first of two @anno parameters. OleDb ignores parameter names, so the
                ' SET anno=@anno placeholder and the WHERE anno=@anno placeholder each need their
                ' own entry in the same order as in the SQL.
                function_dll.aggiungi_parametro(command, "@anno", OleDbType.Integer, objmag(i).anno)
                function_dll.aggiungi_parametro(command, "@fk_listino", OleDbType.Integer, objmag(i).fk_listino)
                function_dll.aggiungi_parametro(command, "@annotazione", OleDbType.VarChar, objmag(i).annotazioni & "")
                function_dll.aggiungi_parametro(command, "@fk_magazzino", OleDbType.Integer, objmag(i).fk_magazzino)
                function_dll.aggiungi_parametro(command, "@cod_lotto", OleDbType.VarChar, objmag(i).codice_lotto & "")
                function_dll.aggiungi_parametro(command, "@fk_catsian", OleDbType.Integer, objmag(i).fk_categoria_sian)
                function_dll.aggiungi_parametro(command, "@fk_orsian", OleDbType.Integer, objmag(i).fk_origine_sian)
                function_dll.aggiungi_parametro(command, "@fk_orspecsian", OleDbType.VarChar, objmag(i).descrizione_origine_specifica_sian & "")
                function_dll.aggiungi_parametro(command, "@ps", OleDbType.Boolean, objmag(i).prima_spremitura)
                function_dll.aggiungi_parametro(command, "@ef", OleDbType.Boolean, objmag(i).estratto_freddo)
                function_dll.aggiungi_parametro(command, "@bio", OleDbType.Boolean, objmag(i).biologico)
                function_dll.aggiungi_parametro(command, "@fk_cultivar", OleDbType.Integer, objmag(i).fk_cultivar)
                function_dll.aggiungi_parametro(command, "@fk_registro", OleDbType.Integer, objmag(i).fk_registro)
                function_dll.aggiungi_parametro(command, "@fk_recipiente", OleDbType.Integer, objmag(i).fk_recipiente)
                function_dll.aggiungi_parametro(command, "@annata", OleDbType.VarChar, objmag(i).annata & "")
                function_dll.aggiungi_parametro(command, "@lotto_carico", OleDbType.VarChar, objmag(i).lotto_carico & "")
                ' data_operazione is bound without an IsDate fallback, unlike data and
                ' dataraccolta, so every movement must carry a usable operation date.
                function_dll.aggiungi_parametro(command, "@data_operazione", OleDbType.Date, objmag(i).data_operazione)
                function_dll.aggiungi_parametro(command, "@fk_recdest", OleDbType.Integer, objmag(i).fk_rec_destinazione)
                function_dll.aggiungi_parametro(command, "@fk_magdest", OleDbType.Integer, objmag(i).fk_idmagazzino_destinazione)
                function_dll.aggiungi_parametro(command, "@fk_nomeclatore", OleDbType.Integer, objmag(i).fk_nomeclatore)
                function_dll.aggiungi_parametro(command, "@id_operazione_precedente", OleDbType.Integer, objmag(i).id_operazione_precedente)
                function_dll.aggiungi_parametro(command, "@fk_lotto_confezionato", OleDbType.Integer, objmag(i).fk_lotto_confezionato)
                function_dll.aggiungi_parametro(command, "@nop", OleDbType.Integer, objmag(i).numero_operazione)
                function_dll.aggiungi_parametro(command, "@fkcommittente", OleDbType.Integer, objmag(i).fkcommittente)
                function_dll.aggiungi_parametro(command, "@ndoc", OleDbType.VarChar, objmag(i).numero_documento & "")
                function_dll.aggiungi_parametro(command, "@fk_lotto_confezionamento_dest", OleDbType.Integer, objmag(i).fk_lotto_confezionamento_destinazione)
                function_dll.aggiungi_parametro(command, "@nopsian", OleDbType.Integer, objmag(i).numero_operazioni_sian)
                function_dll.aggiungi_parametro(command, "@ctz", OleDbType.Boolean, objmag(i).conto_terzi)
                function_dll.aggiungi_parametro(command, "@incvz", OleDbType.Boolean, objmag(i).in_conversione)
                function_dll.aggiungi_parametro(command, "@fktipodoc", OleDbType.Integer, objmag(i).fk_tipodocumento)
                function_dll.aggiungi_parametro(command, "@codice_committente", OleDbType.VarChar, objmag(i).codice_committente & "")
                function_dll.aggiungi_parametro(command, "@denominazione_committente", OleDbType.VarChar, objmag(i).denominazione_committente & "")
                function_dll.aggiungi_parametro(command, "@ivato", OleDbType.Boolean, objmag(i).prezzo_ivato)
                function_dll.aggiungi_parametro(command, "@pagato", OleDbType.Boolean, objmag(i).pagato)
                function_dll.aggiungi_parametro(command, "@fatturato", OleDbType.Boolean, objmag(i).fatturato)
                function_dll.aggiungi_parametro(command, "@fkfd", OleDbType.Integer, objmag(i).fkfondo)
                function_dll.aggiungi_parametro(command, "@molite", OleDbType.Boolean, objmag(i).molite)
                function_dll.aggiungi_parametro(command, "@idltrec", OleDbType.VarChar, objmag(i).idlottorec & "")
                function_dll.aggiungi_parametro(command, "@idltrecdest", OleDbType.VarChar, objmag(i).idlottorecdest & "")
                function_dll.aggiungi_parametro(command, "@fkimballo", OleDbType.Integer, objmag(i).fkimballo)
                function_dll.aggiungi_parametro(command, "@collic", OleDbType.Double, objmag(i).colli_carico)
                function_dll.aggiungi_parametro(command, "@collis", OleDbType.Double, objmag(i).colli_scarico)
                ' pedane is bound as an integer here, while the document lines bind their own
                ' pedane as a double, so a fractional value in the movement object is not stored
                ' as a fraction.
                function_dll.aggiungi_parametro(command, "@pdne", OleDbType.Integer, objmag(i).pedane)
                function_dll.aggiungi_parametro(command, "@collitot", OleDbType.Double, objmag(i).colli_totali)
                function_dll.aggiungi_parametro(command, "@fkivart", OleDbType.Integer, objmag(i).fk_iva)
                function_dll.aggiungi_parametro(command, "@poszn", OleDbType.VarChar, objmag(i).posizione & "")
                function_dll.aggiungi_parametro(command, "@targa", OleDbType.VarChar, objmag(i).targa & "")
                function_dll.aggiungi_parametro(command, "@bilancia", OleDbType.VarChar, objmag(i).bilancia & "")
                function_dll.aggiungi_parametro(command, "@contatorebilancia", OleDbType.Integer, objmag(i).numero_bilancia)
                function_dll.aggiungi_parametro(command, "@autofattura1", OleDbType.Boolean, objmag(i).autofattura)
                function_dll.aggiungi_parametro(command, "@fattura1", OleDbType.Boolean, objmag(i).fattura)
                ' This is the same NULL fallback as for data. A harvest date that IsDate does not
                ' accept is stored as NULL instead of raising an error.
                If IsDate(objmag(i).data_raccolta) = True Then
                    function_dll.aggiungi_parametro(command, "@dataraccolta", OleDbType.Date, objmag(i).data_raccolta)
                Else
                    command.Parameters.AddWithValue("@dataraccolta", DBNull.Value)
                End If
                function_dll.aggiungi_parametro(command, "@qtamol", OleDbType.Double, objmag(i).qta_molita)
                function_dll.aggiungi_parametro(command, "@qtadamol", OleDbType.Double, objmag(i).qta_da_molire)
                function_dll.aggiungi_parametro(command, "@qtaolio", OleDbType.Double, objmag(i).qta_olio)
                function_dll.aggiungi_parametro(command, "@qtasansa", OleDbType.Double, objmag(i).qta_sansa)
                function_dll.aggiungi_parametro(command, "@qtaacqua", OleDbType.Double, objmag(i).qta_acqua)
                function_dll.aggiungi_parametro(command, "@fklinea", OleDbType.Integer, objmag(i).fk_linea_lavorazione)
                function_dll.aggiungi_parametro(command, "@idop_causale", OleDbType.Integer, objmag(i).cod_operazione_causale)
                function_dll.aggiungi_parametro(command, "@resa_olio_1", OleDbType.Double, objmag(i).resa_olio)
                function_dll.aggiungi_parametro(command, "@resa_sansa_1", OleDbType.Double, objmag(i).resa_sansa)
                function_dll.aggiungi_parametro(command, "@resa_acqua_1", OleDbType.Double, objmag(i).resa_acqua)
                function_dll.aggiungi_parametro(command, "@idtracciamol", OleDbType.Integer, objmag(i).id_traccia_molitura)
                ' The two WHERE parameters come last because their placeholders are the last two
                ' in the UPDATE text. id_magazzino selects the row and the second @anno restricts
                ' it to the same year.
                function_dll.aggiungi_parametro(command, "@id_magazzino", OleDbType.Integer, objmag(i).id_magazzino)
                function_dll.aggiungi_parametro(command, "@anno", OleDbType.Integer, objmag(i).anno)

                command.CommandText = query
                command.Transaction = transazione
                ' A movement whose id and year match no row updates nothing. The affected-row
                ' count is ignored, so that case passes silently and the method can still return
                ' True.
                command.ExecuteNonQuery()
                command.Dispose()
                command = Nothing
            Next
            ' The document-type counter is advanced only when disattiva_numerazione is False. With
            ' numbering disabled, tipi_documenti is left untouched.
            If objtipodoc.disattiva_numerazione = False Then
                command = New OleDbCommand
                command.Connection = accessdb
                ' numero is set to the document number carried in the document-type object, not
                ' incremented in SQL. The caller must already have placed the next number in
                ' numero_documento.
                query = "UPDATE tipi_documenti SET numero=@numero"
                query &= " WHERE id_tipodoc=@id_tipodoc"
                With objtipodoc
                    function_dll.aggiungi_parametro(command, "@numero", OleDbType.Integer, .numero_documento)
                    ' A positive contatore_documento_numero redirects the counter update to
                    ' another document-type row. For example, with contatore_documento_numero = 5
                    ' and id_tipodocumento = 2, row 5 gets the new number, and with
                    ' contatore_documento_numero = 0, row 2 does.
                    If .contatore_documento_numero > 0 Then
                        function_dll.aggiungi_parametro(command, "@id_tipodoc", OleDbType.Integer, .contatore_documento_numero)
                    Else
                        function_dll.aggiungi_parametro(command, "@id_tipodoc", OleDbType.Integer, .id_tipodocumento)
                    End If
                End With

                command.CommandText = query
                command.Transaction = transazione
                ' The WHERE clause has no year condition, so the number is written to the selected
                ' type row no matter which anno the document belongs to.
                command.ExecuteNonQuery()
                command = Nothing
            End If

            'riepilogo_scadenza_pagamento_documenti
            If IsNothing(objlist) = False Then

                ' Due dates are processed only when objlist is not Nothing. An empty list and a
                ' Nothing list both leave the table unchanged.
                For i As Integer = 0 To objlist.Count - 1
                    command = New OleDbCommand
                    command.Connection = accessdb
                    ' The SQL is rebuilt each iteration. Its VALUES order must match the parameter
                    ' sequence below.
                    query = "INSERT INTO riepilogo_scadenza_pagamento_documenti (id_riepilogo,fk_testata,fk_tipopag,scadenza,importo,anno,saldata,commento,fksogg,fkbanca,entrate,uscite,causalepag,acconto,dtinc,ftsdi,posz1,fkcauspag,assn) VALUES (@id_riepilogo,@fk_testata,@fk_tipopag,@scadenza,@importo,@anno,@saldata,@commento,@fksogg,@fkbanca,@entrate,@uscite,@causalepag,@acconto,@dtinc,@ftsdi,@posz1,@fkcauspag,@assn)"
                    ' A due-date entry with id -1 stops everything. The header, lines, summaries
                    ' and movement updates already executed are not committed.
                    If objlist(i).id_riepilogo_scadenza = -1 Then
                        MsgBox("Errore contatore record", MsgBoxStyle.Critical, "DrateZo")
                        transazione = Nothing
                        accessdb.Close()
                        accessdb = Nothing
                        variabile_ritorno = False
                        Return False
                    End If
                    ' The due-date id and anno pair is checked like the header and line ids. A
                    ' False result ends the method with a message and no commit.
                    If function_dll.verifica_id("riepilogo_scadenza_pagamento_documenti", "id_riepilogo", "anno", objlist(i).id_riepilogo_scadenza, objlist(i).anno, accessdb, transazione) = False Then
                        MsgBox("Indice già inserito", MsgBoxStyle.Critical, "DrateZo")
                        transazione = Nothing
                        accessdb.Close()
                        accessdb = Nothing
                        variabile_ritorno = False
                        Return False
                    End If

                    function_dll.aggiungi_parametro(command, "@id_riepilogo", OleDbType.Integer, objlist(i).id_riepilogo_scadenza)
                    ' fk_testata again comes from each due-date object, so the caller must have
                    ' set it to the new header's id.
                    function_dll.aggiungi_parametro(command, "@fk_testata", OleDbType.Integer, objlist(i).fk_testata)
                    function_dll.aggiungi_parametro(command, "@fk_tipopag", OleDbType.Integer, objlist(i).fk_idtipopagamento)
                    ' scadenza is always bound as a date, while data_incasso below gets the IsDate
                    ' and NULL fallback. A missing due date is not handled here.
                    function_dll.aggiungi_parametro(command, "@scadenza", OleDbType.Date, objlist(i).scadenza)
                    function_dll.aggiungi_parametro(command, "@importo", OleDbType.Double, objlist(i).importo)
                    function_dll.aggiungi_parametro(command, "@anno", OleDbType.Integer, objlist(i).anno)
                    function_dll.aggiungi_parametro(command, "@saldata", OleDbType.Boolean, objlist(i).saldata)
                    function_dll.aggiungi_parametro(command, "@commento", OleDbType.VarChar, objlist(i).annotazione & "")
                    function_dll.aggiungi_parametro(command, "@fksogg", OleDbType.Integer, objlist(i).fk_soggetto)
                    function_dll.aggiungi_parametro(command, "@fkbanca", OleDbType.Integer, objlist(i).fkbanca)
                    function_dll.aggiungi_parametro(command, "@entrate", OleDbType.Double, objlist(i).entrate)
                    function_dll.aggiungi_parametro(command, "@uscite", OleDbType.Double, objlist(i).uscite)
                    function_dll.aggiungi_parametro(command, "@causalepag", OleDbType.VarChar, objlist(i).causale_pagamento & "")
                    function_dll.aggiungi_parametro(command, "@acconto", OleDbType.Double, objlist(i).acconto)
                    ' An unpaid entry typically has no collection date. When IsDate rejects
                    ' data_incasso, NULL is stored, and a parameter is still added so the
                    ' positional binding stays aligned.
                    If IsDate(objlist(i).data_incasso) = True Then
                        function_dll.aggiungi_parametro(command, "@dtinc", OleDbType.Date, objlist(i).data_incasso)
                    Else
                        command.Parameters.AddWithValue("@dtinc", DBNull.Value)
                    End If
                    function_dll.aggiungi_parametro(command, "@ftsdi", OleDbType.VarChar, objlist(i).fattura_sdi & "")
                    ' posizione is bound as LongVarChar here, while the header and lines bind
                    ' their posizione as VarChar.
                    function_dll.aggiungi_parametro(command, "@posz1", OleDbType.LongVarChar, objlist(i).posizione & "")
                    function_dll.aggiungi_parametro(command, "@fkcauspag", OleDbType.Integer, objlist(i).fk_causale_pagamento)
                    function_dll.aggiungi_parametro(command, "@assn", OleDbType.VarChar, objlist(i).assegno_numero & "")

                    command.CommandText = query
                    command.Transaction = transazione
                    ' A failure on any due date, for example a constraint error, jumps to the
                    ' Catch and undoes the whole document.
                    command.ExecuteNonQuery()
                    command = Nothing
                Next

            End If

            ' Commit is reached only when every previous step succeeded. This is the single point
            ' where the header, lines, summaries, movement updates, counter and due dates become
            ' permanent together.
            transazione.Commit()
            transazione.Dispose()
            transazione = Nothing
            accessdb.Close()
            ' The connection is closed and disposed on the success path, so nothing from this call
            ' stays open after it returns.
            accessdb.Dispose()
            accessdb = Nothing
            ' This is the only assignment of True. Every other path leaves the result False.
            variabile_ritorno = True

        Catch ex As Exception
            ' Any exception raised after BeginTransaction, including one from a Nothing list or
            ' object, is shown to the user as its message text and not rethrown.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            ' The rollback undoes every statement run on this transaction, so a document that
            ' fails at any step leaves none of its writes in the database.
            transazione.Rollback()
            transazione.Dispose()
            transazione = Nothing
            accessdb.Close()
            accessdb.Dispose()
            accessdb = Nothing
            variabile_ritorno = False
        End Try
        ' This single return serves both the success path and the Catch path, while the validation
        ' stops return False directly from inside the Try.
        Return variabile_ritorno
    End Function

End Class
