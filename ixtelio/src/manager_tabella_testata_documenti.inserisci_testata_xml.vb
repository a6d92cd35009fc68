' Writes one document into the database through the caller's connection and transaction. It first
' makes sure a registry row exists for the document's VAT number, creating one and its id if
' needed. It then inserts the header, each item row, each VAT summary row and, when nuovoid is
' False, each payment schedule row. The header passes id_testata and anno down to the child rows,
' and the registry id passes into the header and the schedule rows. The method returns True only
' when every insert has run; otherwise it shows a message box and returns False, leaving commit or
' rollback of trn to the caller.
Imports System.Data.OleDb

Partial Public Class manager_tabella_testata_documenti


    'INSERISCI TESTATA XML
    Private Function inserisci_testata_xml(ByVal obj As tabella_testata_documenti, ByVal objrigo As List(Of tabella_righe_documenti), ByVal objri As List(Of tabella_riepilogo_iva_documenti), ByVal codiceAgg As String, ByVal cnn As OleDbConnection, ByVal trn As OleDbTransaction, ByVal nuovoid As Boolean, ByVal objlist As List(Of tabella_riepilogo_scadenza_pagamenti_documenti)) As Boolean
        ' Start from False so that every early exit and the Catch report failure; the assignment
        ' after the last insert is the only place that returns True.
        inserisci_testata_xml = False
        Try
            'controllo partita iva
            If obj.partita_iva = "" Then
                ' In VB a Nothing string also equals "", so a missing or empty VAT number stops
                ' here before any command runs, and nothing is added to trn.
                inserisci_testata_xml = False
                MsgBox("Attenzione non è presente la partita Iva", MsgBoxStyle.Critical, "DrateZo")
                ' Exit Function keeps the result False, so the caller gets the same failure value
                ' as it does on an exception.
                Exit Function
            Else
                'partita iva esistente
                Dim strA As String
                ' The lookup runs on cnn inside trn, so it also finds registry rows inserted
                ' earlier in the same uncommitted transaction.
                query = "SELECT partita_iva FROM anagrafica WHERE partita_iva=@partita_iva"
                Dim cmdpiva As New OleDbCommand
                cmdpiva.CommandText = query
                cmdpiva.Connection = cnn
                cmdpiva.Transaction = trn
                ' OleDb matches parameters by position and not by name, so the single parameter
                ' binds to the single placeholder no matter what it is called.
                aggiungi_parametro(cmdpiva, "@partita_iva", OleDbType.VarChar, obj.partita_iva)
                ' ExecuteScalar returns the first column of the first row, or Nothing when no
                ' registry row has this VAT number; Nothing left in strA compares equal to "" on
                ' the next test.
                strA = cmdpiva.ExecuteScalar
                cmdpiva = Nothing
                ' A new registry row is created only when the VAT number is unknown. When it
                ' already exists, obj.fk_anagrafica keeps whatever the caller set, and the found
                ' row's id is not read back.
                If strA = "" Then
                    ' The new registry row is flagged both cliente and fornitore, and fk_listino,
                    ' fk_iva, fk_pagamento, fk_banca, fkagente and fkartplafon are all set to 0.
                    query = "INSERT INTO anagrafica (id_anagrafica,cliente,fornitore,codice,denominazione,indirizzo,cap,citta,prov,partita_iva,codice_fiscale,fk_listino,fk_iva,fk_pagamento,fk_banca,fkagente,fkartplafon) VALUES"
                    query = query & "(@id_anagrafica,@cliente,@fornitore,@codice,@denominazione,@indirizzo,@cap,@citta,@prov,@partita_iva,@codice_fiscale,@fk_listino,@fk_iva,@fk_pagamento,@fk_banca,@fkagente,@fkartplafon)"
                    Dim cmd1 As New OleDbCommand
                    cmd1.CommandText = query
                    cmd1.Connection = cnn
                    cmd1.Transaction = trn
                    ' The new id comes from contatore_record on a separate manager built from
                    ' stringa_di_connesione, not from cnn and trn. It is written into
                    ' obj.fk_anagrafica, so the header insert and the schedule rows below reuse
                    ' it.
                    Dim objmanageranagrafica As New manager_tabella_anagrafica(stringa_di_connesione)
                    obj.fk_anagrafica = objmanageranagrafica.contatore_record()
                    objmanageranagrafica = Nothing
                    ' Because OleDb binds by position, the order of these aggiungi_parametro calls
                    ' must follow the column order in the VALUES list above; reordering either one
                    ' shifts every value into the wrong column.
                    aggiungi_parametro(cmd1, "@id_anagrafica", OleDbType.Integer, obj.fk_anagrafica)
                    aggiungi_parametro(cmd1, "@cliente", OleDbType.Boolean, True)
                    aggiungi_parametro(cmd1, "@fornitore", OleDbType.Boolean, True)
                    ' codice is the new id padded to five digits: 42 becomes "00042", while an id
                    ' of 123456 keeps all six digits because the format only pads.
                    aggiungi_parametro(cmd1, "@codice", OleDbType.VarChar, obj.fk_anagrafica.ToString("00000") & "")
                    ' Appending "" turns a Nothing property into an empty string, so the text
                    ' columns get "" rather than a Nothing value.
                    aggiungi_parametro(cmd1, "@denominazione", OleDbType.VarChar, obj.denominazione & "")
                    aggiungi_parametro(cmd1, "@indirizzo", OleDbType.VarChar, obj.indirizzo & "")
                    aggiungi_parametro(cmd1, "@cap", OleDbType.VarChar, obj.cap & "")
                    aggiungi_parametro(cmd1, "@citta", OleDbType.VarChar, obj.citta & "")
                    aggiungi_parametro(cmd1, "@prov", OleDbType.VarChar, obj.prov & "")
                    aggiungi_parametro(cmd1, "@partita_iva", OleDbType.VarChar, obj.partita_iva & "")
                    aggiungi_parametro(cmd1, "@codice_fiscale", OleDbType.VarChar, obj.codice_fiscale & "")
                    aggiungi_parametro(cmd1, "@fk_listino", OleDbType.Integer, 0)
                    aggiungi_parametro(cmd1, "@fk_iva", OleDbType.Integer, 0)
                    aggiungi_parametro(cmd1, "@fk_pagamento", OleDbType.Integer, 0)
                    aggiungi_parametro(cmd1, "@fk_banca", OleDbType.Integer, 0)
                    aggiungi_parametro(cmd1, "@fkagente", OleDbType.Integer, 0)
                    aggiungi_parametro(cmd1, "@fkartplafon", OleDbType.Integer, 0)
                    ' The registry row is inserted inside trn, so it is kept or discarded together
                    ' with the header and rows when the caller commits or rolls back.
                    cmd1.ExecuteNonQuery()
                    cmd1 = Nothing
                End If
            End If

            'INSERISCO I DATI DELLA TESTATA
            'COMANDO PER LA TABELLA DELLA TESTATA
            query = "INSERT INTO testata_documenti (id_testata,fk_tipodocumento,fk_anagrafica,denominazione,codice,indirizzo,cap,citta,prov,partita_iva,codice_fiscale"
            query = query & ",dest_denominazione,dest_indirizzo,dest_cap,dest_citta,dest_prov,fk_listino,fk_agente,data_documento,numero_documento,lettera"
            ' Each column named in this list has a placeholder in the same position in the VALUES
            ' part and an aggiungi_parametro call in the same position below; a column added here
            ' needs both at the matching spot.
            query = query & ",totale_imponibile,totale_iva,spese_incasso,spese_trasporto,bolli,totale_documento,importo_pagato,abbuono,residuo_dapagare,fk_banca,fk_pagamento,fk_causale,fk_trasporto,fk_porto,fk_aspetto,annotazioni1,anno,sconto_fattura,totale,dataora,tot_colli,tot_peso,annotazione_doc,annotazione_anag,dati_trasportatore,rimorchio,motrice,allega,fk_registro,fk_magazzino,data_operazione,pagato,pspedana,posizione,trasbordo,usadi,nzdst,scimp,ritena,ritacc,ritpag,utile,noteddt,riford,totsc_1,totra_1,utileperc,totaqc_1,tipofatt,nomefe,statofe,utilelist,utileperclist,totacqlist,utile_cedi,attive,passive,annotazionicontratto,tiporitenuta,percsuimp,percaliqtrit,codcauspag,tipocassa,fkivacassa,rifammcassa,perciva_1,codiva_1,perccassa,percenasarco,totaleenasarco,fktestatafd,annofd,contattitel,fktrasp,dstrasp,totalepedane,pedanedate1,pedanerese1,fkfondoprov,dsfondoprov,blmag,esgiva,inviatasdi,stampaddt,ntcmr,idprot,dataprot,cc1,artagric2,impcassa2,trasp2,lpz,notfe) VALUES "
            query = query & "(@id_testata,@fk_tipodocumento,@fk_anagrafica,@denominazione,@codice,@indirizzo,@cap,@citta,@prov,@partita_iva,@codice_fiscale"
            query = query & ",@dest_denominazione,@dest_indirizzo,@dest_cap,@dest_citta,@dest_prov,@fk_listino,@fk_agente,@data_documento,@numero_documento,@lettera"
            query = query & ",@totale_imponibile,@totale_iva,@spese_incasso,@spese_trasporto,@bolli,@totale_documento,@importo_pagato,@abbuono,@residuo_dapagare,@fk_banca,@fk_pagamento,@fk_causale,@fk_trasporto,@fk_porto,@fk_aspetto,@annotazioni1,@anno,@sconto_fattura,@totale,@dataora,@tot_colli,@tot_peso,@annotazione_doc,@annotazione_anag,@dati_trasportatore,@rimorchio,@motrice,@allega,@fk_registro,@fk_magazzino,@data_operazione,@pagato,@pspedana,@posizione,@trasbordo,@usadi,@nzdst,@scimp,@ritena,@ritacc,@ritpag,@utile,@noteddt,@riford,@totsc_1,@totra_1,@utileperc,@totaqc_1,@tipofatt,@nomefe,@statofe,@utilelist,@utileperclist,@totacqlist,@utile_cedi,@attive,@passive,@annotazionicontratto,@tiporitenuta,@percsuimp,@percaliqtrit,@codcauspag,@tipocassa,@fkivacassa,@rifammcassa,perciva_1,codiva_1,@perccassa,@percenasarco,@totaleenasarco,@fktestatafd,@annofd,@contattitel,@fktrasp,@dstrasp,@totalepedane,@pedanedate1,@pedanerese1,@fkfondoprov,@dsfondoprov,@blmag,@esgiva,@inviatasdi,@stampaddt,@ntcmr,@idprot,@dataprot,@cc1,@artagric2,@impcassa2,@trasp2,@lpz,@notfe)"
            ' cmd gets its connection and transaction now, but its CommandText only just before
            ' execution; OleDb uses the text and parameters only when ExecuteNonQuery runs.
            Dim cmd As New OleDbCommand
            cmd.Connection = cnn
            cmd.Transaction = trn
            'vado a verificare se nella testata c'è un codice agente selezionato
            Dim n As Integer
            ' With an empty agent code no lookup runs, and n keeps its default of 0.
            If codiceAgg <> "" Then
                Dim stra As String
                stra = "SELECT id_agente FROM agenti WHERE codiceagente=@codiceagente"
                Dim cmd1 As New OleDbCommand
                cmd1.CommandText = stra
                cmd1.Connection = cnn
                cmd1.Transaction = trn
                aggiungi_parametro(cmd1, "@codiceagente", OleDbType.VarChar, codiceAgg)
                ' When no agent has this code, ExecuteScalar returns Nothing, which converts to 0
                ' in n; a DBNull id_agente cannot be converted to Integer and would end in the
                ' Catch.
                n = cmd1.ExecuteScalar
                cmd1 = Nothing
            End If
            ' Only a positive id replaces fk_agente. For example, a code that matches id_agente 7
            ' sets fk_agente to 7, while 0 (empty or unknown code) leaves the caller's value
            ' unchanged.
            If n > 0 Then
                obj.fk_agente = n
            End If
            ' id_testata is used as the caller gave it; this method does not generate a header id,
            ' and this value is copied into every item row and VAT summary row below.
            aggiungi_parametro(cmd, "@id_testata", OleDbType.Integer, obj.id_testata)
            aggiungi_parametro(cmd, "@fk_tipodocumento", OleDbType.Integer, obj.fk_tipodoc)
            aggiungi_parametro(cmd, "@fk_anagrafica", OleDbType.Integer, obj.fk_anagrafica)
            aggiungi_parametro(cmd, "@denominazione", OleDbType.VarChar, obj.denominazione & "")
            aggiungi_parametro(cmd, "@codice", OleDbType.VarChar, obj.codice & "")
            aggiungi_parametro(cmd, "@indirizzo", OleDbType.VarChar, obj.indirizzo & "")
            aggiungi_parametro(cmd, "@cap", OleDbType.VarChar, obj.cap & "")
            aggiungi_parametro(cmd, "@citta", OleDbType.VarChar, obj.citta & "")
            aggiungi_parametro(cmd, "@prov", OleDbType.VarChar, obj.prov & "")
            aggiungi_parametro(cmd, "@partita_iva", OleDbType.VarChar, obj.partita_iva & "")
            aggiungi_parametro(cmd, "@codice_fiscale", OleDbType.VarChar, obj.codice_fiscale & "")
            aggiungi_parametro(cmd, "@dest_denominazione", OleDbType.VarChar, obj.denominazione_dest & "")
            aggiungi_parametro(cmd, "@dest_indirizzo", OleDbType.VarChar, obj.indirizzo_dest & "")
            aggiungi_parametro(cmd, "@dest_cap", OleDbType.VarChar, obj.cap_dest & "")
            aggiungi_parametro(cmd, "@dest_citta", OleDbType.VarChar, obj.citta_dest & "")
            aggiungi_parametro(cmd, "@dest_prov", OleDbType.VarChar, obj.prov_dest & "")
            aggiungi_parametro(cmd, "@fk_listino", OleDbType.Integer, obj.fk_listino)
            aggiungi_parametro(cmd, "@fk_agente", OleDbType.Integer, obj.fk_agente)
            ' data_documento and data_operazione are passed as OleDbType.Date, while dataora and
            ' dataprot further down are sent as text.
            aggiungi_parametro(cmd, "@data_documento", OleDbType.Date, obj.data_documento)
            aggiungi_parametro(cmd, "@numero_documento", OleDbType.Integer, obj.numero_documento)
            aggiungi_parametro(cmd, "@lettera", OleDbType.VarChar, obj.lettera & "")
            ' Replace works on the number's text. A value that turns into "12.5" becomes "12,5",
            ' and one already written with a comma is unchanged, so these Double parameters always
            ' get a comma as decimal separator.
            aggiungi_parametro(cmd, "@totale_imponibile", OleDbType.Double, Replace(obj.totale_imponibile, ".", ","))
            aggiungi_parametro(cmd, "@totale_iva", OleDbType.Double, Replace(obj.totale_iva, ".", ","))
            aggiungi_parametro(cmd, "@spese_incasso", OleDbType.Double, Replace(obj.spese_incasso, ".", ","))
            aggiungi_parametro(cmd, "@spese_trasporto", OleDbType.Double, Replace(obj.spese_trasporto, ".", ","))
            aggiungi_parametro(cmd, "@bolli", OleDbType.Double, Replace(obj.bolli, ".", ","))
            aggiungi_parametro(cmd, "@totale_documento", OleDbType.Double, Replace(obj.totale_documento, ".", ","))
            aggiungi_parametro(cmd, "@importo_pagato", OleDbType.Double, Replace(obj.importo_pagato, ".", ","))
            ' abbuono and sconto_fattura are sent as text with the & "" guard, not through the
            ' comma conversion used for the other amounts.
            aggiungi_parametro(cmd, "@abbuono", OleDbType.VarChar, obj.abbuono & "")
            aggiungi_parametro(cmd, "@residuo_dapagare", OleDbType.Double, Replace(obj.residuo_da_pagare, ".", ","))
            aggiungi_parametro(cmd, "@fk_banca", OleDbType.Integer, obj.fk_banca)
            aggiungi_parametro(cmd, "@fk_pagamento", OleDbType.Integer, obj.fk_pagamento)
            aggiungi_parametro(cmd, "@fk_causale", OleDbType.Integer, obj.fk_causale)
            aggiungi_parametro(cmd, "@fk_trasporto", OleDbType.Integer, obj.fk_trasporto)
            aggiungi_parametro(cmd, "@fk_porto", OleDbType.Integer, obj.fk_porto)
            aggiungi_parametro(cmd, "@fk_aspetto", OleDbType.Integer, obj.fk_aspetto)
            aggiungi_parametro(cmd, "@annotazioni1", OleDbType.VarChar, obj.annotazioni1 & "")
            aggiungi_parametro(cmd, "@anno", OleDbType.Integer, obj.anno)
            aggiungi_parametro(cmd, "@sconto_fattura", OleDbType.VarChar, obj.sconto_fattura & "")
            aggiungi_parametro(cmd, "@totale", OleDbType.Double, Replace(obj.totale, ".", ","))
            aggiungi_parametro(cmd, "@dataora", OleDbType.VarChar, obj.data_ora & "")
            aggiungi_parametro(cmd, "@tot_colli", OleDbType.Double, Replace(obj.totale_colli, ".", ","))
            aggiungi_parametro(cmd, "@tot_peso", OleDbType.Double, Replace(obj.totale_peso, ".", ","))
            aggiungi_parametro(cmd, "@annotazione_doc", OleDbType.VarChar, obj.annotazione_documento & "")
            aggiungi_parametro(cmd, "@annotazione_anag", OleDbType.VarChar, obj.annotazione_anagrafica & "")
            aggiungi_parametro(cmd, "@dati_trasportatore", OleDbType.VarChar, obj.dati_trasportatore & "")
            aggiungi_parametro(cmd, "@rimorchio", OleDbType.VarChar, obj.targa_rimorchio & "")
            aggiungi_parametro(cmd, "@motrice", OleDbType.VarChar, obj.targa_motrice & "")
            ' Boolean flags such as allega, pagato and the later solo_attive, solo_passive and
            ' inviata_sdi are passed unchanged.
            aggiungi_parametro(cmd, "@allega", OleDbType.Boolean, obj.allega)
            aggiungi_parametro(cmd, "@fk_registro", OleDbType.Integer, obj.fk_registro)
            aggiungi_parametro(cmd, "@fk_magazzino", OleDbType.Integer, obj.fk_magazzino)
            aggiungi_parametro(cmd, "@data_operazione", OleDbType.Date, obj.data_operazione)
            aggiungi_parametro(cmd, "@pagato", OleDbType.Boolean, obj.pagato)
            aggiungi_parametro(cmd, "@pspedana", OleDbType.Double, Replace(obj.peso_pedana, ".", ","))
            aggiungi_parametro(cmd, "@posizione", OleDbType.VarChar, obj.posizione & "")
            aggiungi_parametro(cmd, "@trasbordo", OleDbType.VarChar, obj.trasbordo & "")
            aggiungi_parametro(cmd, "@usadi", OleDbType.Boolean, obj.usa_di)
            aggiungi_parametro(cmd, "@nzdst", OleDbType.VarChar, obj.nazione_destinazione & "")
            aggiungi_parametro(cmd, "@scimp", OleDbType.Boolean, obj.sconto_importo)
            aggiungi_parametro(cmd, "@ritena", OleDbType.Double, Replace(obj.ritenuta_enasarco, ".", ","))
            aggiungi_parametro(cmd, "@ritacc", OleDbType.Double, Replace(obj.ritenuta_acconto, ".", ","))
            aggiungi_parametro(cmd, "@ritpag", OleDbType.Boolean, obj.ritenuta_pagata)
            aggiungi_parametro(cmd, "@utile", OleDbType.Double, Replace(obj.utile, ".", ","))
            ' note_ddt, stato_fattura_elettronica, annotazione_per_contratto and descrizione_fondo
            ' are sent as LongVarChar, the long text type, unlike the other text fields, which are
            ' sent as VarChar.
            aggiungi_parametro(cmd, "@noteddt", OleDbType.LongVarChar, obj.note_ddt & "")
            aggiungi_parametro(cmd, "@riford", OleDbType.VarChar, obj.rifordine & "")
            aggiungi_parametro(cmd, "@totsc_1", OleDbType.Double, Replace(obj.totale_sconto, ".", ","))
            aggiungi_parametro(cmd, "@totra_1", OleDbType.Double, Replace(obj.totale_ritenuta_acconto, ".", ","))
            aggiungi_parametro(cmd, "@utileperc", OleDbType.Double, Replace(obj.utile_in_percentuale, ".", ","))
            aggiungi_parametro(cmd, "@totaqc_1", OleDbType.Double, Replace(obj.totale_acquisto, ".", ","))
            aggiungi_parametro(cmd, "@tipofatt", OleDbType.VarChar, obj.tipo_fatturato & "")
            aggiungi_parametro(cmd, "@nomefe", OleDbType.VarChar, obj.nome_fattura_elettronica & "")
            aggiungi_parametro(cmd, "@statofe", OleDbType.LongVarChar, obj.stato_fattura_elettronica & "")
            aggiungi_parametro(cmd, "@utilelist", OleDbType.Double, Replace(obj.utile_listino, ".", ","))
            aggiungi_parametro(cmd, "@utileperclist", OleDbType.Double, Replace(obj.utile_percentuale_listino, ".", ","))
            aggiungi_parametro(cmd, "@totacqlist", OleDbType.Double, Replace(obj.totale_acquisto_listino, ".", ","))
            aggiungi_parametro(cmd, "@utile_cedi", OleDbType.Double, Replace(obj.utile_cedi, ".", ","))
            aggiungi_parametro(cmd, "@attive", OleDbType.Boolean, obj.solo_attive)
            aggiungi_parametro(cmd, "@passive", OleDbType.Boolean, obj.solo_passive)
            aggiungi_parametro(cmd, "@annotazionicontratto", OleDbType.LongVarChar, obj.annotazione_per_contratto & "")
            aggiungi_parametro(cmd, "@tiporitenuta", OleDbType.VarChar, obj.tipo_ritenuta & "")
            aggiungi_parametro(cmd, "@percsuimp", OleDbType.Double, Replace(obj.percentuale_imponibile_ritenuta, ".", ","))
            aggiungi_parametro(cmd, "@percaliqtrit", OleDbType.Double, Replace(obj.percentuale_calcolo_aliquota_ritenuta, ".", ","))
            aggiungi_parametro(cmd, "@codcauspag", OleDbType.VarChar, obj.codice_causale_pagamento_ritenuta & "")
            aggiungi_parametro(cmd, "@tipocassa", OleDbType.VarChar, obj.tipo_cassa & "")
            aggiungi_parametro(cmd, "@fkivacassa", OleDbType.Integer, obj.fk_ivacassa)
            aggiungi_parametro(cmd, "@rifammcassa", OleDbType.VarChar, obj.rif_normativo_cassa & "")
            aggiungi_parametro(cmd, "@perciva_1", OleDbType.Double, Replace(obj.percentuale_iva_cassa, ".", ","))
            aggiungi_parametro(cmd, "@codiva_1", OleDbType.VarChar, obj.codiva_cassa & "")
            aggiungi_parametro(cmd, "@perccassa", OleDbType.Double, Replace(obj.percentuale_cassa, ".", ","))
            aggiungi_parametro(cmd, "@percenasarco", OleDbType.Double, Replace(obj.percentuale_enasarco, ".", ","))
            aggiungi_parametro(cmd, "@totaleenasarco", OleDbType.Double, Replace(obj.totale_enasarco, ".", ","))
            ' The deferred invoice link (fk_testatata_fattura_differita and anno_fatturadifferita)
            ' is stored as two plain integers; this method does not check them.
            aggiungi_parametro(cmd, "@fktestatafd", OleDbType.Integer, obj.fk_testatata_fattura_differita)
            aggiungi_parametro(cmd, "@annofd", OleDbType.Integer, obj.anno_fatturadifferita)
            aggiungi_parametro(cmd, "@contattitel", OleDbType.VarChar, obj.contatti_telefonici & "")
            aggiungi_parametro(cmd, "@fktrasp", OleDbType.Integer, obj.fk_trasportatore)
            aggiungi_parametro(cmd, "@dstrasp", OleDbType.VarChar, obj.denominazione_trasportatore & "")
            aggiungi_parametro(cmd, "@totalepedane", OleDbType.Double, Replace(obj.totale_pedane, ".", ","))
            aggiungi_parametro(cmd, "@pedanedate1", OleDbType.Double, Replace(obj.pedane_date, ".", ","))
            aggiungi_parametro(cmd, "@pedanerese1", OleDbType.Double, Replace(obj.pedane_rese, ".", ","))
            aggiungi_parametro(cmd, "@fkfondoprov", OleDbType.Integer, obj.fk_fondo_provenienza)
            aggiungi_parametro(cmd, "@dsfondoprov", OleDbType.LongVarChar, obj.descrizione_fondo & "")
            aggiungi_parametro(cmd, "@blmag", OleDbType.Boolean, obj.blocca_eliminazione_magazzino)
            aggiungi_parametro(cmd, "@esgiva", OleDbType.VarChar, obj.esigibilita_iva & "")
            aggiungi_parametro(cmd, "@inviatasdi", OleDbType.Boolean, obj.inviata_sdi)
            aggiungi_parametro(cmd, "@stampaddt", OleDbType.Boolean, obj.stampa_riferimenti_ddt)
            aggiungi_parametro(cmd, "@ntcmr", OleDbType.VarChar, obj.descrizione_cmr & "")
            aggiungi_parametro(cmd, "@idprot", OleDbType.VarChar, obj.id_protocollo & "")
            aggiungi_parametro(cmd, "@dataprot", OleDbType.VarChar, obj.data_protocollo & "")
            aggiungi_parametro(cmd, "@cc1", OleDbType.Boolean, obj.cessione_committente)
            aggiungi_parametro(cmd, "@artagric2", OleDbType.Boolean, obj.stampa_articolo_autofatture)
            aggiungi_parametro(cmd, "@impcassa2", OleDbType.Double, Replace(obj.imponibile_cassa, ".", ","))
            aggiungi_parametro(cmd, "@trasp2", OleDbType.VarChar, obj.trasportatore2 & "")
            aggiungi_parametro(cmd, "@lpz", OleDbType.VarChar, obj.luogo_di_partenza & "")
            aggiungi_parametro(cmd, "@notfe", OleDbType.VarChar, obj.notfiche_fattura_elettronica & "")
            cmd.CommandText = query
            ' If this insert throws, none of the child rows are written and control goes to the
            ' Catch; a registry row created above stays pending in trn.
            cmd.ExecuteNonQuery()
            cmd = Nothing

            'INSERISCO I DATI DELLE RIGHE SULLA TABELLA DEL RIGO
            For i = 0 To objrigo.Count - 1
                ' Each row gets a new command, so no parameters are carried over from the previous
                ' row's insert.
                Dim cmd1 As New OleDbCommand
                cmd1.Connection = cnn
                cmd1.Transaction = trn
                query = "INSERT INTO righe_documenti (id_riga,fk_testata,codice_articolo,descrizione_articolo,um,qta,prezzo_netto,sconto,importo_netto,iva,importo_ivato,fk_articolo,anno,codlotto,peso_lordo,fk_tipoimballo,descrizione_imballo,colli,peso_netto,fk_iva,cod_iva,descrizione_iva,imposta,fk_recipiente,annota,annata,fkregistro,fknomeclatore,fklottoconf,pedane,colli1,contcolli,pzacq,utile_rigo,note_rigo,pzord,utileperc_rigo,impnettoacq,tipofatt1,psntcas,pslrdcas,pos1,targa1,rigoddt,testataddt,annoddt,ltrec,fkped,pclr,ptgl,barcode,confezionatorg,prezzo_ivato,fksottoimballo,lottorec1) VALUES (@id_riga,@fk_testata,@codice_articolo,@descrizione_articolo,@um,@qta,@prezzo_netto,@sconto,@importo_netto,@iva,@importo_ivato,@fk_articolo,@anno,@codlotto,@peso_lordo,@fk_tipoimballo,@descrizione_imballo,@colli,@peso_netto,@fk_iva,@cod_iva,@descrizione_iva,@imposta,@fk_recipiente,@annota,@annata,@fkregistro,@fknomeclatore,@fklottoconf,@pedane,@colli1,contcolli,@pzacq,@utile_rigo,@note_rigo,@pzord,@utileperc_rigo,@impnettoacq,@tipofatt1,@psntcas,@pslrdcas,@pos1,@targa1,@rigoddt,@testataddt,@annoddt,@ltrec,@fkped,@pclr,@ptgl,@barcode,@confezionatorg,@prezzo_ivato,@fksottoimballo,@lottorec1)"
                ' fk_testata and anno are overwritten from the header on the caller's own list
                ' objects, so after the call those objects show the values that were actually
                ' stored.
                objrigo(i).fk_testata = obj.id_testata
                objrigo(i).anno = obj.anno
                ' anno is copied before this test because contatore_record takes the row's year;
                ' when nuovoid is False the id_riga already on the object is inserted as is.
                If nuovoid = True Then
                    ' As with the registry id, the counter is read through a new manager built
                    ' from stringa_di_connesione rather than through cnn and trn.
                    Dim objmanagerrigo As New manager_tabella_righe_documenti(stringa_di_connesione)
                    objrigo(i).id_riga = objmanagerrigo.contatore_record(objrigo(i).anno)
                    objmanagerrigo = Nothing
                End If
                aggiungi_parametro(cmd1, "@id_riga", OleDbType.Integer, objrigo(i).id_riga)
                aggiungi_parametro(cmd1, "@fk_testata", OleDbType.Integer, objrigo(i).fk_testata)
                aggiungi_parametro(cmd1, "@codice_articolo", OleDbType.VarChar, objrigo(i).codice_articolo & "")
                aggiungi_parametro(cmd1, "@descrizione_articolo", OleDbType.VarChar, objrigo(i).descrizione_articolo & "")
                aggiungi_parametro(cmd1, "@um", OleDbType.VarChar, objrigo(i).um & "")
                ' Row quantities and amounts use the same conversion as the header amounts: a
                ' quantity that turns into "2.5" is sent as "2,5".
                aggiungi_parametro(cmd1, "@qta", OleDbType.Double, Replace(objrigo(i).qta, ".", ","))
                aggiungi_parametro(cmd1, "@prezzo_netto", OleDbType.Double, Replace(objrigo(i).prezzo_netto, ".", ","))
                aggiungi_parametro(cmd1, "@sconto", OleDbType.VarChar, objrigo(i).sconto & "")
                aggiungi_parametro(cmd1, "@importo_netto", OleDbType.Double, Replace(objrigo(i).importo_netto, ".", ","))
                aggiungi_parametro(cmd1, "@iva", OleDbType.Double, Replace(objrigo(i).iva, ".", ","))
                aggiungi_parametro(cmd1, "@importo_ivato", OleDbType.Double, Replace(objrigo(i).importo_ivato, ".", ","))
                aggiungi_parametro(cmd1, "@fk_articolo", OleDbType.VarChar, objrigo(i).fk_articolo)
                aggiungi_parametro(cmd1, "@anno", OleDbType.Integer, objrigo(i).anno)
                aggiungi_parametro(cmd1, "@codlotto", OleDbType.VarChar, objrigo(i).codice_lotto & "")
                aggiungi_parametro(cmd1, "@peso_lordo", OleDbType.Double, Replace(objrigo(i).peso_lordo, ".", ","))
                aggiungi_parametro(cmd1, "@fk_tipoimballo", OleDbType.Integer, objrigo(i).fk_imballo)
                aggiungi_parametro(cmd1, "@descrizione_imballo", OleDbType.VarChar, objrigo(i).descrizione_imballo & "")
                aggiungi_parametro(cmd1, "@colli", OleDbType.Double, Replace(objrigo(i).colli, ".", ","))
                aggiungi_parametro(cmd1, "@peso_netto", OleDbType.Double, Replace(objrigo(i).peso_netto, ".", ","))
                aggiungi_parametro(cmd1, "@fk_iva", OleDbType.Integer, objrigo(i).fk_iva)
                aggiungi_parametro(cmd1, "@cod_iva", OleDbType.VarChar, objrigo(i).codice_iva & "")
                aggiungi_parametro(cmd1, "@descrizione_iva", OleDbType.VarChar, objrigo(i).descrizione_iva & "")
                aggiungi_parametro(cmd1, "@imposta", OleDbType.Double, Replace(objrigo(i).imposta, ".", ","))
                aggiungi_parametro(cmd1, "@fk_recipiente", OleDbType.Integer, objrigo(i).fk_recipiente)
                ' The row's note property fills the Boolean annota column; the free text of the
                ' row goes into note_rigo further down.
                aggiungi_parametro(cmd1, "@annota", OleDbType.Boolean, objrigo(i).note)
                aggiungi_parametro(cmd1, "@annata", OleDbType.VarChar, objrigo(i).annata & "")
                aggiungi_parametro(cmd1, "@fkregistro", OleDbType.Integer, objrigo(i).fkregistro)
                aggiungi_parametro(cmd1, "@fknomeclatore", OleDbType.Integer, objrigo(i).fk_nomeclatore)
                aggiungi_parametro(cmd1, "@fklottoconf", OleDbType.Integer, objrigo(i).fk_lotto_confezionato)
                aggiungi_parametro(cmd1, "@pedane", OleDbType.Double, Replace(objrigo(i).pedane, ".", ","))
                aggiungi_parametro(cmd1, "@colli1", OleDbType.Double, Replace(objrigo(i).colli1, ".", ","))
                aggiungi_parametro(cmd1, "@contcolli", OleDbType.Boolean, objrigo(i).conteggio_acolli)
                aggiungi_parametro(cmd1, "@pzacq", OleDbType.Double, Replace(objrigo(i).prezzo_acquisto, ".", ","))
                aggiungi_parametro(cmd1, "@utile_rigo", OleDbType.Double, Replace(objrigo(i).utile_rigo, ".", ","))
                aggiungi_parametro(cmd1, "@note_rigo", OleDbType.VarChar, objrigo(i).note_rigo & "")
                aggiungi_parametro(cmd1, "@pzord", OleDbType.Double, Replace(objrigo(i).prezzo_ordine, ".", ","))
                aggiungi_parametro(cmd1, "@utileperc_rigo", OleDbType.Double, Replace(objrigo(i).utile_percentuale, ".", ","))
                aggiungi_parametro(cmd1, "@impnettoacq", OleDbType.Double, Replace(objrigo(i).importo_netto_acquisto, ".", ","))
                aggiungi_parametro(cmd1, "@tipofatt1", OleDbType.VarChar, objrigo(i).tipo_fatturato & "")
                aggiungi_parametro(cmd1, "@psntcas", OleDbType.Double, Replace(objrigo(i).peso_netto_cassetta, ".", ","))
                aggiungi_parametro(cmd1, "@pslrdcas", OleDbType.Double, Replace(objrigo(i).peso_lordo_cassetta, ".", ","))
                aggiungi_parametro(cmd1, "@pos1", OleDbType.VarChar, objrigo(i).posizione & "")
                aggiungi_parametro(cmd1, "@targa1", OleDbType.VarChar, objrigo(i).targa & "")
                ' rigo_ddt, testata_ddt and anno_ddt are stored as plain integers taken from the
                ' row object.
                aggiungi_parametro(cmd1, "@rigoddt", OleDbType.Integer, objrigo(i).rigo_ddt)
                aggiungi_parametro(cmd1, "@testataddt", OleDbType.Integer, objrigo(i).testata_ddt)
                aggiungi_parametro(cmd1, "@annoddt", OleDbType.Integer, objrigo(i).anno_ddt)
                aggiungi_parametro(cmd1, "@ltrec", OleDbType.VarChar, objrigo(i).id_lotto_recipiente & "")
                aggiungi_parametro(cmd1, "@fkped", OleDbType.Integer, objrigo(i).fk_pedana)
                aggiungi_parametro(cmd1, "@pclr", OleDbType.VarChar, objrigo(i).colore & "")
                aggiungi_parametro(cmd1, "@ptgl", OleDbType.VarChar, objrigo(i).taglie & "")
                aggiungi_parametro(cmd1, "@barcode", OleDbType.VarChar, objrigo(i).barcode & "")
                aggiungi_parametro(cmd1, "@confezionatorg", OleDbType.Boolean, objrigo(i).confezionato)
                aggiungi_parametro(cmd1, "@prezzo_ivato", OleDbType.Double, Replace(objrigo(i).prezzo_ivato, ".", ","))
                aggiungi_parametro(cmd1, "@fksottoimballo", OleDbType.Integer, objrigo(i).fk_sottoimballo)
                aggiungi_parametro(cmd1, "@lottorec1", OleDbType.VarChar, objrigo(i).lottorec & "")
                ' Rows are inserted in list order. If row k fails, rows 0 to k-1 stay pending in
                ' trn, the later rows are skipped and the method returns False.
                cmd1.CommandText = query
                cmd1.ExecuteNonQuery()
                cmd1 = Nothing
            Next

            'INSERISCO I DATI DELLE RIGHE SULLA TABELLA DEL RIEPILOGO IVA
            For i = 0 To objri.Count - 1
                Dim cmd1 As New OleDbCommand
                cmd1.Connection = cnn
                ' This command's Transaction is set just before ExecuteNonQuery; OleDb needs it
                ' set before execution because cnn has an open transaction.
                query = "INSERT INTO riepilogo_iva_documenti (fk_testata,fk_iva,codice_iva,descrizione_iva,iva,totale_imponibile,totale_imposta,anno) VALUES (@fk_testata,@fk_iva,@codice_iva,@descrizione_iva,@iva,@totale_imponibile,@totale_imposta,@anno)"
                objri(i).fk_testata = obj.id_testata
                aggiungi_parametro(cmd1, "@fk_testata", OleDbType.Integer, objri(i).fk_testata)
                aggiungi_parametro(cmd1, "@fk_iva", OleDbType.Integer, objri(i).fk_iva)
                aggiungi_parametro(cmd1, "@codice_iva", OleDbType.VarChar, objri(i).codice_iva)
                aggiungi_parametro(cmd1, "@descrizione_iva", OleDbType.VarChar, objri(i).descrizione_iva & "")
                ' iva, totale_imponibile and totale_imposta are passed as their own values,
                ' without the dot-to-comma conversion used for the header and row amounts.
                aggiungi_parametro(cmd1, "@iva", OleDbType.Double, objri(i).iva)
                aggiungi_parametro(cmd1, "@totale_imponibile", OleDbType.Double, objri(i).totale_imponibile)
                aggiungi_parametro(cmd1, "@totale_imposta", OleDbType.Double, objri(i).totale_imposta)
                aggiungi_parametro(cmd1, "@anno", OleDbType.Integer, objri(i).anno)
                cmd1.CommandText = query
                cmd1.Transaction = trn
                cmd1.ExecuteNonQuery()
                cmd1 = Nothing
            Next

            'INSERISCO I DTI DELLA TABELLA DEL RIEPILOGO SCADENZA PAGAMENTI
            If nuovoid = False Then
                If Not IsNothing(objlist) Then
                    For i = 0 To objlist.Count - 1
                        Dim cmd1 As New OleDbCommand
                        cmd1.Connection = cnn
                        query = "INSERT INTO riepilogo_scadenza_pagamento_documenti (id_riepilogo,fk_testata,fk_tipopag,scadenza,importo,anno,saldata,commento,fksogg,fkbanca,entrate,uscite,causalepag,acconto,ftsdi,posz1,fkcauspag,assn) VALUES (@id_riepilogo,@fk_testata,@fk_tipopag,@scadenza,@importo,@anno,@saldata,@commento,@fksogg,@fkbanca,@entrate,@uscite,@causalepag,@acconto,@ftsdi,@posz1,@fkcauspag,@assn)"
                        ' id_riepilogo_scadenza and fk_testata are taken from each schedule object
                        ' as they are; unlike the item rows and VAT summaries, fk_testata is not
                        ' overwritten from obj.id_testata.
                        aggiungi_parametro(cmd1, "@id_riepilogo", OleDbType.Integer, objlist(i).id_riepilogo_scadenza)
                        aggiungi_parametro(cmd1, "@fk_testata", OleDbType.Integer, objlist(i).fk_testata)
                        aggiungi_parametro(cmd1, "@fk_tipopag", OleDbType.Integer, objlist(i).fk_idtipopagamento)
                        aggiungi_parametro(cmd1, "@scadenza", OleDbType.Date, objlist(i).scadenza)
                        aggiungi_parametro(cmd1, "@importo", OleDbType.Double, objlist(i).importo)
                        aggiungi_parametro(cmd1, "@anno", OleDbType.Integer, objlist(i).anno)
                        aggiungi_parametro(cmd1, "@saldata", OleDbType.Boolean, objlist(i).saldata)
                        aggiungi_parametro(cmd1, "@commento", OleDbType.VarChar, objlist(i).annotazione & "")
                        ' fksogg is the header's fk_anagrafica, which is the id generated above
                        ' when the VAT number was new, and the caller's value otherwise.
                        aggiungi_parametro(cmd1, "@fksogg", OleDbType.Integer, obj.fk_anagrafica)
                        aggiungi_parametro(cmd1, "@fkbanca", OleDbType.Integer, objlist(i).fkbanca)
                        aggiungi_parametro(cmd1, "@entrate", OleDbType.Double, objlist(i).entrate)
                        aggiungi_parametro(cmd1, "@uscite", OleDbType.Double, objlist(i).uscite)
                        aggiungi_parametro(cmd1, "@causalepag", OleDbType.VarChar, objlist(i).causale_pagamento & "")
                        ' entrate, uscite and acconto are passed as their own values, with no text
                        ' conversion.
                        aggiungi_parametro(cmd1, "@acconto", OleDbType.Double, objlist(i).acconto)
                        aggiungi_parametro(cmd1, "@ftsdi", OleDbType.VarChar, objlist(i).fattura_sdi & "")
                        aggiungi_parametro(cmd1, "@posz1", OleDbType.LongVarChar, objlist(i).posizione & "")
                        aggiungi_parametro(cmd1, "@fkcauspag", OleDbType.Integer, objlist(i).fk_causale_pagamento)
                        aggiungi_parametro(cmd1, "@assn", OleDbType.VarChar, objlist(i).assegno_numero & "")
                        cmd1.CommandText = query
                        ' As for the VAT summaries, the transaction is attached after the
                        ' parameters and before execution.
                        cmd1.Transaction = trn
                        cmd1.ExecuteNonQuery()
                        cmd1 = Nothing
                    Next
                End If
            End If

            ' This is reached only after every insert has succeeded; committing trn is still up to
            ' the caller.
            inserisci_testata_xml = True
        Catch ex As Exception
            ' Any exception ends up here and its message is shown. Rows inserted before the failure stay
            ' in trn until the caller rolls it back or commits it.
            inserisci_testata_xml = False
            ' The exception is handled here and not rethrown, so the caller sees only False and
            ' cannot tell which insert failed.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Function

End Class
