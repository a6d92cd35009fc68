Imports System.Data.OleDb

''' <summary>
''' Keeps one OleDb connection and one transaction per instance. The intended sequence is
''' apri_connessione, then any number of esegui_* calls, then conferma_transazione or
''' annulla_transazione, then chiudi_connessione. No esegui_* method commits or rolls back on its
''' own. On an exception each one shows the message and returns False, and the caller decides
''' whether to roll back.
''' </summary>
Public Class manager_tabella_righe_documenti_righe_magazzino
    ''' <summary>
    ''' Set by apri_connessione and cleared by chiudi_connessione or by a duplicate-id check. Every
    ''' esegui_* method assumes it is open.
    ''' </summary>
    Private cn As OleDbConnection
    ''' <summary>
    ''' Every command runs inside this transaction. It is set to Nothing, without commit or
    ''' rollback, when a duplicate-id check fails.
    ''' </summary>
    Private tr As OleDbTransaction
    ''' <summary>
    ''' Read again by every apri_connessione call, so an instance whose connection was dropped by a
    ''' duplicate-id check can open a new connection and transaction from the same string without
    ''' being rebuilt.
    ''' </summary>
    Dim stringa_di_connesione As String
    ''' <summary>
    ''' Only stores the connection string; nothing is opened here. The same string is also given to
    ''' the counter managers created while inserting stock movements.
    ''' </summary>
    Sub New(ByVal connection_string As String)
        ' Nothing is checked here; a malformed or unreachable connection string shows up only when
        ' apri_connessione tries to open it, as a message and a False result.
        Me.stringa_di_connesione = connection_string
    End Sub
    ''' <summary>
    ''' Returns True only when both the open and BeginTransaction succeed. On any failure it shows
    ''' the error, leaves cn as Nothing and returns False.
    ''' </summary>
    Public Function apri_connessione() As Boolean
        Try
            ' Each call builds a new connection object from the stored string, so calling it again
            ' after cn was set to Nothing gives the instance a fresh connection and a fresh
            ' transaction.
            cn = New OleDbConnection(stringa_di_connesione)
            cn.Open()
            ' The OleDb provider rejects commands on this connection that are not enlisted in this
            ' transaction, so each esegui_* method assigns tr to its command before executing.
            tr = cn.BeginTransaction()
            Return True
        Catch ex As Exception
            ' With cn cleared, a later esegui_* call gets a command with no connection, which
            ' throws inside its own Try; the error is shown as a message and that call returns
            ' False instead of running outside a transaction.
            cn = Nothing
            apri_connessione = False
            ' The error is reported only to the user. The caller receives False and no exception
            ' object, so it cannot tell a failed open from a failed BeginTransaction.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        ' Reached only after the Catch, where the function value was set to False.
        Return apri_connessione
    End Function

    ''' <summary>
    ''' Inserts one header row keyed by id_testata and anno. An id of -1, or an id/anno pair that
    ''' verifica_id rejects, stops the insert before any SQL is sent.
    ''' </summary>
    Public Function esegui_transazione_inserisci_testata_documento(ByVal obj As tabella_testata_documenti) As Boolean
        ' ritorno is returned only from the insert branch. The -1 and duplicate branches set it,
        ' but they leave through the final Return of the function's own value, which is never
        ' assigned and so is also False.
        Dim ritorno As Boolean = False
        ' -1 is the value treated as a failed counter; nothing is written in that case.
        If obj.id_testata = -1 Then
            ' On this path the connection and the transaction stay open and usable, unlike the
            ' duplicate path below, so the caller can still roll back or commit the earlier steps.
            MsgBox("Errore contatore", MsgBoxStyle.Critical, "DrateZo")
            ritorno = False
        Else

            ' cn and tr are handed over so the check can run on the same connection and
            ' transaction as the insert. A False result is reported as the id already being
            ' present.
            If verifica_id("testata_documenti", "id_testata", "anno", obj.id_testata, obj.anno, cn, tr) = False Then
                ' The message is shown before the connection is dropped, so the user sees it while
                ' the transaction is still pending.
                MsgBox("Indice già inserito", MsgBoxStyle.Critical, "DrateZo")

                ' From here on this instance has no transaction and no connection. Closing a
                ' connection with a pending transaction rolls it back, so earlier steps of this
                ' transaction are discarded. conferma_transazione and annulla_transazione cannot
                ' be called afterwards; a new instance or a new apri_connessione is needed.
                tr = Nothing
                cn.Close()
                cn = Nothing
                ritorno = False
            Else
                Try
                    ' The command is created inside the Try, so an exception while building any of
                    ' the parameters below is caught by the same handler as a failed execution.
                    Dim cmd As New OleDbCommand
                    cmd.Connection = cn

                    ' No counter is used for the header. The caller must supply id_testata already
                    ' filled in, and the only guard against a bad value is the -1 check and the
                    ' duplicate check above.
                    Dim sql As String = "INSERT INTO testata_documenti (id_testata,fk_tipodocumento,fk_anagrafica,denominazione,codice,indirizzo,cap,citta,prov,partita_iva,codice_fiscale,dest_denominazione,dest_indirizzo,dest_cap,dest_citta,dest_prov,fk_listino,fk_agente,data_documento,numero_documento,lettera,totale_imponibile,totale_iva,spese_incasso,spese_trasporto,bolli,totale_documento,importo_pagato,abbuono,residuo_dapagare,fk_banca,fk_pagamento,fk_causale,fk_trasporto,fk_porto,fk_aspetto,annotazioni1,anno,sconto_fattura,totale,dataora,tot_colli,tot_peso,annotazione_doc,annotazione_anag,dati_trasportatore,rimorchio,motrice,allega,fk_registro,fk_magazzino,data_operazione,pagato,pspedana,posizione,trasbordo,usadi,nzdst,scimp,ritena,ritacc,ritpag,utile,noteddt,riford,totsc_1,totra_1,utileperc,totaqc_1,tipofatt,nomefe,statofe,utilelist,utileperclist,totacqlist,utile_cedi,attive,passive,annotazionicontratto,tiporitenuta,percsuimp,percaliqtrit,codcauspag,tipocassa,fkivacassa,rifammcassa,perciva_1,codiva_1,perccassa,percenasarco,totaleenasarco,fktestatafd,annofd,contattitel,fktrasp,dstrasp,totalepedane,pedanedate1,pedanerese1,fkfondoprov,dsfondoprov,blmag,esgiva,ntcmr,idprot,dataprot,impcassa2,trasp2,lpz,notfe) VALUES (@id_testata,@fk_tipodocumento,@fk_anagrafica,@denominazione,@codice,@indirizzo,@cap,@citta,@prov,@partita_iva,@codice_fiscale,@dest_denominazione,@dest_indirizzo,@dest_cap,@dest_citta,@dest_prov,@fk_listino,@fk_agente,@data_documento,@numero_documento,@lettera,@totale_imponibile,@totale_iva,@spese_incasso,@spese_trasporto,@bolli,@totale_documento,@importo_pagato,@abbuono,@residuo_dapagare,@fk_banca,@fk_pagamento,@fk_causale,@fk_trasporto,@fk_porto,@fk_aspetto,@annotazioni1,@anno,@sconto_fattura,@totale,@dataora,@tot_colli,@tot_peso,@annotazione_doc,@annotazione_anag,@dati_trasportatore,@rimorchio,@motrice,@allega,@fk_registro,@fk_magazzino,@data_operazione,@pagato,@pspedana,@posizione,@trasbordo,@usadi,@nzdst,@scimp,@ritena,@ritacc,@ritpag,@utile,@noteddt,@riford,@totsc_1,@totra_1,@utileperc,@totaqc_1,@tipofatt,@nomefe,@statofe,@utilelist,@utileperclist,@totacqlist,@utile_cedi,@attive,@passive,@annotazionicontratto,@tiporitenuta,@percsuimp,@percaliqtrit,@codcauspag,@tipocassa,@fkivacassa,@rifammcassa,perciva_1,codiva_1,@perccassa,@percenasarco,@totaleenasarco,@fktestatafd,@annofd,@contattitel,@fktrasp,@dstrasp,@totalepedane,@pedanedate1,@pedanerese1,@fkfondoprov,@dsfondoprov,@blmag,@esgiva,@ntcmr,@idprot,@dataprot,@impcassa2,@trasp2,@lpz,@notfe)"

                    ' OleDb binds parameters by position, not by name. The order of these calls
                    ' must follow the order of the placeholders in the column list above, and
                    ' adding or moving a column means changing both in step.
                    aggiungi_parametro(cmd, "@id_testata", OleDbType.Integer, obj.id_testata)
                    ' Property names and column names often differ, for example fk_tipodoc feeds
                    ' fk_tipodocumento. Match each call to its column by position in the list, not
                    ' by the parameter name.
                    aggiungi_parametro(cmd, "@fk_tipodocumento", OleDbType.Integer, obj.fk_tipodoc)
                    aggiungi_parametro(cmd, "@fk_anagrafica", OleDbType.Integer, obj.fk_anagrafica)
                    ' Appending "" turns a Nothing string into "", so text columns receive an
                    ' empty string rather than a missing value.
                    aggiungi_parametro(cmd, "@denominazione", OleDbType.VarChar, obj.denominazione & "")
                    aggiungi_parametro(cmd, "@codice", OleDbType.VarChar, obj.codice & "")
                    aggiungi_parametro(cmd, "@indirizzo", OleDbType.VarChar, obj.indirizzo & "")
                    aggiungi_parametro(cmd, "@cap", OleDbType.VarChar, obj.cap & "")
                    aggiungi_parametro(cmd, "@citta", OleDbType.VarChar, obj.citta & "")
                    aggiungi_parametro(cmd, "@prov", OleDbType.VarChar, obj.prov & "")
                    aggiungi_parametro(cmd, "@partita_iva", OleDbType.VarChar, obj.partita_iva & "")
                    aggiungi_parametro(cmd, "@codice_fiscale", OleDbType.VarChar, obj.codice_fiscale & "")
                    ' The destination block reads the *_dest properties and writes them to the
                    ' dest_* columns, in the same order as the placeholders.
                    aggiungi_parametro(cmd, "@dest_denominazione", OleDbType.VarChar, obj.denominazione_dest & "")
                    aggiungi_parametro(cmd, "@dest_indirizzo", OleDbType.VarChar, obj.indirizzo_dest & "")
                    aggiungi_parametro(cmd, "@dest_cap", OleDbType.VarChar, obj.cap_dest & "")
                    aggiungi_parametro(cmd, "@dest_citta", OleDbType.VarChar, obj.citta_dest & "")
                    aggiungi_parametro(cmd, "@dest_prov", OleDbType.VarChar, obj.prov_dest & "")
                    aggiungi_parametro(cmd, "@fk_listino", OleDbType.Integer, obj.fk_listino)
                    aggiungi_parametro(cmd, "@fk_agente", OleDbType.Integer, obj.fk_agente)
                    ' data_documento is sent as a Date with no IsDate check. The stock movement
                    ' insert, by contrast, turns an unparseable data_documento into NULL.
                    aggiungi_parametro(cmd, "@data_documento", OleDbType.Date, obj.data_documento)
                    aggiungi_parametro(cmd, "@numero_documento", OleDbType.Integer, obj.numero_documento)
                    aggiungi_parametro(cmd, "@lettera", OleDbType.VarChar, obj.lettera & "")
                    ' Amounts are sent as Double, so they are stored as binary floating point
                    ' values. Nothing here rounds them to two decimals.
                    aggiungi_parametro(cmd, "@totale_imponibile", OleDbType.Double, obj.totale_imponibile)
                    aggiungi_parametro(cmd, "@totale_iva", OleDbType.Double, obj.totale_iva)
                    aggiungi_parametro(cmd, "@spese_incasso", OleDbType.Double, obj.spese_incasso)
                    aggiungi_parametro(cmd, "@spese_trasporto", OleDbType.Double, obj.spese_trasporto)
                    aggiungi_parametro(cmd, "@bolli", OleDbType.Double, obj.bolli)
                    aggiungi_parametro(cmd, "@totale_documento", OleDbType.Double, obj.totale_documento)
                    aggiungi_parametro(cmd, "@importo_pagato", OleDbType.Double, obj.importo_pagato)
                    ' abbuono is sent as text even though the amounts around it are Double, so
                    ' whatever string form the property holds is stored.
                    aggiungi_parametro(cmd, "@abbuono", OleDbType.VarChar, obj.abbuono & "")
                    aggiungi_parametro(cmd, "@residuo_dapagare", OleDbType.Double, obj.residuo_da_pagare)
                    aggiungi_parametro(cmd, "@fk_banca", OleDbType.Integer, obj.fk_banca)
                    aggiungi_parametro(cmd, "@fk_pagamento", OleDbType.Integer, obj.fk_pagamento)
                    aggiungi_parametro(cmd, "@fk_causale", OleDbType.Integer, obj.fk_causale)
                    aggiungi_parametro(cmd, "@fk_trasporto", OleDbType.Integer, obj.fk_trasporto)
                    aggiungi_parametro(cmd, "@fk_porto", OleDbType.Integer, obj.fk_porto)
                    aggiungi_parametro(cmd, "@fk_aspetto", OleDbType.Integer, obj.fk_aspetto)
                    aggiungi_parametro(cmd, "@annotazioni1", OleDbType.VarChar, obj.annotazioni1 & "")
                    ' anno is both half of the duplicate key checked above and a column written
                    ' here. Both come from obj.anno, so the checked pair and the written pair
                    ' always match.
                    aggiungi_parametro(cmd, "@anno", OleDbType.Integer, obj.anno)
                    aggiungi_parametro(cmd, "@sconto_fattura", OleDbType.VarChar, obj.sconto_fattura & "")
                    aggiungi_parametro(cmd, "@totale", OleDbType.Double, obj.totale)
                    ' Appending "" turns data_ora into its string form, and that string, not a
                    ' Date value, is what the dataora column receives.
                    aggiungi_parametro(cmd, "@dataora", OleDbType.VarChar, obj.data_ora & "")
                    aggiungi_parametro(cmd, "@tot_colli", OleDbType.Double, obj.totale_colli)
                    aggiungi_parametro(cmd, "@tot_peso", OleDbType.Double, obj.totale_peso)
                    aggiungi_parametro(cmd, "@annotazione_doc", OleDbType.VarChar, obj.annotazione_documento & "")
                    aggiungi_parametro(cmd, "@annotazione_anag", OleDbType.VarChar, obj.annotazione_anagrafica & "")
                    aggiungi_parametro(cmd, "@dati_trasportatore", OleDbType.VarChar, obj.dati_trasportatore & "")
                    aggiungi_parametro(cmd, "@rimorchio", OleDbType.VarChar, obj.targa_rimorchio & "")
                    aggiungi_parametro(cmd, "@motrice", OleDbType.VarChar, obj.targa_motrice & "")
                    ' Boolean properties pass straight through as OleDbType.Boolean. allega,
                    ' pagato, usadi, scimp, ritpag, attive, passive and blmag are stored exactly
                    ' as the object holds them.
                    aggiungi_parametro(cmd, "@allega", OleDbType.Boolean, obj.allega)
                    aggiungi_parametro(cmd, "@fk_registro", OleDbType.Integer, obj.fk_registro)
                    aggiungi_parametro(cmd, "@fk_magazzino", OleDbType.Integer, obj.fk_magazzino)
                    ' data_operazione has no date check either. Whatever value the property holds
                    ' is sent as a Date.
                    aggiungi_parametro(cmd, "@data_operazione", OleDbType.Date, obj.data_operazione)
                    aggiungi_parametro(cmd, "@pagato", OleDbType.Boolean, obj.pagato)
                    aggiungi_parametro(cmd, "@pspedana", OleDbType.Double, obj.peso_pedana)
                    aggiungi_parametro(cmd, "@posizione", OleDbType.VarChar, obj.posizione & "")
                    aggiungi_parametro(cmd, "@trasbordo", OleDbType.VarChar, obj.trasbordo & "")
                    aggiungi_parametro(cmd, "@usadi", OleDbType.Boolean, obj.usa_di)
                    aggiungi_parametro(cmd, "@nzdst", OleDbType.VarChar, obj.nazione_destinazione & "")
                    aggiungi_parametro(cmd, "@scimp", OleDbType.Boolean, obj.sconto_importo)
                    aggiungi_parametro(cmd, "@ritena", OleDbType.Double, obj.ritenuta_enasarco)
                    aggiungi_parametro(cmd, "@ritacc", OleDbType.Double, obj.ritenuta_acconto)
                    aggiungi_parametro(cmd, "@ritpag", OleDbType.Boolean, obj.ritenuta_pagata)
                    aggiungi_parametro(cmd, "@utile", OleDbType.Double, obj.utile)
                    ' note_ddt is sent as LongVarChar, the OleDb type for long text, while most
                    ' other notes in this list are sent as VarChar.
                    aggiungi_parametro(cmd, "@noteddt", OleDbType.LongVarChar, obj.note_ddt & "")
                    aggiungi_parametro(cmd, "@riford", OleDbType.VarChar, obj.rifordine & "")
                    aggiungi_parametro(cmd, "@totsc_1", OleDbType.Double, obj.totale_sconto)
                    aggiungi_parametro(cmd, "@totra_1", OleDbType.Double, obj.totale_ritenuta_acconto)
                    aggiungi_parametro(cmd, "@utileperc", OleDbType.Double, obj.utile_in_percentuale)
                    aggiungi_parametro(cmd, "@totaqc_1", OleDbType.Double, obj.totale_acquisto)
                    aggiungi_parametro(cmd, "@tipofatt", OleDbType.VarChar, obj.tipo_fatturato & "")
                    aggiungi_parametro(cmd, "@nomefe", OleDbType.VarChar, obj.nome_fattura_elettronica & "")
                    ' stato_fattura_elettronica is also sent as LongVarChar, unlike
                    ' nome_fattura_elettronica just above it.
                    aggiungi_parametro(cmd, "@statofe", OleDbType.LongVarChar, obj.stato_fattura_elettronica & "")
                    aggiungi_parametro(cmd, "@utilelist", OleDbType.Double, obj.utile_listino)
                    aggiungi_parametro(cmd, "@utileperclist", OleDbType.Double, obj.utile_percentuale_listino)
                    aggiungi_parametro(cmd, "@totacqlist", OleDbType.Double, obj.totale_acquisto_listino)
                    aggiungi_parametro(cmd, "@utile_cedi", OleDbType.Double, obj.utile_cedi)
                    ' solo_attive and solo_passive feed the attive and passive columns. Neither
                    ' column is in the header update's SET list, so only the insert writes them.
                    aggiungi_parametro(cmd, "@attive", OleDbType.Boolean, obj.solo_attive)
                    aggiungi_parametro(cmd, "@passive", OleDbType.Boolean, obj.solo_passive)
                    aggiungi_parametro(cmd, "@annotazionicontratto", OleDbType.VarChar, obj.annotazione_per_contratto & "")
                    aggiungi_parametro(cmd, "@tiporitenuta", OleDbType.VarChar, obj.tipo_ritenuta & "")
                    aggiungi_parametro(cmd, "@percsuimp", OleDbType.Double, obj.percentuale_imponibile_ritenuta)
                    aggiungi_parametro(cmd, "@percaliqtrit", OleDbType.Double, obj.percentuale_calcolo_aliquota_ritenuta)
                    aggiungi_parametro(cmd, "@codcauspag", OleDbType.VarChar, obj.codice_causale_pagamento_ritenuta & "")
                    aggiungi_parametro(cmd, "@tipocassa", OleDbType.VarChar, obj.tipo_cassa & "")
                    aggiungi_parametro(cmd, "@fkivacassa", OleDbType.Integer, obj.fk_ivacassa)
                    aggiungi_parametro(cmd, "@rifammcassa", OleDbType.VarChar, obj.rif_normativo_cassa & "")
                    aggiungi_parametro(cmd, "@perciva_1", OleDbType.Double, obj.percentuale_iva_cassa)
                    aggiungi_parametro(cmd, "@codiva_1", OleDbType.VarChar, obj.codiva_cassa & "")
                    aggiungi_parametro(cmd, "@perccassa", OleDbType.Double, obj.percentuale_cassa)
                    aggiungi_parametro(cmd, "@percenasarco", OleDbType.Double, obj.percentuale_enasarco)
                    aggiungi_parametro(cmd, "@totaleenasarco", OleDbType.Double, obj.totale_enasarco)
                    ' fktestatafd and annofd are written as a pair from two separate properties.
                    ' Nothing here checks that the pair refers to an existing header.
                    aggiungi_parametro(cmd, "@fktestatafd", OleDbType.Integer, obj.fk_testatata_fattura_differita)
                    aggiungi_parametro(cmd, "@annofd", OleDbType.Integer, obj.anno_fatturadifferita)
                    aggiungi_parametro(cmd, "@contattitel", OleDbType.VarChar, obj.contatti_telefonici & "")
                    aggiungi_parametro(cmd, "@fktrasp", OleDbType.Integer, obj.fk_trasportatore)
                    aggiungi_parametro(cmd, "@dstrasp", OleDbType.VarChar, obj.denominazione_trasportatore & "")
                    aggiungi_parametro(cmd, "@totalepedane", OleDbType.Double, obj.totale_pedane)
                    aggiungi_parametro(cmd, "@pedanedate1", OleDbType.Double, obj.pedane_date)
                    aggiungi_parametro(cmd, "@pedanerese1", OleDbType.Double, obj.pedane_rese)
                    aggiungi_parametro(cmd, "@fkfondoprov", OleDbType.Integer, obj.fk_fondo_provenienza)
                    aggiungi_parametro(cmd, "@dsfondoprov", OleDbType.LongVarChar, obj.descrizione_fondo & "")
                    ' The same property decides, in the header update, whether that header's stock
                    ' movements are rewritten. The update itself does not store blmag again.
                    aggiungi_parametro(cmd, "@blmag", OleDbType.Boolean, obj.blocca_eliminazione_magazzino)
                    aggiungi_parametro(cmd, "@esgiva", OleDbType.VarChar, obj.esigibilita_iva & "")
                    aggiungi_parametro(cmd, "@ntcmr", OleDbType.VarChar, obj.descrizione_cmr & "")
                    aggiungi_parametro(cmd, "@idprot", OleDbType.VarChar, obj.id_protocollo & "")
                    ' dataprot is stored as text, not as a Date, so the protocol date keeps
                    ' whatever string form data_protocollo has.
                    aggiungi_parametro(cmd, "@dataprot", OleDbType.VarChar, obj.data_protocollo & "")
                    aggiungi_parametro(cmd, "@impcassa2", OleDbType.Double, obj.imponibile_cassa)
                    aggiungi_parametro(cmd, "@trasp2", OleDbType.VarChar, obj.trasportatore2 & "")
                    aggiungi_parametro(cmd, "@lpz", OleDbType.VarChar, obj.luogo_di_partenza & "")
                    aggiungi_parametro(cmd, "@notfe", OleDbType.VarChar, obj.notfiche_fattura_elettronica & "")
                    ' CommandText is set after the parameters. Binding happens only when the
                    ' command executes, so the order of these two steps does not change the
                    ' result.
                    cmd.CommandText = sql

                    ' Without this assignment ExecuteNonQuery fails, because the connection has a
                    ' pending local transaction.
                    cmd.Transaction = tr
                    ' An INSERT with a VALUES list either adds exactly one row or throws, so the
                    ' ignored row count of ExecuteNonQuery tells nothing more here.
                    cmd.ExecuteNonQuery()
                    ' Dispose releases the command at once. Setting cmd to Nothing afterwards only
                    ' drops the local reference.
                    cmd.Dispose()
                    cmd = Nothing
                    ritorno = True
                Catch ex As Exception
                    ritorno = False
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
                End Try
                ' Returns from inside the Else, so the final Return below is reached only on the
                ' -1 path.
                Return ritorno
            End If

        End If
        ' The function value is never assigned on the -1 path, so this returns False.
        Return esegui_transazione_inserisci_testata_documento
    End Function
    ''' <summary>
    ''' Inserts one document line keyed by id_riga and anno, with the same -1 and duplicate checks
    ''' as the header insert.
    ''' </summary>
    Public Function esegui_transazione_inserisci_rigo(ByVal objrighe As tabella_righe_documenti) As Boolean
        ' Every early exit in this method returns False directly; ritorno only carries the outcome
        ' of the Try block.
        Dim ritorno As Boolean = False
        Try
            ' The -1 check sits inside the Try, so its early Return leaves without touching the
            ' database.
            If objrighe.id_riga = -1 Then
                MsgBox("Errore contatore", MsgBoxStyle.Critical, "DrateZo")
                Return False
            End If
            ' On a duplicate the whole transaction is discarded by closing the connection, as in
            ' the header insert.
            If verifica_id("righe_documenti", "id_riga", "anno", objrighe.id_riga, objrighe.anno, cn, tr) = False Then
                MsgBox("Indice già inserito", MsgBoxStyle.Critical, "DrateZo")
                tr = Nothing
                cn.Close()
                cn = Nothing
                Return False
            End If
            ' The command is built only after both checks pass, so a rejected line never reaches
            ' any parameter code.
            Dim cmd As New OleDbCommand
            cmd.Connection = cn

            ' fk_testata links the line to its header row. Nothing here checks that the header
            ' exists; it may have been inserted earlier in the same transaction.
            Dim sql As String = "INSERT INTO righe_documenti (id_riga,fk_testata,codice_articolo,descrizione_articolo,um,qta,prezzo_netto,sconto,importo_netto,iva,importo_ivato,fk_articolo,anno,codlotto,peso_lordo,fk_tipoimballo,descrizione_imballo,colli,peso_netto,fk_iva,cod_iva,descrizione_iva,imposta,fk_recipiente,annota,annata,fkregistro,fknomeclatore,fklottoconf,pedane,colli1,contcolli,pzacq,utile_rigo,note_rigo,pzord,utileperc_rigo,impnettoacq,tipofatt1,psntcas,pslrdcas,pos1,targa1,rigoddt,testataddt,annoddt,ltrec,fkped,pclr,ptgl,barcode,confezionatorg,prezzo_ivato,fksottoimballo,lottorec1) VALUES (@id_riga,@fk_testata,@codice_articolo,@descrizione_articolo,@um,@qta,@prezzo_netto,@sconto,@importo_netto,@iva,@importo_ivato,@fk_articolo,@anno,@codlotto,@peso_lordo,@fk_tipoimballo,@descrizione_imballo,@colli,@peso_netto,@fk_iva,@cod_iva,@descrizione_iva,@imposta,@fk_recipiente,@annota,@annata,@fkregistro,@fknomeclatore,@fklottoconf,@pedane,@colli1,contcolli,@pzacq,@utile_rigo,@note_rigo,@pzord,@utileperc_rigo,@impnettoacq,@tipofatt1,@psntcas,@pslrdcas,@pos1,@targa1,@rigoddt,@testataddt,@annoddt,@ltrec,@fkped,@pclr,@ptgl,@barcode,@confezionatorg,@prezzo_ivato,@fksottoimballo,@lottorec1)"
            ' Parameters must stay in the same order as the column list, because binding is
            ' positional.
            aggiungi_parametro(cmd, "@id_riga", OleDbType.Integer, objrighe.id_riga)
            aggiungi_parametro(cmd, "@fk_testata", OleDbType.Integer, objrighe.fk_testata)
            aggiungi_parametro(cmd, "@codice_articolo", OleDbType.VarChar, objrighe.codice_articolo & "")
            aggiungi_parametro(cmd, "@descrizione_articolo", OleDbType.VarChar, objrighe.descrizione_articolo & "")
            aggiungi_parametro(cmd, "@um", OleDbType.VarChar, objrighe.um & "")
            ' qta and the prices and amounts that follow are sent as Double, with no rounding
            ' applied here.
            aggiungi_parametro(cmd, "@qta", OleDbType.Double, objrighe.qta)
            aggiungi_parametro(cmd, "@prezzo_netto", OleDbType.Double, objrighe.prezzo_netto)
            ' sconto is sent as text, so the discount is stored in the string form the object
            ' holds, not as a number.
            aggiungi_parametro(cmd, "@sconto", OleDbType.VarChar, objrighe.sconto & "")
            aggiungi_parametro(cmd, "@importo_netto", OleDbType.Double, objrighe.importo_netto)
            aggiungi_parametro(cmd, "@iva", OleDbType.Double, objrighe.iva)
            aggiungi_parametro(cmd, "@importo_ivato", OleDbType.Double, objrighe.importo_ivato)
            ' fk_articolo is sent as VarChar here and in the line update, but as Integer in the
            ' stock movement insert. It also has no "" append, so a Nothing value is passed as it
            ' is.
            aggiungi_parametro(cmd, "@fk_articolo", OleDbType.VarChar, objrighe.fk_articolo)
            ' anno comes after fk_articolo in the column list, not next to id_riga, and this call
            ' keeps that position.
            aggiungi_parametro(cmd, "@anno", OleDbType.Integer, objrighe.anno)
            aggiungi_parametro(cmd, "@codlotto", OleDbType.VarChar, objrighe.codice_lotto & "")
            aggiungi_parametro(cmd, "@peso_lordo", OleDbType.Double, objrighe.peso_lordo)
            aggiungi_parametro(cmd, "@fk_tipoimballo", OleDbType.Integer, objrighe.fk_imballo)
            aggiungi_parametro(cmd, "@descrizione_imballo", OleDbType.VarChar, objrighe.descrizione_imballo & "")
            aggiungi_parametro(cmd, "@colli", OleDbType.Double, objrighe.colli)
            aggiungi_parametro(cmd, "@peso_netto", OleDbType.Double, objrighe.peso_netto)
            aggiungi_parametro(cmd, "@fk_iva", OleDbType.Integer, objrighe.fk_iva)
            aggiungi_parametro(cmd, "@cod_iva", OleDbType.VarChar, objrighe.codice_iva & "")
            aggiungi_parametro(cmd, "@descrizione_iva", OleDbType.VarChar, objrighe.descrizione_iva & "")
            aggiungi_parametro(cmd, "@imposta", OleDbType.Double, objrighe.imposta)
            aggiungi_parametro(cmd, "@fk_recipiente", OleDbType.Integer, objrighe.fk_recipiente)
            ' The Boolean annota column is filled from the object's note property.
            aggiungi_parametro(cmd, "@annota", OleDbType.Boolean, objrighe.note)
            aggiungi_parametro(cmd, "@annata", OleDbType.VarChar, objrighe.annata & "")
            aggiungi_parametro(cmd, "@fkregistro", OleDbType.Integer, objrighe.fkregistro)
            aggiungi_parametro(cmd, "@fknomeclatore", OleDbType.Integer, objrighe.fk_nomeclatore)
            aggiungi_parametro(cmd, "@fklottoconf", OleDbType.Integer, objrighe.fk_lotto_confezionato)
            aggiungi_parametro(cmd, "@pedane", OleDbType.Double, objrighe.pedane)
            aggiungi_parametro(cmd, "@colli1", OleDbType.Double, objrighe.colli1)
            aggiungi_parametro(cmd, "@contcolli", OleDbType.Boolean, objrighe.conteggio_acolli)
            aggiungi_parametro(cmd, "@pzacq", OleDbType.Double, objrighe.prezzo_acquisto)
            aggiungi_parametro(cmd, "@utile_rigo", OleDbType.Double, objrighe.utile_rigo)
            aggiungi_parametro(cmd, "@note_rigo", OleDbType.VarChar, objrighe.note_rigo & "")
            aggiungi_parametro(cmd, "@pzord", OleDbType.Double, objrighe.prezzo_ordine)
            aggiungi_parametro(cmd, "@utileperc_rigo", OleDbType.Double, objrighe.utile_percentuale)
            aggiungi_parametro(cmd, "@impnettoacq", OleDbType.Double, objrighe.importo_netto_acquisto)
            aggiungi_parametro(cmd, "@tipofatt1", OleDbType.VarChar, objrighe.tipo_fatturato & "")
            aggiungi_parametro(cmd, "@psntcas", OleDbType.Double, objrighe.peso_netto_cassetta)
            aggiungi_parametro(cmd, "@pslrdcas", OleDbType.Double, objrighe.peso_lordo_cassetta)
            aggiungi_parametro(cmd, "@pos1", OleDbType.VarChar, objrighe.posizione & "")
            aggiungi_parametro(cmd, "@targa1", OleDbType.VarChar, objrighe.targa & "")
            ' rigoddt, testataddt and annoddt are written as three separate integers from
            ' rigo_ddt, testata_ddt and anno_ddt. Nothing here checks that they point to an
            ' existing row.
            aggiungi_parametro(cmd, "@rigoddt", OleDbType.Integer, objrighe.rigo_ddt)
            aggiungi_parametro(cmd, "@testataddt", OleDbType.Integer, objrighe.testata_ddt)
            aggiungi_parametro(cmd, "@annoddt", OleDbType.Integer, objrighe.anno_ddt)
            aggiungi_parametro(cmd, "@ltrec", OleDbType.VarChar, objrighe.id_lotto_recipiente & "")
            aggiungi_parametro(cmd, "@fkped", OleDbType.Integer, objrighe.fk_pedana)
            ' colore and taglie feed the pclr and ptgl columns as text.
            aggiungi_parametro(cmd, "@pclr", OleDbType.VarChar, objrighe.colore & "")
            aggiungi_parametro(cmd, "@ptgl", OleDbType.VarChar, objrighe.taglie & "")
            aggiungi_parametro(cmd, "@barcode", OleDbType.VarChar, objrighe.barcode & "")
            aggiungi_parametro(cmd, "@confezionatorg", OleDbType.Boolean, objrighe.confezionato)
            aggiungi_parametro(cmd, "@prezzo_ivato", OleDbType.Double, objrighe.prezzo_ivato)
            aggiungi_parametro(cmd, "@fksottoimballo", OleDbType.Integer, objrighe.fk_sottoimballo)
            ' lottorec is the last parameter because lottorec1 is the last column. A column added
            ' after it needs a new call after this one.
            aggiungi_parametro(cmd, "@lottorec1", OleDbType.VarChar, objrighe.lottorec & "")

            cmd.CommandText = sql

            cmd.Transaction = tr
            cmd.ExecuteNonQuery()
            cmd = Nothing
            ritorno = True
        Catch ex As Exception
            ' The transaction is neither committed nor rolled back here. Any earlier statements of
            ' this transaction stay pending for the caller to decide.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            ritorno = False
        End Try
        Return ritorno
    End Function
    ''' <summary>
    ''' Overwrites every column of the line identified by id_riga and anno. If no row matches,
    ''' nothing changes and the method still returns True, because the affected-row count is not
    ''' checked.
    ''' </summary>
    Public Function esegui_transazione_aggiorna_rigo(ByVal objrighe As tabella_righe_documenti) As Boolean
        Dim ritorno As Boolean = False
        Try
            Dim cmd As New OleDbCommand
            cmd.Connection = cn


            ' Every SET column is overwritten from the object, so the caller must load the full
            ' line first. A property left at its default is written back as that default. id_riga
            ' and anno are only in WHERE, so the key never changes.
            Dim sql As String = "UPDATE righe_documenti SET " _
            & "fk_testata=@fk_testata," _
            & "codice_articolo=@codice_articolo," _
            & "descrizione_articolo=@descrizione_articolo," _
            & "um=@um," _
            & "qta=@qta," _
            & "prezzo_netto=@prezzo_netto," _
            & "sconto=@sconto," _
            & "importo_netto=@importo_netto," _
            & "iva=@iva," _
            & "importo_ivato=@importo_ivato," _
            & "fk_articolo=@fk_articolo," _
            & "codlotto=@codlotto," _
            & "peso_lordo=@peso_lordo," _
            & "fk_tipoimballo=@fk_tipoimballo," _
            & "descrizione_imballo=@descrizione_imballo," _
            & "colli=@colli," _
            & "peso_netto=@peso_netto," _
            & "fk_iva=@fk_iva," _
            & "cod_iva=@cod_iva," _
            & "descrizione_iva=@descrizione_iva," _
            & "imposta=@imposta," _
            & "fk_recipiente=@fk_recipiente," _
            & "annota=@annota," _
            & "annata=@annata," _
            & "fkregistro=@fkregistro," _
            & "fknomeclatore=@fknomeclatore," _
            & "fklottoconf=@fklottoconf," _
            & "pedane=@pedane," _
            & "colli1=@colli1," _
            & "contcolli=@contcolli," _
            & "pzacq=@pzacq," _
            & "utile_rigo=@utile_rigo," _
            & "note_rigo=@note_rigo," _
            & "pzord=@pzord," _
            & "utileperc_rigo=@utileperc_rigo," _
            & "impnettoacq=@impnettoacq," _
            & "tipofatt1=@tipofatt1," _
            & "psntcas=@psntcas," _
            & "pslrdcas=@pslrdcas," _
            & "rigoddt=@rigoddt," _
            & "testataddt=@testataddt," _
            & "annoddt=@annoddt," _
            & "pos1=@pos1," _
            & "ltrec=@ltrec," _
            & "fkped=@fkped," _
            & "pclr=@pclr," _
            & "ptgl=@ptgl," _
            & "barcode=@barcode," _
            & "confezionatorg=@confezionatorg," _
            & "prezzo_ivato=@prezzo_ivato," _
            & "fksottoimballo=@fksottoimballo," _
            & "lottorec1=@lottorec1" _
            & " WHERE id_riga=@id_riga AND anno=@anno"
            ' The SET values come first, in the order of the SET list; id_riga and anno are added
            ' last because the WHERE clause is the last part of the text.
            aggiungi_parametro(cmd, "@fk_testata", OleDbType.Integer, objrighe.fk_testata)
            ' The SET values follow the SET list, which is not the same as the insert's column
            ' list. Copying parameter calls between the two methods needs checking against each
            ' SQL text.
            aggiungi_parametro(cmd, "@codice_articolo", OleDbType.VarChar, objrighe.codice_articolo & "")
            aggiungi_parametro(cmd, "@descrizione_articolo", OleDbType.VarChar, objrighe.descrizione_articolo & "")
            aggiungi_parametro(cmd, "@um", OleDbType.VarChar, objrighe.um & "")
            aggiungi_parametro(cmd, "@qta", OleDbType.Double, objrighe.qta)
            aggiungi_parametro(cmd, "@prezzo_netto", OleDbType.Double, objrighe.prezzo_netto)
            aggiungi_parametro(cmd, "@sconto", OleDbType.VarChar, objrighe.sconto & "")
            aggiungi_parametro(cmd, "@importo_netto", OleDbType.Double, objrighe.importo_netto)
            aggiungi_parametro(cmd, "@iva", OleDbType.Double, objrighe.iva)
            aggiungi_parametro(cmd, "@importo_ivato", OleDbType.Double, objrighe.importo_ivato)
            aggiungi_parametro(cmd, "@fk_articolo", OleDbType.VarChar, objrighe.fk_articolo)
            aggiungi_parametro(cmd, "@codlotto", OleDbType.VarChar, objrighe.codice_lotto & "")
            aggiungi_parametro(cmd, "@peso_lordo", OleDbType.Double, objrighe.peso_lordo)
            aggiungi_parametro(cmd, "@fk_tipoimballo", OleDbType.Integer, objrighe.fk_imballo)
            aggiungi_parametro(cmd, "@descrizione_imballo", OleDbType.VarChar, objrighe.descrizione_imballo & "")
            aggiungi_parametro(cmd, "@colli", OleDbType.Double, objrighe.colli)
            aggiungi_parametro(cmd, "@peso_netto", OleDbType.Double, objrighe.peso_netto)
            aggiungi_parametro(cmd, "@fk_iva", OleDbType.Integer, objrighe.fk_iva)
            aggiungi_parametro(cmd, "@cod_iva", OleDbType.VarChar, objrighe.codice_iva & "")
            aggiungi_parametro(cmd, "@descrizione_iva", OleDbType.VarChar, objrighe.descrizione_iva & "")
            aggiungi_parametro(cmd, "@imposta", OleDbType.Double, objrighe.imposta)
            aggiungi_parametro(cmd, "@fk_recipiente", OleDbType.Integer, objrighe.fk_recipiente)
            aggiungi_parametro(cmd, "@annota", OleDbType.Boolean, objrighe.note)
            aggiungi_parametro(cmd, "@annata", OleDbType.VarChar, objrighe.annata & "")
            aggiungi_parametro(cmd, "@fkregistro", OleDbType.Integer, objrighe.fkregistro)
            aggiungi_parametro(cmd, "@fknomeclatore", OleDbType.Integer, objrighe.fk_nomeclatore)
            ' fk_lotto_confezionato is overwritten like every other SET column, including with 0
            ' if the object holds 0.
            aggiungi_parametro(cmd, "@fklottoconf", OleDbType.Integer, objrighe.fk_lotto_confezionato)
            aggiungi_parametro(cmd, "@pedane", OleDbType.Double, objrighe.pedane)
            aggiungi_parametro(cmd, "@colli1", OleDbType.Double, objrighe.colli1)
            aggiungi_parametro(cmd, "@contcolli", OleDbType.Boolean, objrighe.conteggio_acolli)
            aggiungi_parametro(cmd, "@pzacq", OleDbType.Double, objrighe.prezzo_acquisto)
            aggiungi_parametro(cmd, "@utile_rigo", OleDbType.Double, objrighe.utile_rigo)
            aggiungi_parametro(cmd, "@note_rigo", OleDbType.VarChar, objrighe.note_rigo & "")
            aggiungi_parametro(cmd, "@pzord", OleDbType.Double, objrighe.prezzo_ordine)
            aggiungi_parametro(cmd, "@utileperc_rigo", OleDbType.Double, objrighe.utile_percentuale)
            aggiungi_parametro(cmd, "@impnettoacq", OleDbType.Double, objrighe.importo_netto_acquisto)
            aggiungi_parametro(cmd, "@tipofatt1", OleDbType.VarChar, objrighe.tipo_fatturato & "")
            aggiungi_parametro(cmd, "@psntcas", OleDbType.Double, objrighe.peso_netto_cassetta)
            aggiungi_parametro(cmd, "@pslrdcas", OleDbType.Double, objrighe.peso_lordo_cassetta)
            ' Here rigoddt, testataddt and annoddt come before pos1, while in the insert they come
            ' after targa1. The order of these calls follows this SET list.
            aggiungi_parametro(cmd, "@rigoddt", OleDbType.Integer, objrighe.rigo_ddt)
            aggiungi_parametro(cmd, "@testataddt", OleDbType.Integer, objrighe.testata_ddt)
            aggiungi_parametro(cmd, "@annoddt", OleDbType.Integer, objrighe.anno_ddt)
            ' targa1 is not in this SET list, so an update leaves the line's plate as stored. Only
            ' the header update copies targa_rimorchio onto the lines.
            aggiungi_parametro(cmd, "@pos1", OleDbType.VarChar, objrighe.posizione & "")
            aggiungi_parametro(cmd, "@ltrec", OleDbType.VarChar, objrighe.id_lotto_recipiente & "")
            aggiungi_parametro(cmd, "@fkped", OleDbType.Integer, objrighe.fk_pedana)
            aggiungi_parametro(cmd, "@pclr", OleDbType.VarChar, objrighe.colore & "")
            aggiungi_parametro(cmd, "@ptgl", OleDbType.VarChar, objrighe.taglie & "")
            aggiungi_parametro(cmd, "@barcode", OleDbType.VarChar, objrighe.barcode & "")
            aggiungi_parametro(cmd, "@confezionatorg", OleDbType.Boolean, objrighe.confezionato)
            aggiungi_parametro(cmd, "@prezzo_ivato", OleDbType.Double, objrighe.prezzo_ivato)
            aggiungi_parametro(cmd, "@fksottoimballo", OleDbType.Integer, objrighe.fk_sottoimballo)
            ' lottorec fills the last SET slot, just before the two WHERE parameters that follow.
            aggiungi_parametro(cmd, "@lottorec1", OleDbType.VarChar, objrighe.lottorec & "")
            ' These two must remain the final parameters, matching the WHERE clause.
            aggiungi_parametro(cmd, "@id_riga", OleDbType.Integer, objrighe.id_riga)
            aggiungi_parametro(cmd, "@anno", OleDbType.Integer, objrighe.anno)
            cmd.CommandText = sql

            cmd.Transaction = tr
            cmd.ExecuteNonQuery()
            cmd = Nothing
            ritorno = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            ritorno = False
        End Try
        Return ritorno
    End Function


    ''' <summary>
    ''' Inserts one stock movement keyed by id_magazzino and anno. It changes the object passed in:
    ''' colli counts and packaging counts are rewritten, and numero_operazione and
    ''' cod_operazione_causale may be replaced by counter values.
    ''' </summary>
    Public Function esegui_transazione_inserisci_magazzino(ByVal objmag As tabella_movimenti_magazzino) As Boolean
        Dim ritorno As Boolean = False
        Try
            Dim cmd As New OleDbCommand
            cmd.Connection = cn

            ' There is one placeholder per column. The calls below must follow it exactly,
            ' including the branches for @data and @idop_causale, which each add exactly one
            ' parameter whichever way they go.
            Dim sql As String = "INSERT INTO magazzino (id_magazzino,data,data_operazione,ndoc,fktipodoc,fk_anagrafica,denominazione_anagrafica,codice_anagrafica,fk_articolo,codice_articolo,descrizione_articolo,um,carico,scarico,prezzo_netto,iva,causale_documento,fk_testata_documento,fk_rigo_documento,anno,fk_listino,annotazione,fk_magazzino,cod_lotto,fk_catsian,fk_orsian,fk_orspecsian,ps,ef,bio,fk_cultivar,fk_registro,fk_recipiente,annata,lotto_carico,fk_nomeclatore,id_operazione_precedente,fk_lotto_confezionato,nop,fk_recdest,fk_magdest,fk_lotto_confezionamento_dest,nopsian,ctz,incvz,fkcommittente,fatturato,pagato,fkimballo,collic,collis,pdne,collitot,fkivart,poszn,targa,fkfd,idltrec,idop_causale,dataop1,colore,taglia,barcode1,confezionato,caricoimb,scaricoimb,fktracciaimb,fksottoimballom,lottorecipiente) VALUES (@id_magazzino,@data,@data_operazione,@ndoc,@fktipodoc,@fk_anagrafica,@denominazione_anagrafica,@codice_anagrafica,@fk_articolo,@codice_articolo,@descrizione_articolo,@um,@carico,@scarico,@prezzo_netto,@iva,@causale_documento,@fk_testata_documento,@fk_rigo_documento,@anno,@fk_listino,@annotazione,@fk_magazzino,@cod_lotto,@fk_catsian,@fk_orsian,@fk_orspecsian,@ps,@ef,@bio,@fk_cultivar,@fk_registro,@fk_recipiente,@annata,@lotto_carico,@fk_nomeclatore,@id_operazione_precedente,@fk_lotto_confezionato,@nop,@fk_recdest,@fk_magdest,@fk_lotto_confezionamento_dest,@nopsian,@ctz,@incvz,@fkcommittente,@fatturato,@pagato,@fkimballo,@collic,@collis,@pdne,@collitot,@fkivart,@poszn,@targa,@fkfd,@idltrec,@idop_causale,@dataop1,@colore,@taglia,@barcode1,@confezionato,@caricoimb,@scaricoimb,@fktracciaimb,@fksottoimballom,@lottorecipiente)"
            ' For packed goods the colli quantities are stored as packaging load and unload, and
            ' the colli columns get 0. Example: colli_carico 12 with confezionato set gives
            ' caricoimb 12 and collic 0. Because the object itself is changed, running this again
            ' with the same object would copy the now-zero colli into the packaging fields.
            If objmag.confezionato = True Then
                objmag.carico_imballi = objmag.colli_carico
                objmag.scarico_imballi = objmag.colli_scarico
                objmag.colli_carico = 0
                objmag.colli_scarico = 0
            Else
                ' Goods that are not packed keep colli_carico and colli_scarico as given, and only
                ' the packaging quantities are forced to 0.
                objmag.carico_imballi = 0
                objmag.scarico_imballi = 0
            End If
            ' An id of 0 means no id was assigned yet, so a new id is fetched for the movement's
            ' year. Any other value, including one already used, goes on to the -1 and duplicate
            ' checks as given.
            If objmag.id_magazzino = 0 Then

                Dim mag As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
                ' The counter is asked per anno, and its result replaces id_magazzino on objmag
                ' before the checks, so a -1 from the counter is caught by the next test.
                objmag.id_magazzino = mag.contatore_record(objmag.anno)
                mag = Nothing

            End If
            ' -1 means the counter failed. The function returns False through ritorno without
            ' sending any SQL.
            If objmag.id_magazzino = -1 Then
                ritorno = False
                MsgBox("Errore contatore", MsgBoxStyle.Critical, "DrateZo")
                ' Exit Function returns the function's own value, which this method never assigns,
                ' so the result is False. ritorno is not the value returned on this path.
                Exit Function
            End If
            ' A rejected id closes the connection and drops the transaction, rolling back
            ' everything done so far.
            If verifica_id("magazzino", "id_magazzino", "anno", objmag.id_magazzino, objmag.anno, cn, tr) = False Then
                MsgBox("Indice già inserito", MsgBoxStyle.Critical, "DrateZo")
                tr = Nothing
                cn.Close()
                cn = Nothing
                Return False
            End If
            ' id_magazzino is added first, before the date branch, matching the first placeholder
            ' in VALUES.
            aggiungi_parametro(cmd, "@id_magazzino", OleDbType.Integer, objmag.id_magazzino)
            ' A data_documento that IsDate does not accept is stored as NULL. The DBNull parameter
            ' is added in this same slot so the positional order still matches @data.
            If IsDate(objmag.data_documento) = True Then
                aggiungi_parametro(cmd, "@data", OleDbType.Date, objmag.data_documento)
            Else
                ' AddWithValue infers the parameter type from DBNull. Only the position matters
                ' for binding, so the NULL lands in the data column.
                cmd.Parameters.AddWithValue("@data", DBNull.Value)
            End If

            ' data_operazione has no IsDate guard, unlike data_documento, so its value is always
            ' sent as a Date.
            aggiungi_parametro(cmd, "@data_operazione", OleDbType.Date, objmag.data_operazione)
            ' numero_documento is written to ndoc as text. The header update, when its flag is
            ' set, later overwrites ndoc with a number/letter form such as "15/A".
            aggiungi_parametro(cmd, "@ndoc", OleDbType.VarChar, objmag.numero_documento & "")
            aggiungi_parametro(cmd, "@fktipodoc", OleDbType.Integer, objmag.fk_tipodocumento)
            aggiungi_parametro(cmd, "@fk_anagrafica", OleDbType.Integer, objmag.fk_anagrafica)
            aggiungi_parametro(cmd, "@denominazione_anagrafica", OleDbType.VarChar, objmag.denominazione_anagrafica & "")
            aggiungi_parametro(cmd, "@codice_anagrafica", OleDbType.VarChar, objmag.codice_anagrafica & "")
            ' fk_articolo is sent as Integer here, while the document line statements send it as
            ' VarChar.
            aggiungi_parametro(cmd, "@fk_articolo", OleDbType.Integer, objmag.fk_articolo)
            aggiungi_parametro(cmd, "@codice_articolo", OleDbType.VarChar, objmag.codice_articolo & "")
            aggiungi_parametro(cmd, "@descrizione_articolo", OleDbType.VarChar, objmag.descrizione_articolo & "")
            aggiungi_parametro(cmd, "@um", OleDbType.VarChar, objmag.um & "")
            aggiungi_parametro(cmd, "@carico", OleDbType.Double, objmag.carico)
            aggiungi_parametro(cmd, "@scarico", OleDbType.Double, objmag.scarico)
            aggiungi_parametro(cmd, "@prezzo_netto", OleDbType.Double, objmag.prezzo_netto)
            aggiungi_parametro(cmd, "@iva", OleDbType.Double, objmag.iva)
            aggiungi_parametro(cmd, "@causale_documento", OleDbType.VarChar, objmag.causale_documento & "")
            aggiungi_parametro(cmd, "@fk_testata_documento", OleDbType.Integer, objmag.fk_testata_documento)
            aggiungi_parametro(cmd, "@fk_rigo_documento", OleDbType.Integer, objmag.fk_rigo_documento)
            aggiungi_parametro(cmd, "@anno", OleDbType.Integer, objmag.anno)
            aggiungi_parametro(cmd, "@fk_listino", OleDbType.Integer, objmag.fk_listino)
            aggiungi_parametro(cmd, "@annotazione", OleDbType.VarChar, objmag.annotazioni & "")
            aggiungi_parametro(cmd, "@fk_magazzino", OleDbType.Integer, objmag.fk_magazzino)
            aggiungi_parametro(cmd, "@cod_lotto", OleDbType.VarChar, objmag.codice_lotto & "")
            aggiungi_parametro(cmd, "@fk_catsian", OleDbType.Integer, objmag.fk_categoria_sian)
            aggiungi_parametro(cmd, "@fk_orsian", OleDbType.Integer, objmag.fk_origine_sian)
            aggiungi_parametro(cmd, "@fk_orspecsian", OleDbType.VarChar, objmag.descrizione_origine_specifica_sian & "")
            ' prima_spremitura, estratto_freddo and biologico feed the short columns ps, ef and
            ' bio as Booleans.
            aggiungi_parametro(cmd, "@ps", OleDbType.Boolean, objmag.prima_spremitura)
            aggiungi_parametro(cmd, "@ef", OleDbType.Boolean, objmag.estratto_freddo)
            aggiungi_parametro(cmd, "@bio", OleDbType.Boolean, objmag.biologico)
            aggiungi_parametro(cmd, "@fk_cultivar", OleDbType.Integer, objmag.fk_cultivar)
            aggiungi_parametro(cmd, "@fk_registro", OleDbType.Integer, objmag.fk_registro)
            aggiungi_parametro(cmd, "@fk_recipiente", OleDbType.Integer, objmag.fk_recipiente)
            aggiungi_parametro(cmd, "@annata", OleDbType.VarChar, objmag.annata & "")
            aggiungi_parametro(cmd, "@lotto_carico", OleDbType.VarChar, objmag.lotto_carico & "")
            aggiungi_parametro(cmd, "@fk_nomeclatore", OleDbType.Integer, objmag.fk_nomeclatore)
            ' id_operazione_precedente is stored as given. Nothing here checks that the earlier
            ' operation exists.
            aggiungi_parametro(cmd, "@id_operazione_precedente", OleDbType.Integer, objmag.id_operazione_precedente)
            aggiungi_parametro(cmd, "@fk_lotto_confezionato", OleDbType.Integer, objmag.fk_lotto_confezionato)
            ' Only movements with a nomenclature get a fresh operation number. Otherwise the
            ' object's current numero_operazione is stored. The counter manager receives only the
            ' connection string, not cn or tr.
            If objmag.fk_nomeclatore <> 0 Then
                Dim mag As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
                ' The value replaces numero_operazione on objmag, so calling this method twice
                ' with the same object and a non-zero fk_nomeclatore fetches two numbers.
                objmag.numero_operazione = mag.contatore_numero_operazione(objmag.anno)
                mag = Nothing
            End If
            aggiungi_parametro(cmd, "@nop", OleDbType.Integer, objmag.numero_operazione)
            aggiungi_parametro(cmd, "@fk_recdest", OleDbType.Integer, objmag.fk_rec_destinazione)
            ' fk_idmagazzino_destinazione feeds fk_magdest, and
            ' fk_lotto_confezionamento_destinazione feeds the next column.
            aggiungi_parametro(cmd, "@fk_magdest", OleDbType.Integer, objmag.fk_idmagazzino_destinazione)
            aggiungi_parametro(cmd, "@fk_lotto_confezionamento_dest", OleDbType.Integer, objmag.fk_lotto_confezionamento_destinazione)
            ' nopsian is always inserted as 0.
            aggiungi_parametro(cmd, "@nopsian", OleDbType.Integer, 0)
            aggiungi_parametro(cmd, "@ctz", OleDbType.Boolean, objmag.conto_terzi)
            aggiungi_parametro(cmd, "@incvz", OleDbType.Boolean, objmag.in_conversione)
            ' fkcommittente is stored as given, next to the conto_terzi and in_conversione flags.
            aggiungi_parametro(cmd, "@fkcommittente", OleDbType.Integer, objmag.fkcommittente)
            ' A new movement always starts as not invoiced and not paid, whatever the object
            ' holds.
            aggiungi_parametro(cmd, "@fatturato", OleDbType.Boolean, False)
            aggiungi_parametro(cmd, "@pagato", OleDbType.Boolean, False)
            aggiungi_parametro(cmd, "@fkimballo", OleDbType.Integer, objmag.fkimballo)
            ' After the packed rewrite, collic and collis are 0 for packed goods. The original
            ' counts arrive further down as caricoimb and scaricoimb.
            aggiungi_parametro(cmd, "@collic", OleDbType.Double, objmag.colli_carico)
            aggiungi_parametro(cmd, "@collis", OleDbType.Double, objmag.colli_scarico)
            aggiungi_parametro(cmd, "@pdne", OleDbType.Double, objmag.pedane)
            ' colli_totali is not touched by the packed rewrite, so it keeps the caller's value
            ' whether or not the goods are packed.
            aggiungi_parametro(cmd, "@collitot", OleDbType.Double, objmag.colli_totali)
            aggiungi_parametro(cmd, "@fkivart", OleDbType.Integer, objmag.fk_iva)
            aggiungi_parametro(cmd, "@poszn", OleDbType.VarChar, objmag.posizione & "")
            aggiungi_parametro(cmd, "@targa", OleDbType.VarChar, objmag.targa & "")
            aggiungi_parametro(cmd, "@fkfd", OleDbType.Integer, objmag.fkfondo)
            aggiungi_parametro(cmd, "@idltrec", OleDbType.VarChar, objmag.idlottorec & "")

            ' The causal operation counter is taken per fk_nomeclatore value. Without a
            ' nomenclature idop_causale is stored as 0. Both branches add exactly one parameter,
            ' so the positional order is kept.
            If objmag.fk_nomeclatore <> 0 Then
                Dim manc As New manager_tabella_nomeclatore_magazzino(stringa_di_connesione)
                ' This counter is keyed by the nomenclature id, not by the year like the
                ' numero_operazione counter above. Its result is also written back to objmag
                ' before the parameter is added.
                objmag.cod_operazione_causale = manc.contatore_numero_operazione(objmag.fk_nomeclatore)
                aggiungi_parametro(cmd, "@idop_causale", OleDbType.Integer, objmag.cod_operazione_causale)
                manc = Nothing
            Else
                aggiungi_parametro(cmd, "@idop_causale", OleDbType.Integer, 0)
            End If

            ' dataop1 keeps only the day part of data_operazione; the
            ' time of day is dropped.
            aggiungi_parametro(cmd, "@dataop1", OleDbType.Date, objmag.data_operazione.Date)
            aggiungi_parametro(cmd, "@colore", OleDbType.VarChar, objmag.colore & "")
            aggiungi_parametro(cmd, "@taglia", OleDbType.VarChar, objmag.taglia & "")
            aggiungi_parametro(cmd, "@barcode1", OleDbType.VarChar, objmag.barcode & "")
            ' confezionato is stored as well, so a stored row records which of the two colli
            ' layouts it uses.
            aggiungi_parametro(cmd, "@confezionato", OleDbType.Boolean, objmag.confezionato)
            aggiungi_parametro(cmd, "@caricoimb", OleDbType.Double, objmag.carico_imballi)
            aggiungi_parametro(cmd, "@scaricoimb", OleDbType.Double, objmag.scarico_imballi)
            ' fktracciaimb is always inserted as 0.
            aggiungi_parametro(cmd, "@fktracciaimb", OleDbType.Integer, 0)
            ' fk_sottoimballo feeds the column named fksottoimballom.
            aggiungi_parametro(cmd, "@fksottoimballom", OleDbType.Integer, objmag.fk_sottoimballo)
            aggiungi_parametro(cmd, "@lottorecipiente", OleDbType.VarChar, objmag.lottorecipiente & "")
            cmd.CommandText = sql

            cmd.Transaction = tr
            cmd.ExecuteNonQuery()
            cmd = Nothing
            ritorno = True
        Catch ex As Exception
            ' A failure here does not reset objmag. An id or operation numbers already assigned by
            ' the counters stay on the object.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            ritorno = False
        End Try
        Return ritorno
    End Function

    ''' <summary>
    ''' Updates the movement that belongs to one document line, identified by fk_testata_documento,
    ''' fk_rigo_documento and anno. The key columns and id_magazzino are not changed. If no row
    ''' matches, the method still returns True.
    ''' </summary>
    Public Function esegui_transazione_aggiorna_magazzino(ByVal objmag As tabella_movimenti_magazzino) As Boolean
        Dim ritorno As Boolean = False
        Try
            Dim cmd As New OleDbCommand
            cmd.Connection = cn
            ' The row is found by header, line and year, not by id_magazzino. If several movements
            ' share those three values, all of them get the same data. The WHERE values are
            ' written into the SQL text, while the SET values come from parameters.
            Dim sql As String = "UPDATE magazzino SET " _
& "data=@data," _
& "data_operazione=@data_operazione," _
& "ndoc=@ndoc," _
& "fktipodoc=@fktipodoc," _
& "fk_anagrafica=@fk_anagrafica," _
& "denominazione_anagrafica=@denominazione_anagrafica," _
& "codice_anagrafica=@codice_anagrafica," _
& "fk_articolo=@fk_articolo," _
& "codice_articolo=@codice_articolo," _
& "descrizione_articolo=@descrizione_articolo," _
& "um=@um," _
& "carico=@carico," _
& "scarico=@scarico," _
& "prezzo_netto=@prezzo_netto," _
& "iva=@iva," _
& "causale_documento=@causale_documento," _
& "fk_listino=@fk_listino," _
& "annotazione=@annotazione," _
& "fk_magazzino=@fk_magazzino," _
& "cod_lotto=@cod_lotto," _
& "fk_catsian=@fk_catsian," _
& "fk_orsian=@fk_orsian," _
& "fk_orspecsian=@fk_orspecsian," _
& "ps=@ps," _
& "ef=@ef," _
& "bio=@bio," _
& "fk_cultivar=@fk_cultivar," _
& "fk_registro=@fk_registro," _
& "fk_recipiente=@fk_recipiente," _
& "annata=@annata," _
& "lotto_carico=@lotto_carico," _
& "fk_nomeclatore=@fk_nomeclatore," _
& "id_operazione_precedente=@id_operazione_precedente," _
& "fk_lotto_confezionato=@fk_lotto_confezionato," _
& "fk_recdest=@fk_recdest," _
& "fk_magdest=@fk_magdest," _
& "fk_lotto_confezionamento_dest=@fk_lotto_confezionamento_dest," _
& "ctz=@ctz," _
& "incvz=@incvz," _
& "fkcommittente=@fkcommittente," _
& "fatturato=@fatturato," _
& "pagato=@pagato," _
& "fkimballo=@fkimballo," _
& "collic=@collic," _
& "collis=@collis," _
& "pdne=@pdne," _
& "collitot=@collitot," _
& "fkivart=@fkivart," _
& "poszn=@poszn," _
& "targa=@targa," _
& "fkfd=@fkfd," _
& "idltrec=@idltrec," _
& "dataop1=@dataop1," _
& "colore=@colore," _
& "taglia=@taglia," _
& "barcode1=@barcode1," _
& "confezionato=@confezionato," _
& "caricoimb=@caricoimb," _
& "scaricoimb=@scaricoimb," _
& "fksottoimballom=@fksottoimballom," _
& "lottorecipiente=@lottorecipiente" _
& " WHERE fk_testata_documento=" & CStr(objmag.fk_testata_documento) & " AND fk_rigo_documento=" & CStr(objmag.fk_rigo_documento) & " AND anno=" & CStr(objmag.anno)
            ' Same packed/not-packed rewrite as the insert. The object passed in is changed in the
            ' same way.
            If objmag.confezionato = True Then
                objmag.carico_imballi = objmag.colli_carico
                objmag.scarico_imballi = objmag.colli_scarico
                objmag.colli_carico = 0
                objmag.colli_scarico = 0
            Else
                objmag.carico_imballi = 0
                objmag.scarico_imballi = 0
            End If
            ' A value that IsDate rejects becomes NULL in the data column, in the first parameter
            ' slot.
            If IsDate(objmag.data_documento) = True Then
                ' @data is the first SET column, so this branch must stay the first parameter
                ' added.
                aggiungi_parametro(cmd, "@data", OleDbType.Date, objmag.data_documento)
            Else
                cmd.Parameters.AddWithValue("@data", DBNull.Value)
            End If

            aggiungi_parametro(cmd, "@data_operazione", OleDbType.Date, objmag.data_operazione)
            aggiungi_parametro(cmd, "@ndoc", OleDbType.VarChar, objmag.numero_documento & "")
            aggiungi_parametro(cmd, "@fktipodoc", OleDbType.Integer, objmag.fk_tipodocumento)
            aggiungi_parametro(cmd, "@fk_anagrafica", OleDbType.Integer, objmag.fk_anagrafica)
            aggiungi_parametro(cmd, "@denominazione_anagrafica", OleDbType.VarChar, objmag.denominazione_anagrafica & "")
            aggiungi_parametro(cmd, "@codice_anagrafica", OleDbType.VarChar, objmag.codice_anagrafica & "")
            aggiungi_parametro(cmd, "@fk_articolo", OleDbType.Integer, objmag.fk_articolo)
            aggiungi_parametro(cmd, "@codice_articolo", OleDbType.VarChar, objmag.codice_articolo & "")
            aggiungi_parametro(cmd, "@descrizione_articolo", OleDbType.VarChar, objmag.descrizione_articolo & "")
            aggiungi_parametro(cmd, "@um", OleDbType.VarChar, objmag.um & "")
            aggiungi_parametro(cmd, "@carico", OleDbType.Double, objmag.carico)
            aggiungi_parametro(cmd, "@scarico", OleDbType.Double, objmag.scarico)
            aggiungi_parametro(cmd, "@prezzo_netto", OleDbType.Double, objmag.prezzo_netto)
            aggiungi_parametro(cmd, "@iva", OleDbType.Double, objmag.iva)
            aggiungi_parametro(cmd, "@causale_documento", OleDbType.VarChar, objmag.causale_documento & "")
            ' fk_testata_documento and fk_rigo_documento are not in SET, so an update never moves
            ' a movement to another document line.
            aggiungi_parametro(cmd, "@fk_listino", OleDbType.Integer, objmag.fk_listino)
            aggiungi_parametro(cmd, "@annotazione", OleDbType.VarChar, objmag.annotazioni & "")
            aggiungi_parametro(cmd, "@fk_magazzino", OleDbType.Integer, objmag.fk_magazzino)
            aggiungi_parametro(cmd, "@cod_lotto", OleDbType.VarChar, objmag.codice_lotto & "")
            aggiungi_parametro(cmd, "@fk_catsian", OleDbType.Integer, objmag.fk_categoria_sian)
            aggiungi_parametro(cmd, "@fk_orsian", OleDbType.Integer, objmag.fk_origine_sian)
            aggiungi_parametro(cmd, "@fk_orspecsian", OleDbType.VarChar, objmag.descrizione_origine_specifica_sian & "")
            aggiungi_parametro(cmd, "@ps", OleDbType.Boolean, objmag.prima_spremitura)
            aggiungi_parametro(cmd, "@ef", OleDbType.Boolean, objmag.estratto_freddo)
            aggiungi_parametro(cmd, "@bio", OleDbType.Boolean, objmag.biologico)
            aggiungi_parametro(cmd, "@fk_cultivar", OleDbType.Integer, objmag.fk_cultivar)
            aggiungi_parametro(cmd, "@fk_registro", OleDbType.Integer, objmag.fk_registro)
            aggiungi_parametro(cmd, "@fk_recipiente", OleDbType.Integer, objmag.fk_recipiente)
            aggiungi_parametro(cmd, "@annata", OleDbType.VarChar, objmag.annata & "")
            aggiungi_parametro(cmd, "@lotto_carico", OleDbType.VarChar, objmag.lotto_carico & "")
            ' fk_nomeclatore may change here, but no counter is fetched on update. nop and
            ' idop_causale are not in SET and keep their stored values.
            aggiungi_parametro(cmd, "@fk_nomeclatore", OleDbType.Integer, objmag.fk_nomeclatore)
            aggiungi_parametro(cmd, "@id_operazione_precedente", OleDbType.Integer, objmag.id_operazione_precedente)
            aggiungi_parametro(cmd, "@fk_lotto_confezionato", OleDbType.Integer, objmag.fk_lotto_confezionato)
            aggiungi_parametro(cmd, "@fk_recdest", OleDbType.Integer, objmag.fk_rec_destinazione)
            aggiungi_parametro(cmd, "@fk_magdest", OleDbType.Integer, objmag.fk_idmagazzino_destinazione)
            aggiungi_parametro(cmd, "@fk_lotto_confezionamento_dest", OleDbType.Integer, objmag.fk_lotto_confezionamento_destinazione)
            aggiungi_parametro(cmd, "@ctz", OleDbType.Boolean, objmag.conto_terzi)
            aggiungi_parametro(cmd, "@incvz", OleDbType.Boolean, objmag.in_conversione)
            aggiungi_parametro(cmd, "@fkcommittente", OleDbType.Integer, objmag.fkcommittente)
            ' Every update sets fatturato and pagato back to False, whatever the stored row held.
            aggiungi_parametro(cmd, "@fatturato", OleDbType.Boolean, False)
            aggiungi_parametro(cmd, "@pagato", OleDbType.Boolean, False)
            aggiungi_parametro(cmd, "@fkimballo", OleDbType.Integer, objmag.fkimballo)
            ' As on insert, packed goods send 0 here and carry their counts in caricoimb and
            ' scaricoimb.
            aggiungi_parametro(cmd, "@collic", OleDbType.Double, objmag.colli_carico)
            aggiungi_parametro(cmd, "@collis", OleDbType.Double, objmag.colli_scarico)
            aggiungi_parametro(cmd, "@pdne", OleDbType.Double, objmag.pedane)
            aggiungi_parametro(cmd, "@collitot", OleDbType.Double, objmag.colli_totali)
            aggiungi_parametro(cmd, "@fkivart", OleDbType.Integer, objmag.fk_iva)
            aggiungi_parametro(cmd, "@poszn", OleDbType.VarChar, objmag.posizione & "")
            aggiungi_parametro(cmd, "@targa", OleDbType.VarChar, objmag.targa & "")
            aggiungi_parametro(cmd, "@fkfd", OleDbType.Integer, objmag.fkfondo)
            aggiungi_parametro(cmd, "@idltrec", OleDbType.VarChar, objmag.idlottorec & "")
            ' Only the day part of data_operazione is kept, as on insert.
            aggiungi_parametro(cmd, "@dataop1", OleDbType.Date, objmag.data_operazione.Date)
            aggiungi_parametro(cmd, "@colore", OleDbType.VarChar, objmag.colore & "")
            aggiungi_parametro(cmd, "@taglia", OleDbType.VarChar, objmag.taglia & "")
            aggiungi_parametro(cmd, "@barcode1", OleDbType.VarChar, objmag.barcode & "")
            aggiungi_parametro(cmd, "@confezionato", OleDbType.Boolean, objmag.confezionato)
            aggiungi_parametro(cmd, "@caricoimb", OleDbType.Double, objmag.carico_imballi)
            aggiungi_parametro(cmd, "@scaricoimb", OleDbType.Double, objmag.scarico_imballi)
            ' fksottoimballom and lottorecipiente are the last SET columns, in the same order as
            ' in the insert.
            aggiungi_parametro(cmd, "@fksottoimballom", OleDbType.Integer, objmag.fk_sottoimballo)
            aggiungi_parametro(cmd, "@lottorecipiente", OleDbType.VarChar, objmag.lottorecipiente & "")


            aggiungi_parametro(cmd, "@fk_testata_documento", OleDbType.Integer, objmag.fk_testata_documento)
            aggiungi_parametro(cmd, "@fk_rigo_documento", OleDbType.Integer, objmag.fk_rigo_documento)
            aggiungi_parametro(cmd, "@anno", OleDbType.Integer, objmag.anno)

            cmd.CommandText = sql

            cmd.Transaction = tr
            cmd.ExecuteNonQuery()
            cmd = Nothing
            ritorno = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            ritorno = False
        End Try
        Return ritorno
    End Function

    ''' <summary>
    ''' Runs up to three statements in the same transaction: the header, the copies of header fields
    ''' on all its lines and, when blocca_eliminazione_magazzino is set, the header's stock
    ''' movements. If a later statement fails, the earlier ones stay pending in the transaction
    ''' until the caller commits or rolls back.
    ''' </summary>
    Public Function eseggui_transazione_aggiorna_testata_documento(ByVal obj As tabella_testata_documenti, ByVal objmag As tabella_movimenti_magazzino) As Boolean
        Dim ritorno As Boolean = False
        Try
            ' Up to three commands run one after another on cn with tr, so the header, line and
            ' movement changes are kept or discarded together.
            Dim cmd As New OleDbCommand
            cmd.Connection = cn

            ' anno appears both in SET and in WHERE. With positional binding each occurrence needs
            ' its own parameter, so @anno is added once in the SET position and again at the end.
            Dim sql As String = "UPDATE testata_documenti SET fk_tipodocumento=@fk_tipodocumento,fk_anagrafica=@fk_anagrafica,denominazione=@denominazione,codice=@codice,indirizzo=@indirizzo,cap=@cap,citta=@citta,prov=@prov,partita_iva=@partita_iva,codice_fiscale=@codice_fiscale,dest_denominazione=@dest_denominazione,dest_indirizzo=@dest_indirizzo,dest_cap=@dest_cap,dest_citta=@dest_citta,dest_prov=@dest_prov,fk_listino=@fk_listino,fk_agente=@fk_agente,data_documento=@data_documento,numero_documento=@numero_documento,lettera=@lettera,totale_imponibile=@totale_imponibile,totale_iva=@totale_iva,spese_incasso=@spese_incasso,spese_trasporto=@spese_trasporto,bolli=@bolli,totale_documento=@totale_documento,importo_pagato=@importo_pagato,abbuono=@abbuono,residuo_dapagare=@residuo_dapagare,fk_banca=@fk_banca,fk_pagamento=@fk_pagamento,fk_causale=@fk_causale,fk_trasporto=@fk_trasporto,fk_porto=@fk_porto,fk_aspetto=@fk_aspetto,annotazioni1=@annotazioni1,anno=@anno,sconto_fattura=@sconto_fattura,totale=@totale,dataora=@dataora,tot_colli=@tot_colli,tot_peso=@tot_peso,annotazione_doc=@annotazione_doc,annotazione_anag=@annotazione_anag,dati_trasportatore=@dati_trasportatore,rimorchio=@rimorchio,motrice=@motrice,allega=@allega,fk_registro=@fk_registro,fk_magazzino=@fk_magazzino,data_operazione=@data_operazione,pagato=@pagato,pspedana=@pspedana,posizione=@posizione,trasbordo=@trasbordo,usadi=@usadi,nzdst=@nzdst,scimp=@scimp,ritena=@ritena,ritacc=@ritacc,ritpag=@ritpag,utile=@utile,noteddt=@noteddt,riford=@riford,totsc_1=@totsc_1,totra_1=@totra_1,utileperc=@utileperc,totaqc_1=@totaqc_1,tipofatt=@tipofatt,utilelist=@utilelist,utileperclist=@utileperclist,totacqlist=@totacqlist,utile_cedi=@utile_cedi,annotazionicontratto=@annotazionicontratto,stampaddt=@stampaddt,ntcmr=@ntcmr,tiporitenuta=@tiporitenuta,percsuimp=@percsuimp,percaliqtrit=@percaliqtrit,codcauspag=@codcauspag,tipocassa=@tipocassa,fkivacassa=@fkivacassa,rifammcassa=@rifammcassa,perciva_1=@perciva_1,codiva_1=@codiva_1,perccassa=@perccassa,percenasarco=@percenasarco,totaleenasarco=@totaleenasarco,fktestatafd=@fktestatafd,annofd=@annofd,contattitel=@contattitel,fktrasp=@fktrasp,dstrasp=@dstrasp,totalepedane=@totalepedane,pedanedate1=@pedanedate1,pedanerese1=@pedanerese1,fkfondoprov=@fkfondoprov,dsfondoprov=@dsfondoprov,totaledasaldare=@totaledasaldare,noimballi=@noimballi,nolotti=@nolotti,idprot=@idprot,dataprot=@dataprot,cc1=@cc1,artagric2=@artagric2,impcassa2=@impcassa2,trasp2=@trasp2,lpz=@lpz,notfe=@notfe,esgiva=@esgiva,pathpdfallegato=@pathpdfallegato,pathpdfallegatofe=@pathpdfallegatofe WHERE id_testata=@id_testata AND anno=@anno"


            ' id_testata is not in SET, so the key never changes. nomefe, statofe, attive, passive
            ' and blmag are written only by the insert, so this update leaves them as stored.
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
            ' data_documento is sent as a Date here and is copied below to the lines as dtdoc1
            ' and, with the flag, to the movements as data.
            aggiungi_parametro(cmd, "@data_documento", OleDbType.Date, obj.data_documento)
            aggiungi_parametro(cmd, "@numero_documento", OleDbType.Integer, obj.numero_documento & "")
            aggiungi_parametro(cmd, "@lettera", OleDbType.VarChar, obj.lettera & "")
            aggiungi_parametro(cmd, "@totale_imponibile", OleDbType.Double, obj.totale_imponibile)
            aggiungi_parametro(cmd, "@totale_iva", OleDbType.Double, obj.totale_iva)
            aggiungi_parametro(cmd, "@spese_incasso", OleDbType.Double, obj.spese_incasso)
            aggiungi_parametro(cmd, "@spese_trasporto", OleDbType.Double, obj.spese_trasporto)
            aggiungi_parametro(cmd, "@bolli", OleDbType.Double, obj.bolli)
            aggiungi_parametro(cmd, "@totale_documento", OleDbType.Double, obj.totale_documento)
            aggiungi_parametro(cmd, "@importo_pagato", OleDbType.Double, obj.importo_pagato)
            aggiungi_parametro(cmd, "@abbuono", OleDbType.VarChar, obj.abbuono & "")
            aggiungi_parametro(cmd, "@residuo_dapagare", OleDbType.Double, obj.residuo_da_pagare)
            aggiungi_parametro(cmd, "@fk_banca", OleDbType.Integer, obj.fk_banca)
            aggiungi_parametro(cmd, "@fk_pagamento", OleDbType.Integer, obj.fk_pagamento)
            aggiungi_parametro(cmd, "@fk_causale", OleDbType.Integer, obj.fk_causale)
            aggiungi_parametro(cmd, "@fk_trasporto", OleDbType.Integer, obj.fk_trasporto)
            aggiungi_parametro(cmd, "@fk_porto", OleDbType.Integer, obj.fk_porto)
            aggiungi_parametro(cmd, "@fk_aspetto", OleDbType.Integer, obj.fk_aspetto)
            aggiungi_parametro(cmd, "@annotazioni1", OleDbType.VarChar, obj.annotazioni1 & "")
            ' This @anno fills the anno=@anno slot inside SET; the WHERE slot gets its own
            ' parameter at the end.
            aggiungi_parametro(cmd, "@anno", OleDbType.Integer, obj.anno)
            aggiungi_parametro(cmd, "@sconto_fattura", OleDbType.VarChar, obj.sconto_fattura & "")
            aggiungi_parametro(cmd, "@totale", OleDbType.Double, obj.totale)
            aggiungi_parametro(cmd, "@dataora", OleDbType.VarChar, obj.data_ora & "")
            aggiungi_parametro(cmd, "@tot_colli", OleDbType.Double, obj.totale_colli)
            aggiungi_parametro(cmd, "@tot_peso", OleDbType.Double, obj.totale_peso)
            aggiungi_parametro(cmd, "@annotazione_doc", OleDbType.VarChar, obj.annotazione_documento & "")
            aggiungi_parametro(cmd, "@annotazione_anag", OleDbType.VarChar, obj.annotazione_anagrafica & "")
            aggiungi_parametro(cmd, "@dati_trasportatore", OleDbType.VarChar, obj.dati_trasportatore & "")
            aggiungi_parametro(cmd, "@rimorchio", OleDbType.VarChar, obj.targa_rimorchio & "")
            aggiungi_parametro(cmd, "@motrice", OleDbType.VarChar, obj.targa_motrice & "")
            aggiungi_parametro(cmd, "@allega", OleDbType.Boolean, obj.allega)
            aggiungi_parametro(cmd, "@fk_registro", OleDbType.Integer, obj.fk_registro)
            aggiungi_parametro(cmd, "@fk_magazzino", OleDbType.Integer, obj.fk_magazzino)
            aggiungi_parametro(cmd, "@data_operazione", OleDbType.Date, obj.data_operazione)
            ' The header's pagato is written from the object, unlike the movement statements,
            ' which always send False for their own pagato column.
            aggiungi_parametro(cmd, "@pagato", OleDbType.Boolean, obj.pagato)
            aggiungi_parametro(cmd, "@pspedana", OleDbType.Double, obj.peso_pedana)
            aggiungi_parametro(cmd, "@posizione", OleDbType.VarChar, obj.posizione & "")
            aggiungi_parametro(cmd, "@trasbordo", OleDbType.VarChar, obj.trasbordo & "")
            aggiungi_parametro(cmd, "@usadi", OleDbType.Boolean, obj.usa_di)
            aggiungi_parametro(cmd, "@nzdst", OleDbType.VarChar, obj.nazione_destinazione & "")
            aggiungi_parametro(cmd, "@scimp", OleDbType.Boolean, obj.sconto_importo)
            aggiungi_parametro(cmd, "@ritena", OleDbType.Double, obj.ritenuta_enasarco)
            aggiungi_parametro(cmd, "@ritacc", OleDbType.Double, obj.ritenuta_acconto)
            aggiungi_parametro(cmd, "@ritpag", OleDbType.Boolean, obj.ritenuta_pagata)
            aggiungi_parametro(cmd, "@utile", OleDbType.Double, obj.utile)
            aggiungi_parametro(cmd, "@noteddt", OleDbType.LongVarChar, obj.note_ddt & "")
            aggiungi_parametro(cmd, "@riford", OleDbType.VarChar, obj.rifordine & "")
            aggiungi_parametro(cmd, "@totsc_1", OleDbType.Double, obj.totale_sconto)
            aggiungi_parametro(cmd, "@totra_1", OleDbType.Double, obj.totale_ritenuta_acconto)
            aggiungi_parametro(cmd, "@utileperc", OleDbType.Double, obj.utile_in_percentuale)
            aggiungi_parametro(cmd, "@totaqc_1", OleDbType.Double, obj.totale_acquisto)
            aggiungi_parametro(cmd, "@tipofatt", OleDbType.VarChar, obj.tipo_fatturato & "")
            aggiungi_parametro(cmd, "@utilelist", OleDbType.Double, obj.utile_listino)
            aggiungi_parametro(cmd, "@utileperclist", OleDbType.Double, obj.utile_percentuale_listino)
            aggiungi_parametro(cmd, "@totacqlist", OleDbType.Double, obj.totale_acquisto_listino)
            aggiungi_parametro(cmd, "@utile_cedi", OleDbType.Double, obj.utile_cedi)
            aggiungi_parametro(cmd, "@annotazionicontratto", OleDbType.VarChar, obj.annotazione_per_contratto & "")
            ' stampaddt, totaledasaldare, noimballi, nolotti, cc1, artagric2 and the two
            ' attachment path columns are written only by this update, not by the header insert.
            aggiungi_parametro(cmd, "@stampaddt", OleDbType.Boolean, obj.stampa_riferimenti_ddt)
            aggiungi_parametro(cmd, "@ntcmr", OleDbType.VarChar, obj.descrizione_cmr & "")
            aggiungi_parametro(cmd, "@tiporitenuta", OleDbType.VarChar, obj.tipo_ritenuta & "")
            aggiungi_parametro(cmd, "@percsuimp", OleDbType.Double, obj.percentuale_imponibile_ritenuta)
            aggiungi_parametro(cmd, "@percaliqtrit", OleDbType.Double, obj.percentuale_calcolo_aliquota_ritenuta)
            aggiungi_parametro(cmd, "@codcauspag", OleDbType.VarChar, obj.codice_causale_pagamento_ritenuta & "")
            aggiungi_parametro(cmd, "@tipocassa", OleDbType.VarChar, obj.tipo_cassa & "")
            aggiungi_parametro(cmd, "@fkivacassa", OleDbType.Integer, obj.fk_ivacassa)
            aggiungi_parametro(cmd, "@rifammcassa", OleDbType.VarChar, obj.rif_normativo_cassa & "")
            aggiungi_parametro(cmd, "@perciva_1", OleDbType.Double, obj.percentuale_iva_cassa)
            aggiungi_parametro(cmd, "@codiva_1", OleDbType.VarChar, obj.codiva_cassa & "")
            aggiungi_parametro(cmd, "@perccassa", OleDbType.Double, obj.percentuale_cassa)
            aggiungi_parametro(cmd, "@percenasarco", OleDbType.Double, obj.percentuale_enasarco)
            aggiungi_parametro(cmd, "@totaleenasarco", OleDbType.Double, obj.totale_enasarco)
            aggiungi_parametro(cmd, "@fktestatafd", OleDbType.Integer, obj.fk_testatata_fattura_differita)
            aggiungi_parametro(cmd, "@annofd", OleDbType.Integer, obj.anno_fatturadifferita)
            aggiungi_parametro(cmd, "@contattitel", OleDbType.VarChar, obj.contatti_telefonici & "")
            aggiungi_parametro(cmd, "@fktrasp", OleDbType.Integer, obj.fk_trasportatore)
            aggiungi_parametro(cmd, "@dstrasp", OleDbType.VarChar, obj.denominazione_trasportatore & "")
            aggiungi_parametro(cmd, "@totalepedane", OleDbType.Double, obj.totale_pedane)
            aggiungi_parametro(cmd, "@pedanedate1", OleDbType.Double, obj.pedane_date)
            aggiungi_parametro(cmd, "@pedanerese1", OleDbType.Double, obj.pedane_rese)
            aggiungi_parametro(cmd, "@fkfondoprov", OleDbType.Integer, obj.fk_fondo_provenienza)
            aggiungi_parametro(cmd, "@dsfondoprov", OleDbType.LongVarChar, obj.descrizione_fondo & "")
            aggiungi_parametro(cmd, "@totaledasaldare", OleDbType.Double, obj.totale_da_saldare)
            aggiungi_parametro(cmd, "@noimballi", OleDbType.Boolean, obj.no_stampa_imballi)
            aggiungi_parametro(cmd, "@nolotti", OleDbType.Boolean, obj.no_stampa_lotti)
            aggiungi_parametro(cmd, "@idprot", OleDbType.VarChar, obj.id_protocollo & "")
            aggiungi_parametro(cmd, "@dataprot", OleDbType.VarChar, obj.data_protocollo & "")
            aggiungi_parametro(cmd, "@cc1", OleDbType.Boolean, obj.cessione_committente)
            aggiungi_parametro(cmd, "@artagric2", OleDbType.Boolean, obj.stampa_articolo_autofatture)
            aggiungi_parametro(cmd, "@impcassa2", OleDbType.Double, obj.imponibile_cassa)
            aggiungi_parametro(cmd, "@trasp2", OleDbType.VarChar, obj.trasportatore2 & "")
            aggiungi_parametro(cmd, "@lpz", OleDbType.VarChar, obj.luogo_di_partenza & "")
            aggiungi_parametro(cmd, "@notfe", OleDbType.VarChar, obj.notfiche_fattura_elettronica & "")
            ' In this statement esgiva comes after notfe, while in the insert it comes before
            ' ntcmr. Each statement's own placeholder order decides where its call goes.
            aggiungi_parametro(cmd, "@esgiva", OleDbType.VarChar, obj.esigibilita_iva & "")
            aggiungi_parametro(cmd, "@pathpdfallegato", OleDbType.VarChar, obj.pathallegatofile & "")
            aggiungi_parametro(cmd, "@pathpdfallegatofe", OleDbType.VarChar, obj.pathallegatofilefe & "")
            ' id_testata and anno must be the last two parameters, matching the WHERE clause.
            aggiungi_parametro(cmd, "@id_testata", OleDbType.Integer, obj.id_testata)
            aggiungi_parametro(cmd, "@anno", OleDbType.Integer, obj.anno)
            cmd.CommandText = sql
            cmd.Transaction = tr
            ' The header update runs first. If it throws, the line and movement updates are never
            ' sent and control goes straight to the Catch.
            cmd.ExecuteNonQuery()
            cmd = Nothing

            ' A new command is used for the lines so its parameter list starts empty; positional
            ' binding would otherwise pick up the header parameters.
            cmd = New OleDbCommand
            cmd.Connection = cn
            ' Copies header fields onto every line of this header, matched by fk_testata and anno.
            ' These copies must be refreshed whenever the header changes.
            sql = "UPDATE righe_documenti SET dtdoc1=@dtdoc1,fktipodoc1=@fktipodoc1,ndoc1=@ndoc1,lett1=@lett1,fkanag1=@fkanag1"
            ' pos1 is overwritten only when the header has a position; with an empty position the
            ' lines keep their own value.
            If obj.posizione <> "" Then
                ' Reached only when posizione is neither "" nor Nothing, because VB string
                ' comparison treats Nothing as equal to "".
                sql = sql + "," + "pos1=@pos1"
            End If
            ' Lines get targa1 from targa_rimorchio only when it is not empty; otherwise their
            ' existing plate is kept.
            If obj.targa_rimorchio <> "" Then
                ' Nothing also compares equal to "" here, so a targa_rimorchio of Nothing keeps
                ' the lines' plates too.
                sql = sql + "," + "targa1=@targa1"
            End If
            ' The parameters run as five fixed, zero to two optional, two fixed, then the two
            ' keys. Example: with both posizione and targa_rimorchio set there are 11 parameters;
            ' with both empty there are 9.
            sql = sql + ",fkmag1=@fkmag1,tipofatt1=@tipofatt1" + " WHERE fk_testata=@fk_testata AND anno=@anno"

            aggiungi_parametro(cmd, "@dtdoc1", OleDbType.Date, obj.data_documento)
            aggiungi_parametro(cmd, "@fktipodoc1", OleDbType.Integer, obj.fk_tipodoc)
            ' ndoc1 receives the bare number. The letter goes separately to lett1, unlike the
            ' movements, which get both in one text.
            aggiungi_parametro(cmd, "@ndoc1", OleDbType.Integer, obj.numero_documento)
            aggiungi_parametro(cmd, "@lett1", OleDbType.VarChar, obj.lettera & "")
            aggiungi_parametro(cmd, "@fkanag1", OleDbType.Integer, obj.fk_anagrafica)
            ' These optional parameters are added under the same conditions as their placeholders,
            ' so the positional order stays aligned whether or not the clauses are present.
            If obj.posizione <> "" Then
                aggiungi_parametro(cmd, "@pos1", OleDbType.VarChar, obj.posizione & "")
            End If
            If obj.targa_rimorchio <> "" Then
                aggiungi_parametro(cmd, "@targa1", OleDbType.VarChar, obj.targa_rimorchio & "")
            End If

            aggiungi_parametro(cmd, "@fkmag1", OleDbType.Integer, obj.fk_magazzino)
            aggiungi_parametro(cmd, "@tipofatt1", OleDbType.VarChar, obj.tipo_fatturato & "")
            ' id_testata fills fk_testata in WHERE, so every line of this header in this year is
            ' updated.
            aggiungi_parametro(cmd, "@fk_testata", OleDbType.Integer, obj.id_testata)
            aggiungi_parametro(cmd, "@anno", OleDbType.Integer, obj.anno)
            cmd.CommandText = sql
            cmd.Transaction = tr
            ' A header with no lines is not an error. The statement then affects no rows and
            ' execution continues.
            cmd.ExecuteNonQuery()
            ' Stock movements are touched only when this flag is set. It updates every movement of
            ' the header, across all its lines, not just one.
            If obj.blocca_eliminazione_magazzino = True Then

                cmd = Nothing
                cmd = New OleDbCommand
                cmd.Connection = cn
                ' Only date, warehouse, document number, position and plate are copied. Quantities
                ' and prices of the movements are left as they are.
                sql = "UPDATE magazzino SET data=@data,fk_magazzino=@fk_magazzino,ndoc=@ndoc,poszn=@poszn,targa=@targa"
                ' The match is by header and year only, so every movement of the header is
                ' changed, whatever its line.
                sql = sql + " WHERE fk_testata_documento=@fk_testata_documento AND anno=@anno"
                aggiungi_parametro(cmd, "@data", OleDbType.Date, obj.data_documento)
                aggiungi_parametro(cmd, "@fk_magazzino", OleDbType.Integer, obj.fk_magazzino)
                ' ndoc in the movements combines number and letter. Example: number 15 with letter
                ' "A" gives "15/A"; with an empty letter it gives "15".
                Dim strndoc As String = obj.numero_documento
                ' A Nothing lettera compares equal to "" and so also gives the number alone.
                If obj.lettera <> "" Then
                    strndoc = obj.numero_documento & "/" & obj.lettera
                End If
                aggiungi_parametro(cmd, "@ndoc", OleDbType.VarChar, strndoc & "")
                aggiungi_parametro(cmd, "@poszn", OleDbType.VarChar, obj.posizione & "")
                ' Unlike the line update, targa and poszn are always written here, even when
                ' empty, so an empty header value clears them on the movements.
                aggiungi_parametro(cmd, "@targa", OleDbType.VarChar, obj.targa_rimorchio & "")
                aggiungi_parametro(cmd, "@fk_testata_documento", OleDbType.Integer, obj.id_testata)
                aggiungi_parametro(cmd, "@anno", OleDbType.Integer, obj.anno)
                cmd.CommandText = sql
                cmd.Transaction = tr
                cmd.ExecuteNonQuery()
            End If


            ' Only the last command created is disposed here.
            cmd.Dispose()
            cmd = Nothing
            ' True means every statement that ran succeeded: two when the flag is off, three when
            ' it is on.
            ritorno = True
        Catch ex As Exception
            ritorno = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return ritorno
    End Function
    ''' <summary>
    ''' Replaces all DDT references of one invoice. Existing rows for idtestata and anno are deleted
    ''' first and the list is then inserted. An empty list leaves the invoice with no references.
    ''' Both steps run in the transaction, so a rollback restores the previous set.
    ''' </summary>
    Public Function esegui_transazione_aggiorna_riferimenti_ddt(ByVal obj As List(Of tabella_riferimenti_ddt), ByVal idtestata As Integer, ByVal anno As Integer) As Boolean
        Dim ritorno As Boolean = False
        Dim sql As String
        Try
            ' idtestata and anno are Integer, so their text form contains only digits and an
            ' optional sign.
            sql = "DELETE FROM riferimenti_ddt WHERE idfattura=" & CStr(idtestata) & " AND annofattura=" & CStr(anno)
            ' The delete runs first on its own command. If it throws, no insert is tried and the
            ' old references stay as they were in the transaction.
            Dim cmd As New OleDbCommand
            cmd.Connection = cn
            cmd.CommandText = sql
            cmd.Transaction = tr
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd = Nothing
            ' Each reference gets its own command and therefore its own parameter list. A failure
            ' partway through leaves the delete and the earlier inserts pending in the
            ' transaction.
            For x = 0 To obj.Count - 1
                cmd = New OleDbCommand
                cmd.Connection = cn
                ' Each row takes idfattura and annofattura from the list item, not from the
                ' idtestata and anno arguments used by the delete. The two are assumed to match.
                sql = "INSERT INTO riferimenti_ddt (idddt,annoddt,idfattura,annofattura,ds) VALUES (@idddt,@annoddt,@idfattura,@annofattura,@ds)"
                aggiungi_parametro(cmd, "@idddt", OleDbType.Integer, obj(x).id_ddt)
                aggiungi_parametro(cmd, "@annoddt", OleDbType.Integer, obj(x).anno_ddt & "")
                aggiungi_parametro(cmd, "@idfattura", OleDbType.Integer, obj(x).id_fattura)
                aggiungi_parametro(cmd, "@annofattura", OleDbType.Integer, obj(x).anno_fattura)
                ' descrizione is passed without the "" append used for the other text parameters.
                aggiungi_parametro(cmd, "@ds", OleDbType.VarChar, obj(x).descrizione)

                cmd.CommandText = sql
                cmd.Transaction = tr
                cmd.ExecuteNonQuery()
                cmd.Dispose()
                cmd = Nothing
            Next
            ' For n items this point is reached after 1 + n statements. Example: 3 references give
            ' one delete and three inserts.
            ritorno = True
        Catch ex As Exception
            ritorno = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return ritorno
    End Function
    ''' <summary>
    ''' Updates quantities, price, pallets and colli on the movement of each listed line, matched by
    ''' fk_testata_documento, fk_rigo_documento and anno. An empty list does nothing and returns
    ''' True. On a failure the rows already updated remain pending in the transaction.
    ''' </summary>
    Public Function esegui_transazione_aggiorna_qta_prezzo_colli_magazzino(ByVal lst_righe As List(Of tabella_movimenti_magazzino)) As Boolean
        Dim ritorno As Boolean = False
        Try
            ' One UPDATE per item, each on a fresh command with its own parameters, in list order.
            ' The loop stops at the first exception.
            For x = 0 To lst_righe.Count - 1
                Dim cmd As New OleDbCommand
                cmd.Connection = cn
                ' The packed rewrite of the insert and full update is not applied here, so collic
                ' and collis are written exactly as supplied even for packed goods, and caricoimb
                ' and scaricoimb keep their stored values.
                Dim sql As String = "UPDATE magazzino SET carico=@carico,scarico=@scarico,collic=@collic,collis=@collis,prezzo_netto=@prezzo_netto,pdne=@pdne,collitot=@collitot WHERE fk_testata_documento=@fk_testata_documento AND fk_rigo_documento=@fk_rigo_documento AND anno=@anno"
                ' carico, scarico and pdne are sent as Double, as in the insert and full
                ' update.
                aggiungi_parametro(cmd, "@carico", OleDbType.Double, lst_righe(x).carico)
                aggiungi_parametro(cmd, "@scarico", OleDbType.Double, lst_righe(x).scarico)
                aggiungi_parametro(cmd, "@collic", OleDbType.Double, lst_righe(x).colli_carico)
                aggiungi_parametro(cmd, "@collis", OleDbType.Double, lst_righe(x).colli_scarico)
                aggiungi_parametro(cmd, "@prezzo_netto", OleDbType.Double, lst_righe(x).prezzo_netto)
                aggiungi_parametro(cmd, "@pdne", OleDbType.Double, lst_righe(x).pedane)
                aggiungi_parametro(cmd, "@collitot", OleDbType.Double, lst_righe(x).colli_totali)
                ' The three key parameters come last and follow the order of the WHERE clause.
                aggiungi_parametro(cmd, "@fk_testata_documento", OleDbType.Integer, lst_righe(x).fk_testata_documento)
                aggiungi_parametro(cmd, "@fk_rigo_documento", OleDbType.Integer, lst_righe(x).fk_rigo_documento)
                aggiungi_parametro(cmd, "@anno", OleDbType.Integer, lst_righe(x).anno)
                cmd.CommandText = sql
                cmd.Transaction = tr
                cmd.ExecuteNonQuery()
                cmd = Nothing
            Next
            ritorno = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            ritorno = False
        End Try
        Return ritorno
    End Function
    ''' <summary>
    ''' Inserts the payment schedule rows in list order. A rejected id/anno pair closes the
    ''' connection and rolls back the whole transaction, including rows already inserted by this
    ''' loop.
    ''' </summary>
    Public Function esegui_transazione_pagamenti(ByVal objlist As List(Of tabella_riepilogo_scadenza_pagamenti_documenti)) As Boolean
        Dim ritorno As Boolean = False
        Dim sql As String
        Try
            ' Rows are processed in list order. An empty list skips the loop and returns True with
            ' nothing written.
            For x = 0 To objlist.Count - 1
                If objlist(x).id_riepilogo_scadenza = -1 Then
                    MsgBox("Errore contatore", MsgBoxStyle.Critical, "DrateZo")
                    ' A -1 stops the loop with a message but keeps the connection and transaction.
                    ' Rows inserted by earlier iterations stay pending.
                    Return False
                End If
                ' Each row is checked before its own insert, so a duplicate further down the list
                ' is found only after the earlier rows were written.
                If verifica_id("riepilogo_scadenza_pagamento_documenti", "id_riepilogo", "anno", objlist(x).id_riepilogo_scadenza, objlist(x).anno, cn, tr) = False Then
                    MsgBox("Indice già inserito", MsgBoxStyle.Critical, "DrateZo")
                    tr = Nothing
                    cn.Close()
                    cn = Nothing
                    Return False
                End If

                Dim cmd As New OleDbCommand
                cmd.Connection = cn

                ' No counter is used here. Every item must arrive with id_riepilogo_scadenza
                ' already assigned, and that value is the one checked above.
                sql = "INSERT INTO riepilogo_scadenza_pagamento_documenti (id_riepilogo,fk_testata,fk_tipopag,scadenza,importo,anno,saldata,commento,fksogg,fkbanca,entrate,uscite,causalepag,acconto,dtinc,ftsdi,posz1,fkcauspag,assn,fkrisorsa,modalitapag) VALUES (@id_riepilogo,@fk_testata,@fk_tipopag,@scadenza,@importo,@anno,@saldata,@commento,@fksogg,@fkbanca,@entrate,@uscite,@causalepag,@acconto,@dtinc,@ftsdi,@posz1,@fkcauspag,@assn,@fkrisorsa,@modalitapag)"

                aggiungi_parametro(cmd, "@id_riepilogo", OleDbType.Integer, objlist(x).id_riepilogo_scadenza)
                aggiungi_parametro(cmd, "@fk_testata", OleDbType.Integer, objlist(x).fk_testata)
                aggiungi_parametro(cmd, "@fk_tipopag", OleDbType.Integer, objlist(x).fk_idtipopagamento)
                ' scadenza is sent as a Date without a check, unlike data_incasso below, which
                ' becomes NULL when IsDate rejects it.
                aggiungi_parametro(cmd, "@scadenza", OleDbType.Date, objlist(x).scadenza)
                aggiungi_parametro(cmd, "@importo", OleDbType.Double, objlist(x).importo)
                aggiungi_parametro(cmd, "@anno", OleDbType.Integer, objlist(x).anno)
                ' saldata is stored as the object holds it. Nothing forces a new row to be unpaid.
                aggiungi_parametro(cmd, "@saldata", OleDbType.Boolean, objlist(x).saldata)
                aggiungi_parametro(cmd, "@commento", OleDbType.VarChar, objlist(x).annotazione & "")
                aggiungi_parametro(cmd, "@fksogg", OleDbType.Integer, objlist(x).fk_soggetto)
                aggiungi_parametro(cmd, "@fkbanca", OleDbType.Integer, objlist(x).fkbanca)
                aggiungi_parametro(cmd, "@entrate", OleDbType.Double, objlist(x).entrate)
                aggiungi_parametro(cmd, "@uscite", OleDbType.Double, objlist(x).uscite)
                aggiungi_parametro(cmd, "@causalepag", OleDbType.VarChar, objlist(x).causale_pagamento & "")
                aggiungi_parametro(cmd, "@acconto", OleDbType.Double, objlist(x).acconto)

                ' A data_incasso that IsDate rejects is stored as NULL, in the same parameter
                ' slot.
                If IsDate(objlist(x).data_incasso) = True Then
                    aggiungi_parametro(cmd, "@dtinc", OleDbType.Date, objlist(x).data_incasso)
                Else
                    cmd.Parameters.AddWithValue("@dtinc", DBNull.Value)
                End If
                aggiungi_parametro(cmd, "@ftsdi", OleDbType.VarChar, objlist(x).fattura_sdi & "")
                ' posizione is sent as LongVarChar into posz1.
                aggiungi_parametro(cmd, "@posz1", OleDbType.LongVarChar, objlist(x).posizione & "")
                aggiungi_parametro(cmd, "@fkcauspag", OleDbType.Integer, objlist(x).fk_causale_pagamento)
                aggiungi_parametro(cmd, "@assn", OleDbType.VarChar, objlist(x).assegno_numero & "")
                aggiungi_parametro(cmd, "@fkrisorsa", OleDbType.Integer, objlist(x).fkrisorsa)
                aggiungi_parametro(cmd, "@modalitapag", OleDbType.VarChar, objlist(x).modalita_pagamento & "")

                cmd.CommandText = sql

                cmd.Transaction = tr
                cmd.ExecuteNonQuery()
                cmd.Dispose()
                cmd = Nothing
            Next
            ' For 3 rows the checks and inserts alternate, three of each, before True is returned.
            ritorno = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            ritorno = False
        End Try
        Return ritorno
    End Function
    ''' <summary>
    ''' Deletes every schedule row of the header, matched by fk_testata and anno. A header with no
    ''' schedule rows is not an error.
    ''' </summary>
    Public Function esegui_transazione_elimina_pagamenti(ByVal objtst As tabella_testata_documenti) As Boolean
        Dim ritorno As Boolean = False
        Try
            Dim cmd As New OleDbCommand
            cmd.Connection = cn
            ' It matches by fk_testata, so every schedule row of the header goes regardless of its
            ' own id. Running it before esegui_transazione_pagamenti in the same transaction
            ' replaces the schedule as one unit.
            Dim sql As String = "DELETE FROM riepilogo_scadenza_pagamento_documenti  WHERE fk_testata=@fk_testata AND anno=@anno"
            ' The header's id_testata fills the fk_testata condition, and its anno restricts the
            ' delete to that year.
            aggiungi_parametro(cmd, "@fk_testata", OleDbType.Integer, objtst.id_testata)
            aggiungi_parametro(cmd, "@anno", OleDbType.Integer, objtst.anno)
            cmd.CommandText = sql
            cmd.Transaction = tr
            cmd.ExecuteNonQuery()
            cmd = Nothing
            ritorno = True
        Catch ex As Exception
            ritorno = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return ritorno
    End Function
    ''' <summary>
    ''' Requires an open transaction. It fails if tr is Nothing, for example after a duplicate-id
    ''' check closed the connection. The connection stays open afterwards and still has to be closed
    ''' with chiudi_connessione.
    ''' </summary>
    Public Sub conferma_transazione()
        ' Commit ends the transaction and no new one is begun, so further esegui_* work on this
        ' instance needs a new apri_connessione.
        tr.Commit()
    End Sub
    ''' <summary>
    ''' Discards every statement run since apri_connessione. It has the same precondition as
    ''' conferma_transazione: tr must still be set.
    ''' </summary>
    Public Sub annulla_transazione()
        ' Rollback also ends the transaction. tr is not cleared and no new transaction starts in
        ' its place.
        tr.Rollback()
    End Sub
    ''' <summary>
    ''' Closing an open transaction's connection rolls back anything not committed, so call
    ''' conferma_transazione first when the work should be kept.
    ''' </summary>
    Public Function chiudi_connessione() As Boolean
        Try
            ' If cn is already Nothing, for example after a duplicate-id check closed it, this
            ' line throws. The Catch then shows the message and returns False.
            cn.Close()
            cn = Nothing
            Return True
        Catch ex As Exception
            cn = Nothing
            chiudi_connessione = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        ' Reached only after the Catch, where the function value was set to False.
        Return chiudi_connessione
    End Function
End Class
