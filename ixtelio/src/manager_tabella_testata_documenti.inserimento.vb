' Inserts one document header row into the testata_documenti table from the values of a
' tabella_testata_documenti object. The only method first rejects the object through
' campi_obbligatori and a check on id_testata, before any connection exists. It then opens an
' OleDb connection from stringa_di_connesione, starts a transaction and asks
' function_dll.verifica_id whether the id_testata and anno pair may be used. Only when that answer
' is True does it build the INSERT in query, bind every column through
' function_dll.aggiungi_parametro, execute and commit. Problems are shown in a message box and
' returned as False, except a failure to open the connection, which reaches the caller as an
' exception.
Imports System.Data.OleDb
Partial Public Class manager_tabella_testata_documenti


    ''' <summary>
    ''' Inserisce un record nella tabella testata_documenti
    ''' </summary>
    ''' <param name="obj">oggetto contenente i valore da inserire nel database</param>
    ''' <returns>Ritorna Vero se l'inserimento è andato a buon fine</returns>
    Public Function inserimento_record(ByVal obj As tabella_testata_documenti) As Boolean
        ' Starts as False and is set to True only after the commit succeeds, so every path that
        ' does not reach the commit returns False.
        Dim valore_da_ritornare As Boolean = False

        ' A True result from campi_obbligatori is treated as a failure: the method skips the whole
        ' insert and returns False without opening a connection or showing a message of its own.
        If campi_obbligatori(obj) = True Then
            valore_da_ritornare = False
        Else

            ' An id_testata of -1 is reported as a counter error. The return happens before the
            ' connection is created, so there is nothing to close on this path.
            If obj.id_testata = -1 Then
                MsgBox("Errore contatore", MsgBoxStyle.Critical, "DrateZo")
                Return False
            End If


            ' Declared outside the Try and set to Nothing so the Catch block can still refer to
            ' it.
            Dim transazione As OleDbTransaction = Nothing
            Dim connessione As New OleDbConnection
            ' stringa_di_connesione and query are not declared in this method. query is
            ' overwritten on each call before it is used.
            connessione.ConnectionString = stringa_di_connesione

            ' Open is called before the Try, so an exception here is not caught by the Catch below
            ' and reaches the caller without the message box.
            connessione.Open()

            Try
                ' The transaction is started before the duplicate check so that verifica_id and
                ' the INSERT both receive the same transaction.
                transazione = connessione.BeginTransaction
                ' The check uses the pair id_testata plus anno, not id_testata alone. For example,
                ' id 15 with one anno and id 15 with a different anno are different pairs. A False
                ' result is reported as an index already inserted.
                If function_dll.verifica_id("testata_documenti", "id_testata", "anno", obj.id_testata, obj.anno, connessione, transazione) = False Then
                    MsgBox("Indice già inserito", MsgBoxStyle.Critical, "DrateZo")
                    ' This path returns False after closing the connection. The INSERT has not run
                    ' yet, so nothing has been written by this call.
                    transazione = Nothing
                    connessione.Close()
                    connessione = Nothing
                    Return False
                Else

                    '-monta la query da eseguire
                    Dim comando As New OleDbCommand
                    ' The command gets its connection here, but the transaction is attached only
                    ' later, just before execution.
                    comando.Connection = connessione

                    ' The column list and the VALUES list pair up by position. Adding a column
                    ' needs a matching entry at the same place in both lists and a parameter call
                    ' at the same position below.
                    query = "INSERT INTO testata_documenti " &
                            "(id_testata,fk_tipodocumento,fk_anagrafica,denominazione,codice,indirizzo,cap,citta,prov,partita_iva,codice_fiscale,dest_denominazione,dest_indirizzo,dest_cap,dest_citta,dest_prov,fk_listino,fk_agente,data_documento,numero_documento,lettera,totale_imponibile,totale_iva,spese_incasso,spese_trasporto,bolli,totale_documento,importo_pagato,abbuono,residuo_dapagare,fk_banca,fk_pagamento,fk_causale,fk_trasporto,fk_porto,fk_aspetto,annotazioni1,anno,sconto_fattura,totale,dataora,tot_colli,tot_peso,annotazione_doc,annotazione_anag,dati_trasportatore,rimorchio,motrice,allega,fk_registro,fk_magazzino,data_operazione,pagato,pspedana,posizione,trasbordo,usadi,nzdst,scimp,ritena,ritacc,ritpag,utile,noteddt,riford,totsc_1,totra_1,utileperc,totaqc_1,tipofatt,nomefe,statofe,utilelist,utileperclist,totacqlist,utile_cedi,attive,passive,annotazionicontratto,tiporitenuta,percsuimp,percaliqtrit,codcauspag,tipocassa,fkivacassa,rifammcassa,perciva_1,codiva_1,perccassa,percenasarco,totaleenasarco,fktestatafd,annofd,contattitel,fktrasp,dstrasp,totalepedane,pedanedate1,pedanerese1,fkfondoprov,dsfondoprov,blmag,esgiva) " &
                            "VALUES (@id_testata,@fk_tipodocumento,@fk_anagrafica,@denominazione,@codice,@indirizzo,@cap,@citta,@prov,@partita_iva,@codice_fiscale,@dest_denominazione,@dest_indirizzo,@dest_cap,@dest_citta,@dest_prov,@fk_listino,@fk_agente,@data_documento,@numero_documento,@lettera,@totale_imponibile,@totale_iva,@spese_incasso,@spese_trasporto,@bolli,@totale_documento,@importo_pagato,@abbuono,@residuo_dapagare,@fk_banca,@fk_pagamento,@fk_causale,@fk_trasporto,@fk_porto,@fk_aspetto,@annotazioni1,@anno,@sconto_fattura,@totale,@dataora,@tot_colli,@tot_peso,@annotazione_doc,@annotazione_anag,@dati_trasportatore,@rimorchio,@motrice,@allega,@fk_registro,@fk_magazzino,@data_operazione,@pagato,@pspedana,@posizione,@trasbordo,@usadi,@nzdst,@scimp,@ritena,@ritacc,@ritpag,@utile,@noteddt,@riford,@totsc_1,@totra_1,@utileperc,@totaqc_1,@tipofatt,@nomefe,@statofe,@utilelist,@utileperclist,@totacqlist,@utile_cedi,@attive,@passive,@annotazionicontratto,@tiporitenuta,@percsuimp,@percaliqtrit,@codcauspag,@tipocassa,@fkivacassa,@rifammcassa,perciva_1,codiva_1,@perccassa,@percenasarco,@totaleenasarco,@fktestatafd,@annofd,@contattitel,@fktrasp,@dstrasp,@totalepedane,@pedanedate1,@pedanerese1,@fkfondoprov,@dsfondoprov,@blmag,@esgiva)"
                    ' OleDb binds parameters to placeholders by position, not by name. The @names
                    ' are only labels, so the order of these calls must follow the VALUES list
                    ' exactly.
                    function_dll.aggiungi_parametro(comando, "@id_testata", OleDbType.Integer, obj.id_testata)
                    ' Property names do not always match column names. Here fk_tipodoc fills
                    ' fk_tipodocumento, and below denominazione_dest fills dest_denominazione.
                    ' Check the column, not the property, when reordering.
                    function_dll.aggiungi_parametro(comando, "@fk_tipodocumento", OleDbType.Integer, obj.fk_tipodoc)
                    function_dll.aggiungi_parametro(comando, "@fk_anagrafica", OleDbType.Integer, obj.fk_anagrafica)
                    ' Concatenating with "" turns a Nothing string into an empty string, so a
                    ' missing denominazione is stored as "" rather than null. The same pattern is
                    ' used on every text parameter.
                    function_dll.aggiungi_parametro(comando, "@denominazione", OleDbType.VarChar, obj.denominazione & "")
                    function_dll.aggiungi_parametro(comando, "@codice", OleDbType.VarChar, obj.codice & "")
                    function_dll.aggiungi_parametro(comando, "@indirizzo", OleDbType.VarChar, obj.indirizzo & "")
                    function_dll.aggiungi_parametro(comando, "@cap", OleDbType.VarChar, obj.cap & "")
                    function_dll.aggiungi_parametro(comando, "@citta", OleDbType.VarChar, obj.citta & "")
                    function_dll.aggiungi_parametro(comando, "@prov", OleDbType.VarChar, obj.prov & "")
                    function_dll.aggiungi_parametro(comando, "@partita_iva", OleDbType.VarChar, obj.partita_iva & "")
                    function_dll.aggiungi_parametro(comando, "@codice_fiscale", OleDbType.VarChar, obj.codice_fiscale & "")
                    function_dll.aggiungi_parametro(comando, "@dest_denominazione", OleDbType.VarChar, obj.denominazione_dest & "")
                    function_dll.aggiungi_parametro(comando, "@dest_indirizzo", OleDbType.VarChar, obj.indirizzo_dest & "")
                    function_dll.aggiungi_parametro(comando, "@dest_cap", OleDbType.VarChar, obj.cap_dest & "")
                    function_dll.aggiungi_parametro(comando, "@dest_citta", OleDbType.VarChar, obj.citta_dest & "")
                    function_dll.aggiungi_parametro(comando, "@dest_prov", OleDbType.VarChar, obj.prov_dest & "")
                    function_dll.aggiungi_parametro(comando, "@fk_listino", OleDbType.Integer, obj.fk_listino)
                    function_dll.aggiungi_parametro(comando, "@fk_agente", OleDbType.Integer, obj.fk_agente)
                    ' Dates are bound as OleDbType.Date here and for data_operazione, so the
                    ' provider receives a date value rather than text.
                    function_dll.aggiungi_parametro(comando, "@data_documento", OleDbType.Date, obj.data_documento)
                    function_dll.aggiungi_parametro(comando, "@numero_documento", OleDbType.Integer, obj.numero_documento)
                    function_dll.aggiungi_parametro(comando, "@lettera", OleDbType.VarChar, obj.lettera & "")
                    function_dll.aggiungi_parametro(comando, "@totale_imponibile", OleDbType.Double, obj.totale_imponibile)
                    function_dll.aggiungi_parametro(comando, "@totale_iva", OleDbType.Double, obj.totale_iva)
                    function_dll.aggiungi_parametro(comando, "@spese_incasso", OleDbType.Double, obj.spese_incasso)
                    function_dll.aggiungi_parametro(comando, "@spese_trasporto", OleDbType.Double, obj.spese_trasporto)
                    function_dll.aggiungi_parametro(comando, "@bolli", OleDbType.Double, obj.bolli)
                    function_dll.aggiungi_parametro(comando, "@totale_documento", OleDbType.Double, obj.totale_documento)
                    function_dll.aggiungi_parametro(comando, "@importo_pagato", OleDbType.Double, obj.importo_pagato)
                    ' abbuono is bound as text, even though the neighbouring amounts are Double.
                    ' The same holds for sconto_fattura and dataora further down, whose values are
                    ' converted to strings by the concatenation.
                    function_dll.aggiungi_parametro(comando, "@abbuono", OleDbType.VarChar, obj.abbuono & "")
                    function_dll.aggiungi_parametro(comando, "@residuo_dapagare", OleDbType.Double, obj.residuo_da_pagare)
                    function_dll.aggiungi_parametro(comando, "@fk_banca", OleDbType.Integer, obj.fk_banca)
                    function_dll.aggiungi_parametro(comando, "@fk_pagamento", OleDbType.Integer, obj.fk_pagamento)
                    function_dll.aggiungi_parametro(comando, "@fk_causale", OleDbType.Integer, obj.fk_causale)
                    function_dll.aggiungi_parametro(comando, "@fk_trasporto", OleDbType.Integer, obj.fk_trasporto)
                    function_dll.aggiungi_parametro(comando, "@fk_porto", OleDbType.Integer, obj.fk_porto)
                    function_dll.aggiungi_parametro(comando, "@fk_aspetto", OleDbType.Integer, obj.fk_aspetto)
                    function_dll.aggiungi_parametro(comando, "@annotazioni1", OleDbType.VarChar, obj.annotazioni1 & "")
                    function_dll.aggiungi_parametro(comando, "@anno", OleDbType.Integer, obj.anno)
                    function_dll.aggiungi_parametro(comando, "@sconto_fattura", OleDbType.VarChar, obj.sconto_fattura & "")
                    function_dll.aggiungi_parametro(comando, "@totale", OleDbType.Double, obj.totale)
                    function_dll.aggiungi_parametro(comando, "@dataora", OleDbType.VarChar, obj.data_ora & "")
                    ' totale_colli and totale_peso fill the shorter column names tot_colli and
                    ' tot_peso.
                    function_dll.aggiungi_parametro(comando, "@tot_colli", OleDbType.Double, obj.totale_colli)
                    function_dll.aggiungi_parametro(comando, "@tot_peso", OleDbType.Double, obj.totale_peso)
                    function_dll.aggiungi_parametro(comando, "@annotazione_doc", OleDbType.VarChar, obj.annotazione_documento & "")
                    function_dll.aggiungi_parametro(comando, "@annotazione_anag", OleDbType.VarChar, obj.annotazione_anagrafica & "")
                    function_dll.aggiungi_parametro(comando, "@dati_trasportatore", OleDbType.VarChar, obj.dati_trasportatore & "")
                    function_dll.aggiungi_parametro(comando, "@rimorchio", OleDbType.VarChar, obj.targa_rimorchio & "")
                    function_dll.aggiungi_parametro(comando, "@motrice", OleDbType.VarChar, obj.targa_motrice & "")
                    ' Flags such as allega, pagato, usa_di, sconto_importo and ritenuta_pagata are
                    ' bound as OleDbType.Boolean.
                    function_dll.aggiungi_parametro(comando, "@allega", OleDbType.Boolean, obj.allega)
                    function_dll.aggiungi_parametro(comando, "@fk_registro", OleDbType.Integer, obj.fk_registro)
                    function_dll.aggiungi_parametro(comando, "@fk_magazzino", OleDbType.Integer, obj.fk_magazzino)
                    function_dll.aggiungi_parametro(comando, "@data_operazione", OleDbType.Date, obj.data_operazione)
                    function_dll.aggiungi_parametro(comando, "@pagato", OleDbType.Boolean, obj.pagato)
                    function_dll.aggiungi_parametro(comando, "@pspedana", OleDbType.Double, obj.peso_pedana)
                    function_dll.aggiungi_parametro(comando, "@posizione", OleDbType.VarChar, obj.posizione & "")
                    function_dll.aggiungi_parametro(comando, "@trasbordo", OleDbType.VarChar, obj.trasbordo & "")
                    function_dll.aggiungi_parametro(comando, "@usadi", OleDbType.Boolean, obj.usa_di)
                    function_dll.aggiungi_parametro(comando, "@nzdst", OleDbType.VarChar, obj.nazione_destinazione & "")
                    function_dll.aggiungi_parametro(comando, "@scimp", OleDbType.Boolean, obj.sconto_importo)
                    ' The ritenuta_enasarco and ritenuta_acconto amounts go to the abbreviated
                    ' columns ritena and ritacc. ritenuta_pagata is the flag for ritpag.
                    function_dll.aggiungi_parametro(comando, "@ritena", OleDbType.Double, obj.ritenuta_enasarco)
                    function_dll.aggiungi_parametro(comando, "@ritacc", OleDbType.Double, obj.ritenuta_acconto)
                    function_dll.aggiungi_parametro(comando, "@ritpag", OleDbType.Boolean, obj.ritenuta_pagata)
                    function_dll.aggiungi_parametro(comando, "@utile", OleDbType.Double, obj.utile)
                    ' LongVarChar is used for the long text fields: note_ddt here, and later
                    ' stato_fattura_elettronica, annotazione_per_contratto and descrizione_fondo.
                    function_dll.aggiungi_parametro(comando, "@noteddt", OleDbType.LongVarChar, obj.note_ddt & "")
                    function_dll.aggiungi_parametro(comando, "@riford", OleDbType.VarChar, obj.rifordine & "")
                    function_dll.aggiungi_parametro(comando, "@totsc_1", OleDbType.Double, obj.totale_sconto)
                    function_dll.aggiungi_parametro(comando, "@totra_1", OleDbType.Double, obj.totale_ritenuta_acconto)
                    function_dll.aggiungi_parametro(comando, "@utileperc", OleDbType.Double, obj.utile_in_percentuale)
                    function_dll.aggiungi_parametro(comando, "@totaqc_1", OleDbType.Double, obj.totale_acquisto)
                    function_dll.aggiungi_parametro(comando, "@tipofatt", OleDbType.VarChar, obj.tipo_fatturato & "")
                    function_dll.aggiungi_parametro(comando, "@nomefe", OleDbType.VarChar, obj.nome_fattura_elettronica & "")
                    function_dll.aggiungi_parametro(comando, "@statofe", OleDbType.LongVarChar, obj.stato_fattura_elettronica & "")
                    function_dll.aggiungi_parametro(comando, "@utilelist", OleDbType.Double, obj.utile_listino)
                    function_dll.aggiungi_parametro(comando, "@utileperclist", OleDbType.Double, obj.utile_percentuale_listino)
                    function_dll.aggiungi_parametro(comando, "@totacqlist", OleDbType.Double, obj.totale_acquisto_listino)
                    function_dll.aggiungi_parametro(comando, "@utile_cedi", OleDbType.Double, obj.utile_cedi)
                    ' solo_attive and solo_passive fill the columns attive and passive.
                    function_dll.aggiungi_parametro(comando, "@attive", OleDbType.Boolean, obj.solo_attive)
                    function_dll.aggiungi_parametro(comando, "@passive", OleDbType.Boolean, obj.solo_passive)
                    function_dll.aggiungi_parametro(comando, "@annotazionicontratto", OleDbType.LongVarChar, obj.annotazione_per_contratto & "")
                    function_dll.aggiungi_parametro(comando, "@tiporitenuta", OleDbType.VarChar, obj.tipo_ritenuta & "")
                    function_dll.aggiungi_parametro(comando, "@percsuimp", OleDbType.Double, obj.percentuale_imponibile_ritenuta)
                    function_dll.aggiungi_parametro(comando, "@percaliqtrit", OleDbType.Double, obj.percentuale_calcolo_aliquota_ritenuta)
                    function_dll.aggiungi_parametro(comando, "@codcauspag", OleDbType.VarChar, obj.codice_causale_pagamento_ritenuta & "")
                    function_dll.aggiungi_parametro(comando, "@tipocassa", OleDbType.VarChar, obj.tipo_cassa & "")
                    function_dll.aggiungi_parametro(comando, "@fkivacassa", OleDbType.Integer, obj.fk_ivacassa)
                    function_dll.aggiungi_parametro(comando, "@rifammcassa", OleDbType.VarChar, obj.rif_normativo_cassa & "")
                    ' These cassa parameters sit between @rifammcassa and @perccassa, matching the
                    ' positions of perciva_1 and codiva_1 in the VALUES list.
                    function_dll.aggiungi_parametro(comando, "@perciva_1", OleDbType.Double, obj.percentuale_iva_cassa)
                    function_dll.aggiungi_parametro(comando, "@codiva_1", OleDbType.VarChar, obj.codiva_cassa & "")
                    function_dll.aggiungi_parametro(comando, "@perccassa", OleDbType.Double, obj.percentuale_cassa)
                    function_dll.aggiungi_parametro(comando, "@percenasarco", OleDbType.Double, obj.percentuale_enasarco)
                    function_dll.aggiungi_parametro(comando, "@totaleenasarco", OleDbType.Double, obj.totale_enasarco)
                    ' fk_testatata_fattura_differita and anno_fatturadifferita fill fktestatafd
                    ' and annofd, a key and year pair like id_testata and anno.
                    function_dll.aggiungi_parametro(comando, "@fktestatafd", OleDbType.Integer, obj.fk_testatata_fattura_differita)
                    function_dll.aggiungi_parametro(comando, "@annofd", OleDbType.Integer, obj.anno_fatturadifferita)
                    function_dll.aggiungi_parametro(comando, "@contattitel", OleDbType.VarChar, obj.contatti_telefonici & "")
                    function_dll.aggiungi_parametro(comando, "@fktrasp", OleDbType.Integer, obj.fk_trasportatore)
                    function_dll.aggiungi_parametro(comando, "@dstrasp", OleDbType.VarChar, obj.denominazione_trasportatore & "")
                    function_dll.aggiungi_parametro(comando, "@totalepedane", OleDbType.Double, obj.totale_pedane)
                    function_dll.aggiungi_parametro(comando, "@pedanedate1", OleDbType.Double, obj.pedane_date)
                    function_dll.aggiungi_parametro(comando, "@pedanerese1", OleDbType.Double, obj.pedane_rese)
                    function_dll.aggiungi_parametro(comando, "@fkfondoprov", OleDbType.Integer, obj.fk_fondo_provenienza)
                    function_dll.aggiungi_parametro(comando, "@dsfondoprov", OleDbType.LongVarChar, obj.descrizione_fondo & "")
                    function_dll.aggiungi_parametro(comando, "@blmag", OleDbType.Boolean, obj.blocca_eliminazione_magazzino)
                    ' esigibilita_iva is the last parameter and must stay in the same position as
                    ' esgiva, the last entry of the VALUES list.
                    function_dll.aggiungi_parametro(comando, "@esgiva", OleDbType.VarChar, obj.esigibilita_iva & "")
                    ' CommandText can be set after the parameters because nothing is sent to the
                    ' database until ExecuteNonQuery.
                    comando.CommandText = query
                    ' OleDb needs a command that runs on a connection with an open transaction to
                    ' carry that transaction. Without this line ExecuteNonQuery throws instead of
                    ' inserting.
                    comando.Transaction = transazione

                    ' Any provider error here skips the commit and goes to the Catch, where the
                    ' transaction is rolled back.
                    comando.ExecuteNonQuery()

                    '-esegue la commit e chiude la connessione
                    transazione.Commit()

                    ' Cleanup runs only after a successful commit. The command, transaction and
                    ' connection are released in that order.
                    comando.Dispose()
                    comando = Nothing
                    transazione.Dispose()
                    transazione = Nothing
                    connessione.Close()
                    connessione.Dispose()
                    connessione = Nothing
                    ' The only place that sets the result to True. It is reached only after
                    ' ExecuteNonQuery and Commit have both finished without an exception.
                    valore_da_ritornare = True
                End If

            Catch ex As Exception
                ' Rolls back whatever the transaction did before the exception, so a failed insert
                ' leaves no partial row.
                transazione.Rollback()
                connessione.Close()
                connessione.Dispose()
                connessione = Nothing
                valore_da_ritornare = False
                ' The exception text is shown to the user, and the caller receives only False, not
                ' the exception.
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Inserimento record")
            End Try
        End If
        ' This is the single exit for the campi_obbligatori failure, the success path and the
        ' Catch path. The counter and duplicate paths return earlier.
        Return valore_da_ritornare


    End Function


End Class
