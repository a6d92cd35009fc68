' Saves an edited document header and carries its key values to the dependent row and stock
' tables, all inside one OleDb transaction. aggiornamento_record first checks the header with
' campi_obbligatori. It then opens a connection and updates testata_documenti by id_testata and
' anno, and rewrites the copied header columns on righe_documenti. When
' blocca_eliminazione_magazzino is set, it also updates the matching magazzino records. Each
' statement gets a fresh command whose parameters are bound in the exact order of their
' placeholders, because OleDb matches parameters by position, not by name. The query field holds
' the SQL text being built, and the Boolean result tells the caller whether every update was
' committed.
Imports System.Data.OleDb

Partial Public Class manager_tabella_testata_documenti

#Region "campi aggiuntivi velocizzazione dati"


    ''' <summary>
    ''' Returns True only after every statement has run and the transaction has committed. It
    ''' returns False both when campi_obbligatori rejects the header and when any statement throws,
    ''' so the caller cannot tell those two cases apart from the result alone. The objmag argument
    ''' is not read anywhere in this method.
    ''' </summary>
    Public Function aggiornamento_record(ByVal obj As tabella_testata_documenti, ByVal objmag As tabella_movimenti_magazzino) As Boolean

        ' Default result, which stays in place on every early exit and on the Catch path. Only the
        ' assignment after the commit turns it to True.
        aggiornamento_record = False

        ' A True result from campi_obbligatori aborts the update before any connection is opened,
        ' so nothing is written and no transaction exists yet.
        Dim ris As Boolean = campi_obbligatori(obj)
        If ris = True Then

            aggiornamento_record = False
            Exit Function

        End If

        ' Declared outside the Try and set to Nothing so that the Catch block can reach the same
        ' transaction object to roll it back.
        Dim transazione As OleDb.OleDbTransaction = Nothing
        Dim cn As New System.Data.OleDb.OleDbConnection

        cn.ConnectionString = stringa_di_connesione
        ' The connection is opened before the Try, so an exception raised while opening is not
        ' handled by this method's Catch and goes straight to the caller.
        cn.Open()

        Try
            ' Every command below is attached to this one transaction. The header, row and stock
            ' updates therefore become visible together at the commit, or not at all.
            transazione = cn.BeginTransaction

            '3)
            Dim cm_testata As New OleDbCommand
            cm_testata.Connection = cn

            ' The header row is identified by the pair id_testata and anno, and anno is also
            ' written in the SET list with the same value. Because OleDb binds positionally, the
            ' parameter calls that follow must keep exactly this column order. Inserting a new
            ' column here means inserting its parameter call at the same relative position.
            query = "UPDATE testata_documenti " & _
                "SET fk_tipodocumento=@fk_tipodocumento," & _
                "fk_anagrafica=@fk_anagrafica," & _
                "denominazione=@denominazione," & _
                "codice=@codice," & _
                "indirizzo=@indirizzo," & _
                "cap=@cap," & _
                "citta=@citta," & _
                "prov=@prov," & _
                "partita_iva=@partita_iva," & _
                "codice_fiscale=@codice_fiscale," & _
                "dest_denominazione=@dest_denominazione," & _
                "dest_indirizzo=@dest_indirizzo," & _
                "dest_cap=@dest_cap," & _
                "dest_citta=@dest_citta," & _
                "dest_prov=@dest_prov," & _
                "fk_listino=@fk_listino," & _
                "fk_agente=@fk_agente," & _
                "data_documento=@data_documento," & _
                "numero_documento=@numero_documento," & _
                "lettera=@lettera," & _
                "totale_imponibile=@totale_imponibile," & _
                "totale_iva=@totale_iva," & _
                "spese_incasso=@spese_incasso," & _
                "spese_trasporto=@spese_trasporto," & _
                "bolli=@bolli," & _
                "totale_documento=@totale_documento," & _
                "importo_pagato=@importo_pagato," & _
                "abbuono=@abbuono," & _
                "residuo_dapagare=@residuo_dapagare," & _
                "fk_banca=@fk_banca," & _
                "fk_pagamento=@fk_pagamento," & _
                "fk_causale=@fk_causale," & _
                "fk_trasporto=@fk_trasporto," & _
                "fk_porto=@fk_porto," & _
                "fk_aspetto=@fk_aspetto," & _
                "annotazioni1=@annotazioni1," & _
                "anno=@anno," & _
                "sconto_fattura=@sconto_fattura," & _
                "totale=@totale," & _
                "dataora=@dataora," & _
                "tot_colli=@tot_colli," & _
                "tot_peso=@tot_peso," & _
                "annotazione_doc=@annotazione_doc," & _
                "annotazione_anag=@annotazione_anag," & _
                "dati_trasportatore=@dati_trasportatore," & _
                "rimorchio=@rimorchio," & _
                "motrice=@motrice," & _
                "allega=@allega," & _
                "fk_registro=@fk_registro," & _
                "fk_magazzino=@fk_magazzino," & _
                "data_operazione=@data_operazione," & _
                "pagato=@pagato," & _
                "pspedana=@pspedana," & _
                "posizione=@posizione," & _
                "trasbordo=@trasbordo," & _
                "usadi=@usadi," & _
                "nzdst=@nzdst," & _
                "scimp=@scimp," & _
                "ritena=@ritena," & _
                "ritacc=@ritacc," & _
                "ritpag=@ritpag," & _
                "utile=@utile," & _
                "noteddt=@noteddt," & _
                "riford=@riford," & _
                "totsc_1=@totsc_1," & _
                "totra_1=@totra_1," & _
                "utileperc=@utileperc," & _
                "totaqc_1=@totaqc_1," & _
                "tipofatt=@tipofatt," & _
                "utilelist=@utilelist," & _
                "utileperclist=@utileperclist," & _
                "totacqlist=@totacqlist," & _
                "utile_cedi=@utile_cedi," & _
                "annotazionicontratto=@annotazionicontratto," & _
                "stampaddt=@stampaddt," & _
                "ntcmr=@ntcmr," & _
                "tiporitenuta=@tiporitenuta," & _
                "percsuimp=@percsuimp," & _
                "percaliqtrit=@percaliqtrit," & _
                "codcauspag=@codcauspag," & _
                "tipocassa=@tipocassa," & _
                "fkivacassa=@fkivacassa," & _
                "rifammcassa=@rifammcassa," & _
                "perciva_1=@perciva_1," & _
                "codiva_1=@codiva_1," & _
                "perccassa=@perccassa," & _
                "percenasarco=@percenasarco," & _
                "totaleenasarco=@totaleenasarco," & _
                "fktestatafd=@fktestatafd," & _
                "annofd=@annofd," & _
                "contattitel=@contattitel," & _
                "fktrasp=@fktrasp," & _
                "dstrasp=@dstrasp," & _
                "totalepedane=@totalepedane," & _
                "pedanedate1=@pedanedate1," & _
                "pedanerese1=@pedanerese1," & _
                "fkfondoprov=@fkfondoprov," & _
                "dsfondoprov=@dsfondoprov," & _
                "totaledasaldare=@totaledasaldare," & _
                "noimballi=@noimballi," & _
                "nolotti=@nolotti," & _
                "idprot=@idprot," & _
                "dataprot=@dataprot," & _
                "cc1=@cc1," & _
                "artagric2=@artagric2," & _
                "impcassa2=@impcassa2," & _
                "trasp2=@trasp2," & _
                "lpz=@lpz," & _
                "notfe=@notfe," & _
                "esgiva=@esgiva " & _
                "WHERE id_testata=@id_testata AND anno=@anno"

            ' Parameters are added in the same order as the placeholders in the SET list. A call
            ' out of place would silently write a value into the wrong column instead of raising
            ' an error.
            aggiungi_parametro(cm_testata, "@fk_tipodocumento", System.Data.OleDb.OleDbType.Integer, obj.fk_tipodoc)
            aggiungi_parametro(cm_testata, "@fk_anagrafica", System.Data.OleDb.OleDbType.Integer, obj.fk_anagrafica)
            ' Concatenating with an empty string turns a Nothing string property into an empty
            ' string, so these text columns receive an empty value rather than a missing one.
            aggiungi_parametro(cm_testata, "@denominazione", System.Data.OleDb.OleDbType.VarChar, obj.denominazione & "")
            aggiungi_parametro(cm_testata, "@codice", System.Data.OleDb.OleDbType.VarChar, obj.codice & "")
            aggiungi_parametro(cm_testata, "@indirizzo", System.Data.OleDb.OleDbType.VarChar, obj.indirizzo & "")
            aggiungi_parametro(cm_testata, "@cap", System.Data.OleDb.OleDbType.VarChar, obj.cap & "")
            aggiungi_parametro(cm_testata, "@citta", System.Data.OleDb.OleDbType.VarChar, obj.citta & "")
            aggiungi_parametro(cm_testata, "@prov", System.Data.OleDb.OleDbType.VarChar, obj.prov & "")

            aggiungi_parametro(cm_testata, "@partita_iva", System.Data.OleDb.OleDbType.VarChar, obj.partita_iva & "")
            aggiungi_parametro(cm_testata, "@codice_fiscale", System.Data.OleDb.OleDbType.VarChar, obj.codice_fiscale & "")
            aggiungi_parametro(cm_testata, "@dest_denominazione", System.Data.OleDb.OleDbType.VarChar, obj.denominazione_dest & "")
            aggiungi_parametro(cm_testata, "@dest_indirizzo", System.Data.OleDb.OleDbType.VarChar, obj.indirizzo_dest & "")
            aggiungi_parametro(cm_testata, "@dest_cap", System.Data.OleDb.OleDbType.VarChar, obj.cap_dest & "")
            aggiungi_parametro(cm_testata, "@dest_citta", System.Data.OleDb.OleDbType.VarChar, obj.citta_dest & "")
            aggiungi_parametro(cm_testata, "@dest_prov", System.Data.OleDb.OleDbType.VarChar, obj.prov_dest & "")
            aggiungi_parametro(cm_testata, "@fk_listino", System.Data.OleDb.OleDbType.Integer, obj.fk_listino)
            aggiungi_parametro(cm_testata, "@fk_agente", System.Data.OleDb.OleDbType.Integer, obj.fk_agente)
            aggiungi_parametro(cm_testata, "@data_documento", System.Data.OleDb.OleDbType.Date, obj.data_documento)
            aggiungi_parametro(cm_testata, "@numero_documento", System.Data.OleDb.OleDbType.Integer, obj.numero_documento & "")
            aggiungi_parametro(cm_testata, "@lettera", System.Data.OleDb.OleDbType.VarChar, obj.lettera & "")
            aggiungi_parametro(cm_testata, "@totale_imponibile", System.Data.OleDb.OleDbType.Double, obj.totale_imponibile)
            aggiungi_parametro(cm_testata, "@totale_iva", System.Data.OleDb.OleDbType.Double, obj.totale_iva)
            aggiungi_parametro(cm_testata, "@spese_incasso", System.Data.OleDb.OleDbType.Double, obj.spese_incasso)
            aggiungi_parametro(cm_testata, "@spese_trasporto", System.Data.OleDb.OleDbType.Double, obj.spese_trasporto)
            aggiungi_parametro(cm_testata, "@bolli", System.Data.OleDb.OleDbType.Double, obj.bolli)
            aggiungi_parametro(cm_testata, "@totale_documento", System.Data.OleDb.OleDbType.Double, obj.totale_documento)
            aggiungi_parametro(cm_testata, "@importo_pagato", System.Data.OleDb.OleDbType.Double, obj.importo_pagato)
            aggiungi_parametro(cm_testata, "@abbuono", System.Data.OleDb.OleDbType.VarChar, obj.abbuono & "")
            aggiungi_parametro(cm_testata, "@residuo_dapagare", System.Data.OleDb.OleDbType.Double, obj.residuo_da_pagare)
            aggiungi_parametro(cm_testata, "@fk_banca", System.Data.OleDb.OleDbType.Integer, obj.fk_banca)
            aggiungi_parametro(cm_testata, "@fk_pagamento", System.Data.OleDb.OleDbType.Integer, obj.fk_pagamento)
            aggiungi_parametro(cm_testata, "@fk_causale", System.Data.OleDb.OleDbType.Integer, obj.fk_causale)
            aggiungi_parametro(cm_testata, "@fk_trasporto", System.Data.OleDb.OleDbType.Integer, obj.fk_trasporto)
            aggiungi_parametro(cm_testata, "@fk_porto", System.Data.OleDb.OleDbType.Integer, obj.fk_porto)
            aggiungi_parametro(cm_testata, "@fk_aspetto", System.Data.OleDb.OleDbType.Integer, obj.fk_aspetto)
            aggiungi_parametro(cm_testata, "@annotazioni1", System.Data.OleDb.OleDbType.VarChar, obj.annotazioni1 & "")
            ' First binding of anno, for the SET anno=@anno placeholder. The same value is bound
            ' again at the end for the WHERE clause, since a positional provider needs one
            ' parameter per placeholder occurrence.
            aggiungi_parametro(cm_testata, "@anno", System.Data.OleDb.OleDbType.Integer, obj.anno)

            aggiungi_parametro(cm_testata, "@sconto_fattura", System.Data.OleDb.OleDbType.VarChar, obj.sconto_fattura & "")
            aggiungi_parametro(cm_testata, "@totale", System.Data.OleDb.OleDbType.Double, obj.totale)
            aggiungi_parametro(cm_testata, "@dataora", System.Data.OleDb.OleDbType.VarChar, obj.data_ora & "")
            aggiungi_parametro(cm_testata, "@tot_colli", System.Data.OleDb.OleDbType.Double, obj.totale_colli)
            aggiungi_parametro(cm_testata, "@tot_peso", System.Data.OleDb.OleDbType.Double, obj.totale_peso)
            aggiungi_parametro(cm_testata, "@annotazione_doc", System.Data.OleDb.OleDbType.VarChar, obj.annotazione_documento & "")
            aggiungi_parametro(cm_testata, "@annotazione_anag", System.Data.OleDb.OleDbType.VarChar, obj.annotazione_anagrafica & "")
            aggiungi_parametro(cm_testata, "@dati_trasportatore", System.Data.OleDb.OleDbType.VarChar, obj.dati_trasportatore & "")
            aggiungi_parametro(cm_testata, "@rimorchio", System.Data.OleDb.OleDbType.VarChar, obj.targa_rimorchio & "")
            aggiungi_parametro(cm_testata, "@motrice", System.Data.OleDb.OleDbType.VarChar, obj.targa_motrice & "")
            ' Boolean flags are bound as OleDbType.Boolean. The same allega value is reused later
            ' as the fatturato flag in the magazzino table.
            aggiungi_parametro(cm_testata, "@allega", System.Data.OleDb.OleDbType.Boolean, obj.allega)
            aggiungi_parametro(cm_testata, "@fk_registro", System.Data.OleDb.OleDbType.Integer, obj.fk_registro)
            aggiungi_parametro(cm_testata, "@fk_magazzino", System.Data.OleDb.OleDbType.Integer, obj.fk_magazzino)
            aggiungi_parametro(cm_testata, "@data_operazione", System.Data.OleDb.OleDbType.Date, obj.data_operazione)
            aggiungi_parametro(cm_testata, "@pagato", System.Data.OleDb.OleDbType.Boolean, obj.pagato)
            aggiungi_parametro(cm_testata, "@pspedana", System.Data.OleDb.OleDbType.Double, obj.peso_pedana)
            aggiungi_parametro(cm_testata, "@posizione", System.Data.OleDb.OleDbType.VarChar, obj.posizione & "")
            aggiungi_parametro(cm_testata, "@trasbordo", System.Data.OleDb.OleDbType.VarChar, obj.trasbordo & "")
            aggiungi_parametro(cm_testata, "@usadi", System.Data.OleDb.OleDbType.Boolean, obj.usa_di)
            aggiungi_parametro(cm_testata, "@nzdst", System.Data.OleDb.OleDbType.VarChar, obj.nazione_destinazione & "")
            aggiungi_parametro(cm_testata, "@scimp", System.Data.OleDb.OleDbType.Boolean, obj.sconto_importo)
            aggiungi_parametro(cm_testata, "@ritena", System.Data.OleDb.OleDbType.Double, obj.ritenuta_enasarco)
            aggiungi_parametro(cm_testata, "@ritacc", System.Data.OleDb.OleDbType.Double, obj.ritenuta_acconto)
            aggiungi_parametro(cm_testata, "@ritpag", System.Data.OleDb.OleDbType.Boolean, obj.ritenuta_pagata)
            aggiungi_parametro(cm_testata, "@utile", System.Data.OleDb.OleDbType.Double, obj.utile)
            aggiungi_parametro(cm_testata, "@noteddt", System.Data.OleDb.OleDbType.LongVarChar, obj.note_ddt & "")
            aggiungi_parametro(cm_testata, "@riford", System.Data.OleDb.OleDbType.VarChar, obj.rifordine & "")
            aggiungi_parametro(cm_testata, "@totsc_1", System.Data.OleDb.OleDbType.Double, obj.totale_sconto)
            aggiungi_parametro(cm_testata, "@totra_1", System.Data.OleDb.OleDbType.Double, obj.totale_ritenuta_acconto)
            aggiungi_parametro(cm_testata, "@utileperc", System.Data.OleDb.OleDbType.Double, obj.utile_in_percentuale)
            aggiungi_parametro(cm_testata, "@totaqc_1", System.Data.OleDb.OleDbType.Double, obj.totale_acquisto)
            aggiungi_parametro(cm_testata, "@tipofatt", System.Data.OleDb.OleDbType.VarChar, obj.tipo_fatturato & "")
            aggiungi_parametro(cm_testata, "@utilelist", System.Data.OleDb.OleDbType.Double, obj.utile_listino)
            aggiungi_parametro(cm_testata, "@utileperclist", System.Data.OleDb.OleDbType.Double, obj.utile_percentuale_listino)
            aggiungi_parametro(cm_testata, "@totacqlist", System.Data.OleDb.OleDbType.Double, obj.totale_acquisto_listino)
            aggiungi_parametro(cm_testata, "@utile_cedi", System.Data.OleDb.OleDbType.Double, obj.utile_cedi)
            aggiungi_parametro(cm_testata, "@annotazionicontratto", System.Data.OleDb.OleDbType.LongVarChar, obj.annotazione_per_contratto & "")
            aggiungi_parametro(cm_testata, "@stampaddt", System.Data.OleDb.OleDbType.Boolean, obj.stampa_riferimenti_ddt)
            aggiungi_parametro(cm_testata, "@ntcmr", System.Data.OleDb.OleDbType.VarChar, obj.descrizione_cmr & "")
            aggiungi_parametro(cm_testata, "@tiporitenuta", System.Data.OleDb.OleDbType.VarChar, obj.tipo_ritenuta & "")
            aggiungi_parametro(cm_testata, "@percsuimp", System.Data.OleDb.OleDbType.Double, obj.percentuale_imponibile_ritenuta)
            aggiungi_parametro(cm_testata, "@percaliqtrit", System.Data.OleDb.OleDbType.Double, obj.percentuale_calcolo_aliquota_ritenuta)
            aggiungi_parametro(cm_testata, "@codcauspag", System.Data.OleDb.OleDbType.VarChar, obj.codice_causale_pagamento_ritenuta & "")
            aggiungi_parametro(cm_testata, "@tipocassa", System.Data.OleDb.OleDbType.VarChar, obj.tipo_cassa & "")
            aggiungi_parametro(cm_testata, "@fkivacassa", System.Data.OleDb.OleDbType.Integer, obj.fk_ivacassa)
            aggiungi_parametro(cm_testata, "@rifammcassa", System.Data.OleDb.OleDbType.VarChar, obj.rif_normativo_cassa & "")
            aggiungi_parametro(cm_testata, "@perciva_1", System.Data.OleDb.OleDbType.Double, obj.percentuale_iva_cassa)
            aggiungi_parametro(cm_testata, "@codiva_1", System.Data.OleDb.OleDbType.VarChar, obj.codiva_cassa & "")
            aggiungi_parametro(cm_testata, "@perccassa", System.Data.OleDb.OleDbType.Double, obj.percentuale_cassa)
            aggiungi_parametro(cm_testata, "@percenasarco", System.Data.OleDb.OleDbType.Double, obj.percentuale_enasarco)
            aggiungi_parametro(cm_testata, "@totaleenasarco", System.Data.OleDb.OleDbType.Double, obj.totale_enasarco)
            ' Names such as fk_testatata_fattura_differita are the property names used by
            ' tabella_testata_documenti and must be kept exactly as spelled.
            aggiungi_parametro(cm_testata, "@fktestatafd", System.Data.OleDb.OleDbType.Integer, obj.fk_testatata_fattura_differita)
            aggiungi_parametro(cm_testata, "@annofd", System.Data.OleDb.OleDbType.Integer, obj.anno_fatturadifferita)
            aggiungi_parametro(cm_testata, "@contattitel", System.Data.OleDb.OleDbType.VarChar, obj.contatti_telefonici & "")
            aggiungi_parametro(cm_testata, "@fktrasp", System.Data.OleDb.OleDbType.Integer, obj.fk_trasportatore)
            aggiungi_parametro(cm_testata, "@dstrasp", System.Data.OleDb.OleDbType.VarChar, obj.denominazione_trasportatore & "")
            aggiungi_parametro(cm_testata, "@totalepedane", System.Data.OleDb.OleDbType.Double, obj.totale_pedane)
            aggiungi_parametro(cm_testata, "@pedanedate1", System.Data.OleDb.OleDbType.Double, obj.pedane_date)
            aggiungi_parametro(cm_testata, "@pedanerese1", System.Data.OleDb.OleDbType.Double, obj.pedane_rese)
            aggiungi_parametro(cm_testata, "@fkfondoprov", System.Data.OleDb.OleDbType.Integer, obj.fk_fondo_provenienza)
            aggiungi_parametro(cm_testata, "@dsfondoprov", System.Data.OleDb.OleDbType.LongVarChar, obj.descrizione_fondo & "")
            aggiungi_parametro(cm_testata, "@totaledasaldare", System.Data.OleDb.OleDbType.Double, obj.totale_da_saldare)
            aggiungi_parametro(cm_testata, "@noimballi", System.Data.OleDb.OleDbType.Boolean, obj.no_stampa_imballi)
            aggiungi_parametro(cm_testata, "@nolotti", System.Data.OleDb.OleDbType.Boolean, obj.no_stampa_lotti)
            aggiungi_parametro(cm_testata, "@idprot", System.Data.OleDb.OleDbType.VarChar, obj.id_protocollo & "")
            aggiungi_parametro(cm_testata, "@dataprot", System.Data.OleDb.OleDbType.VarChar, obj.data_protocollo & "")
            aggiungi_parametro(cm_testata, "@cc1", System.Data.OleDb.OleDbType.Boolean, obj.cessione_committente)
            aggiungi_parametro(cm_testata, "@artagric2", System.Data.OleDb.OleDbType.Boolean, obj.stampa_articolo_autofatture)
            aggiungi_parametro(cm_testata, "@impcassa2", System.Data.OleDb.OleDbType.Double, obj.imponibile_cassa)
            aggiungi_parametro(cm_testata, "@trasp2", System.Data.OleDb.OleDbType.VarChar, obj.trasportatore2 & "")
            aggiungi_parametro(cm_testata, "@lpz", System.Data.OleDb.OleDbType.VarChar, obj.luogo_di_partenza & "")
            aggiungi_parametro(cm_testata, "@notfe", System.Data.OleDb.OleDbType.VarChar, obj.notfiche_fattura_elettronica & "")
            aggiungi_parametro(cm_testata, "@esgiva", System.Data.OleDb.OleDbType.VarChar, obj.esigibilita_iva & "")

            ' The WHERE parameters come last because their placeholders are the last ones in the
            ' statement: first id_testata, then anno.
            aggiungi_parametro(cm_testata, "@id_testata", System.Data.OleDb.OleDbType.Integer, obj.id_testata)
            ' Second anno binding, placed to match the anno=@anno in the WHERE clause.
            aggiungi_parametro(cm_testata, "@anno", System.Data.OleDb.OleDbType.Integer, obj.anno) 'va nella where

            cm_testata.CommandText = query
            cm_testata.Transaction = transazione
            ' Affects no rows if id_testata and anno match no header. That case does not throw, so
            ' the method still goes on and commits.
            cm_testata.ExecuteNonQuery()


            '4)
            cm_testata = Nothing
            ' A new command is created so the parameter list starts empty. Reusing the previous
            ' command would leave its parameters in front, and the positional binding of the row
            ' update would be shifted.
            cm_testata = New OleDbCommand
            cm_testata.Connection = cn

            ' Rewrites on every row of the document the header values that righe_documenti keeps
            ' as its own columns: date, type, number, letter, anagrafica, magazzino and tipo
            ' fatturato. This keeps the rows consistent with the header just saved.
            query = "UPDATE righe_documenti " & _
               "SET dtdoc1=@dtdoc1," & _
              "fktipodoc1=@fktipodoc1," & _
                "ndoc1=@ndoc1," & _
                "lett1=@lett1," & _
                "fkanag1=@fkanag1"
            ' The position column on the rows is overwritten only when the header has a non-empty
            ' posizione. An empty header value leaves the existing row values untouched.
            If obj.posizione <> "" Then
                query += ",pos1=@pos1"
            End If

            ' Same rule for the trailer plate. For example, with posizione "A3" and an empty
            ' targa_rimorchio, the SET list gains only ",pos1=@pos1" and the rows keep their
            ' current targa1.
            If obj.targa_rimorchio <> "" Then

                query += ",targa1=@targa1"

            End If

            ' The fixed tail is appended after the optional columns, so its placeholders always
            ' follow pos1 and targa1 whenever those are present.
            query += ",fkmag1=@fkmag1," & _
          "tipofatt1=@tipofatt1 " & _
             "WHERE fk_testata=@fk_testata AND anno=@anno"

            aggiungi_parametro(cm_testata, "@dtdoc1", System.Data.OleDb.OleDbType.Date, obj.data_documento)
            aggiungi_parametro(cm_testata, "@fktipodoc1", System.Data.OleDb.OleDbType.Integer, obj.fk_tipodoc)
            ' Bound as Integer here, while the stock table below stores the number as text,
            ' possibly joined with the letter.
            aggiungi_parametro(cm_testata, "@ndoc1", System.Data.OleDb.OleDbType.Integer, obj.numero_documento) 'numero del documento in ordine
            aggiungi_parametro(cm_testata, "@lett1", System.Data.OleDb.OleDbType.VarChar, obj.lettera & "")
            aggiungi_parametro(cm_testata, "@fkanag1", System.Data.OleDb.OleDbType.Integer, obj.fk_anagrafica)

            ' The conditional parameters must mirror the conditions used to build the query and
            ' stay in the same order: pos1 before targa1. Otherwise fkmag1 and the later values
            ' would bind to the wrong placeholders.
            If obj.posizione <> "" Then
                aggiungi_parametro(cm_testata, "@pos1", System.Data.OleDb.OleDbType.VarChar, obj.posizione & "")
            End If


            If obj.targa_rimorchio <> "" Then
                aggiungi_parametro(cm_testata, "@targa1", System.Data.OleDb.OleDbType.VarChar, obj.targa_rimorchio & "")
            End If

            ' These four bindings follow the optional ones, matching fkmag1, tipofatt1, fk_testata
            ' and anno in the query text.
            aggiungi_parametro(cm_testata, "@fkmag1", System.Data.OleDb.OleDbType.Integer, obj.fk_magazzino)
            aggiungi_parametro(cm_testata, "@tipofatt1", System.Data.OleDb.OleDbType.VarChar, obj.tipo_fatturato & "")
            'tolta perchè la concatenazione di righe e testata è stata tolta e rimpiazzata da fk_testata

            aggiungi_parametro(cm_testata, "@fk_testata", System.Data.OleDb.OleDbType.Integer, obj.id_testata)
            ' The rows are selected by fk_testata and anno together, the same pair that identifies
            ' the header.
            aggiungi_parametro(cm_testata, "@anno", System.Data.OleDb.OleDbType.Integer, obj.anno) 'va nella where

            cm_testata.CommandText = query
            cm_testata.Transaction = transazione
            ' Runs on the same transaction as the header update, so a failure here also undoes the
            ' header change when the Catch rolls back.
            cm_testata.ExecuteNonQuery()

            'se obj.blocca_eliminazione_magazzino=true allora bisogna aggiornare le modifiche anche su magazzino/fornitori

            If obj.blocca_eliminazione_magazzino = True Then

                '5) ... aggiorno i dati di magazzino

                'devo cercare il docuemnto con quel numero all'interno della tabella magazzino se esiste

                cm_testata = Nothing
                ' Fresh command again, so that the magazzino parameters start from position zero.
                cm_testata = New OleDbCommand
                cm_testata.Connection = cn

                ' Stock movements linked to this document are updated only when
                ' blocca_eliminazione_magazzino is True. Otherwise the transaction contains just
                ' the header and row updates.
                query = "UPDATE magazzino " & _
                   "SET data=@data," & _
                  "fk_magazzino=@fk_magazzino," & _
                    "ndoc=@ndoc," & _
                    "poszn=@poszn," & _
                    "targa=@targa," & _
                    "fatturato=@fatturato," & _
                "pagato=@pagato"

                ' Magazzino records are found by fk_testata_documento and anno, the same key pair
                ' used for the header and rows.
                query += " WHERE fk_testata_documento=@fk_testata_documento AND anno=@anno"
                aggiungi_parametro(cm_testata, "@data", System.Data.OleDb.OleDbType.Date, obj.data_documento)
                aggiungi_parametro(cm_testata, "@fk_magazzino", System.Data.OleDb.OleDbType.Integer, obj.fk_magazzino)
                ' The stock table stores the document number as text, with the letter attached
                ' when one is set. For example, number 15 with lettera "B" gives "15/B", and
                ' number 15 with an empty lettera gives "15".
                Dim ndoc As String = obj.numero_documento 'numero del documento in ordine
                If obj.lettera <> "" Then
                    ndoc = obj.numero_documento & "/" & obj.lettera
                End If
                aggiungi_parametro(cm_testata, "@ndoc", System.Data.OleDb.OleDbType.VarChar, ndoc & "")
                aggiungi_parametro(cm_testata, "@poszn", System.Data.OleDb.OleDbType.VarChar, obj.posizione & "")
                aggiungi_parametro(cm_testata, "@targa", System.Data.OleDb.OleDbType.VarChar, obj.targa_rimorchio & "")
                ' The magazzino fatturato flag takes the header's allega value.
                aggiungi_parametro(cm_testata, "@fatturato", System.Data.OleDb.OleDbType.Boolean, obj.allega)
                aggiungi_parametro(cm_testata, "@pagato", System.Data.OleDb.OleDbType.Boolean, obj.pagato)
                aggiungi_parametro(cm_testata, "@fk_testata_documento", System.Data.OleDb.OleDbType.Integer, obj.id_testata)
                ' Last positional parameter, matching the final anno placeholder of the WHERE
                ' clause.
                aggiungi_parametro(cm_testata, "@anno", System.Data.OleDb.OleDbType.Integer, obj.anno) 'va nella where

                cm_testata.CommandText = query
                cm_testata.Transaction = transazione
                cm_testata.ExecuteNonQuery()

            End If


            ' Commits all two or three updates as a unit. Only after this point can the result
            ' become True.
            transazione.Commit()

            'distruggo tutti gli et dei comand
            cm_testata.Dispose()
            cm_testata = Nothing


            ' The transaction is released after the commit, so nothing further can be attached to
            ' it.
            transazione.Dispose()
            transazione = Nothing

            ' On success the connection is closed here, inside the Try. The failure path closes it
            ' in the Catch instead.
            cn.Close()
            cn.Dispose()
            cn = Nothing


            ' Set last, so that an exception during the commit or the cleanup still leaves the
            ' result False.
            aggiornamento_record = True
        Catch ex As Exception
            ' Undoes whichever of the header, row and stock updates had already executed before
            ' the exception.
            transazione.Rollback()
            ' The failure path closes and releases the connection itself, because the success-path
            ' cleanup inside the Try never ran.
            cn.Close()
            cn.Dispose()
            cn = Nothing

            aggiornamento_record = False
            ' The error text is shown directly to the user in a critical message box. The caller
            ' receives only the False result, not the exception.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")

        End Try

    End Function

#End Region


End Class
