' Inserts one document header row into testata_documenti through the class's OLE DB connection
' objcn, optionally inside the transaction objTr, and reports the outcome as a Boolean. The
' function rejects a header whose id_testata is -1, then requires an open connection and asks
' verifica_indice whether the id_testata/anno pair is free, and only then builds a parameterised
' INSERT covering every header column. Each failure is signalled through a function_dll message
' call or a message box and ends in False; True means exactly one row was written. The caller must
' open objcn beforehand, and start objTr if it wants the insert inside its transaction.
Imports System.Data.OleDb

Partial Public Class manager_bancadati
    Inherits Database


    ''' <summary>
    ''' Identificativo oggetto: 0
    ''' Inserimento di un nuovo record sulla tabella relativa
    ''' </summary>
    ''' <param name="obj">Oggetto contenente le informazioni da inserire</param>
    ''' <returns>Restituisce un valore logico come riscontro delle operazioni svolte</returns>
    Public Function inserimento_record_tabella_testataDocumento(ByVal obj As model_testata_documento) As Boolean

        ' Starts False so every early exit, including the GoTo jumps to exit_point, returns
        ' failure without setting it again.
        Dim result As Boolean = False

        Try
            ' An id_testata of -1 is rejected with the counter error message before any database
            ' access, so nothing is written and the function returns False.
            If obj.id_testata = -1 Then
                function_dll.msg_Errore_contatore()

                GoTo exit_point
            Else

                ' Nothing is attempted on a closed connection; the Else branch only shows the
                ' connection error and leaves result False.
                If objcn.State = ConnectionState.Open Then
                    'prima di salvare, controlliamo se l'indice è libero
                    Dim check As Object = verifica_indice("testata_documenti", "id_testata", "anno", obj.id_testata, obj.anno, objcn, objTr)

                    ' The key checked is the pair id_testata and anno, so the same id may exist in
                    ' a different year; verifica_indice is given objTr too, so the check and the
                    ' insert can share one transaction. A False answer stops with the index error
                    ' before the INSERT is built.
                    If check = False Then
                        function_dll.msg_Errore_indice()

                        GoTo exit_point
                    End If

                    ' The column list and the VALUES list must stay aligned one to one; adding a
                    ' column means adding it in both lists and adding a matching
                    ' aggiungi_parametro call in the same position.
                    Dim sql As String = "INSERT INTO testata_documenti (id_testata,anno,fk_tipodocumento,fk_magazzino,fk_anagrafica,fk_listino,data_operazione,data_documento,numero_documento,lettera,fk_registro,fk_agente,dataprot,idprot,cc1,esgiva,fk_banca,fk_pagamento,fk_causale,fk_porto,fk_trasporto,fk_aspetto,dataora,rimorchio,motrice,tot_colli,tot_peso,pedanedate1,pedanerese1 ,fktrasp,dati_trasportatore,fktrasp2,dstrasp,pathpdfallegatofe,annotazione_doc,lpz,annotazione_anag,posizione,trasbordo,ntcmr,annotazionicontratto,ritacc,percsuimp,perccassa,fkivacassa,bolli,tiporitenuta,codcauspag,tipocassa,pagato,allega,usadi,totale_imponibile,ritena,totale_iva,totale,totra_1,totale_documento,arrotonda,fkdest,fkdest1,nzdst,stampaddt,noteddt,notfe,nomefe,totivacassa,idsdifp,pathfp,xmlfp,imponibilecassacalcolo,davisionare,spese_incasso,spese_trasporto,importo_pagato,residuo_dapagare) VALUES (@id_testata,@anno,@fk_tipodocumento,@fk_magazzino,@fk_anagrafica,@fk_listino,@data_operazione,@data_documento,@numero_documento,@lettera,@fk_registro,@fk_agente,@dataprot,@idprot,@cc1,@esgiva,@fk_banca,@fk_pagamento,@fk_causale,@fk_porto,@fk_trasporto,@fk_aspetto,@dataora,@rimorchio,@motrice,@tot_colli,@tot_peso,@pedanedate1,@pedanerese1,@fktrasp,@dati_trasportatore,@fktrasp2,@dstrasp,@pathpdfallegatofe,@annotazione_doc,@lpz,@annotazione_anag,@posizione,@trasbordo,@ntcmr,@annotazionicontratto,@ritacc,@percsuimp,@perccassa,@fkivacassa,@bolli,@tiporitenuta,@codcauspag,@tipocassa,@pagato,@allega,@usadi,@totale_imponibile,@ritena,@totale_iva,@totale,@totra_1,@totale_documento,@arrotonda,@fkdest,@fkdest1,@nzdst,@stampaddt,@noteddt,@notfe,@nomefe,@totivacassa,@idsdifp,@pathfp,@xmlfp,@imponibilecassacalcolo,@davisionare,@spese_incasso,@spese_trasporto,@importo_pagato,@residuo_dapagare)"

                    'ho utilizzato molta spredacuciata nelle conversioni (es string), perchè se lasciavo nothing, il conversion tipo crashava, invece trasformando in stringa, scrive string.empty
                    Dim cmd As New OleDbCommand(sql, objcn)
                    ' OleDbCommand binds parameters by position, not by name, so these calls must
                    ' keep the order of the columns in the INSERT; swapping two lines would write
                    ' each value into the other's column or fail on the type.
                    aggiungi_parametro(cmd, "@id_testata", OleDbType.Integer, obj.id_testata)
                    aggiungi_parametro(cmd, "@anno", OleDbType.Integer, obj.anno)
                    aggiungi_parametro(cmd, "@fk_tipodocumento", OleDbType.Integer, obj.fk_tipodoc)
                    aggiungi_parametro(cmd, "@fk_magazzino", OleDbType.Integer, obj.fk_magazzino)
                    aggiungi_parametro(cmd, "@fk_anagrafica", OleDbType.Integer, obj.fk_anagrafica)
                    aggiungi_parametro(cmd, "@fk_listino", OleDbType.Integer, obj.fk_listino)
                    aggiungi_parametro(cmd, "@data_operazione", OleDbType.Date, obj.data_operazione)
                    aggiungi_parametro(cmd, "@data_documento", OleDbType.Date, obj.data_documento)
                    aggiungi_parametro(cmd, "@numero_documento", OleDbType.Integer, obj.numero_documento)
                    aggiungi_parametro(cmd, "@lettera", OleDbType.VarChar, obj.lettera & "")
                    aggiungi_parametro(cmd, "@fk_registro", OleDbType.Integer, obj.fk_registro)
                    aggiungi_parametro(cmd, "@fk_agente", OleDbType.Integer, obj.fk_agente)
                    ' data_protocollo is sent as text, unlike data_operazione and data_documento
                    ' which use OleDbType.Date, so whatever string form it has is stored
                    ' unchanged.
                    aggiungi_parametro(cmd, "@dataprot", OleDbType.VarChar, obj.data_protocollo & "")
                    aggiungi_parametro(cmd, "@idprot", OleDbType.VarChar, obj.id_protocollo & "")
                    ' Flags such as cessione_committente go as OleDbType.Boolean without the
                    ' empty-string concatenation, so they keep their logical value.
                    aggiungi_parametro(cmd, "@cc1", OleDbType.Boolean, obj.cessione_committente)
                    aggiungi_parametro(cmd, "@esgiva", OleDbType.VarChar, obj.esigibilita_iva & "")

                    aggiungi_parametro(cmd, "@fk_banca", OleDbType.Integer, obj.fk_banca)
                    aggiungi_parametro(cmd, "@fk_pagamento", OleDbType.Integer, obj.fk_pagamento)
                    aggiungi_parametro(cmd, "@fk_causale", OleDbType.Integer, obj.fk_causale)
                    aggiungi_parametro(cmd, "@fk_porto", OleDbType.Integer, obj.fk_porto)
                    aggiungi_parametro(cmd, "@fk_trasporto", OleDbType.Integer, obj.fk_trasporto)
                    aggiungi_parametro(cmd, "@fk_aspetto", OleDbType.Integer, obj.fk_aspetto)
                    aggiungi_parametro(cmd, "@dataora", OleDbType.VarChar, obj.data_ora & "")
                    aggiungi_parametro(cmd, "@rimorchio", OleDbType.VarChar, obj.targa_rimorchio & "")
                    aggiungi_parametro(cmd, "@motrice", OleDbType.VarChar, obj.targa_motrice & "")
                    ' Quantities and amounts from here on are bound as Double, so fractional
                    ' values such as 12.5 packages or a weight of 3.75 survive the insert.
                    aggiungi_parametro(cmd, "@tot_colli", OleDbType.Double, obj.totale_colli)
                    aggiungi_parametro(cmd, "@tot_peso", OleDbType.Double, obj.totale_peso)
                    aggiungi_parametro(cmd, "@pedanedate1", OleDbType.Double, obj.pedane_date)
                    aggiungi_parametro(cmd, "@pedanerese1", OleDbType.Double, obj.pedane_rese)
                    aggiungi_parametro(cmd, "@fktrasp", OleDbType.Integer, obj.fk_trasportatore)
                    aggiungi_parametro(cmd, "@dati_trasportatore", OleDbType.VarChar, obj.dati_trasportatore & "")
                    ' Column names differ from property names here and elsewhere (fktrasp2 from
                    ' fktrasportatoreCMR, dstrasp from denominazione_secondotrasportatore_cmr), so
                    ' trace a column by its property, not by its name.
                    aggiungi_parametro(cmd, "@fktrasp2", OleDbType.Integer, obj.fktrasportatoreCMR)
                    aggiungi_parametro(cmd, "@dstrasp", OleDbType.VarChar, obj.denominazione_secondotrasportatore_cmr & "")
                    aggiungi_parametro(cmd, "@pathpdfallegatofe", OleDbType.VarChar, obj.pathallegatofilefe & "")
                    aggiungi_parametro(cmd, "@annotazione_doc", OleDbType.VarChar, obj.annotazione_documento & "")
                    aggiungi_parametro(cmd, "@lpz", OleDbType.VarChar, obj.luogo_di_partenza & "")
                    aggiungi_parametro(cmd, "@annotazione_anag", OleDbType.VarChar, obj.annotazione_anagrafica & "")
                    aggiungi_parametro(cmd, "@posizione", OleDbType.VarChar, obj.posizione & "")
                    aggiungi_parametro(cmd, "@trasbordo", OleDbType.VarChar, obj.trasbordo & "")
                    aggiungi_parametro(cmd, "@ntcmr", OleDbType.VarChar, obj.descrizione_cmr & "")
                    ' annotazionicontratto and noteddt use LongVarChar rather than VarChar, so
                    ' they are bound as long text fields.
                    aggiungi_parametro(cmd, "@annotazionicontratto", OleDbType.LongVarChar, obj.annotazione_per_contratto & "")
                    aggiungi_parametro(cmd, "@ritacc", OleDbType.Double, obj.ritenuta_acconto)
                    aggiungi_parametro(cmd, "@percsuimp", OleDbType.Double, obj.percentuale_imponibile_ritenuta)
                    aggiungi_parametro(cmd, "@perccassa", OleDbType.Double, obj.percentuale_cassa)
                    aggiungi_parametro(cmd, "@fkivacassa", OleDbType.Integer, obj.fk_ivacassa)
                    aggiungi_parametro(cmd, "@bolli", OleDbType.Double, obj.bolli)
                    aggiungi_parametro(cmd, "@tiporitenuta", OleDbType.VarChar, obj.tipo_ritenuta & "")
                    aggiungi_parametro(cmd, "@codcauspag", OleDbType.VarChar, obj.codice_causale_pagamento_ritenuta & "")
                    aggiungi_parametro(cmd, "@tipocassa", OleDbType.VarChar, obj.tipo_cassa & "")
                    aggiungi_parametro(cmd, "@pagato", OleDbType.Boolean, obj.pagato)
                    aggiungi_parametro(cmd, "@allega", OleDbType.Boolean, obj.allega)
                    aggiungi_parametro(cmd, "@usadi", OleDbType.Boolean, obj.usa_di)
                    aggiungi_parametro(cmd, "@totale_imponibile", OleDbType.Double, obj.totale_imponibile)
                    ' ritena is filled from ritenuta_enasarco and totra_1 from
                    ' totale_ritenuta_acconto; all totals are written as obj carries them, and
                    ' none is recomputed here.
                    aggiungi_parametro(cmd, "@ritena", OleDbType.Double, obj.ritenuta_enasarco)
                    aggiungi_parametro(cmd, "@totale_iva", OleDbType.Double, obj.totale_iva)
                    aggiungi_parametro(cmd, "@totale", OleDbType.Double, obj.totale)
                    aggiungi_parametro(cmd, "@totra_1", OleDbType.Double, obj.totale_ritenuta_acconto)
                    aggiungi_parametro(cmd, "@totale_documento", OleDbType.Double, obj.totale_documento)
                    aggiungi_parametro(cmd, "@arrotonda", OleDbType.Double, obj.arrotonda)
                    aggiungi_parametro(cmd, "@fkdest", OleDbType.Integer, obj.fk_destinazione)
                    aggiungi_parametro(cmd, "@fkdest1", OleDbType.Integer, obj.fk_destinazione1)
                    aggiungi_parametro(cmd, "@nzdst", OleDbType.VarChar, obj.nazione_destinazione & "")
                    aggiungi_parametro(cmd, "@stampaddt", OleDbType.Boolean, obj.stampa_riferimenti_ddt)
                    aggiungi_parametro(cmd, "@noteddt", OleDbType.LongVarChar, obj.note_ddt & "")
                    aggiungi_parametro(cmd, "@notfe", OleDbType.VarChar, obj.notfiche_fattura_elettronica & "")
                    aggiungi_parametro(cmd, "@nomefe", OleDbType.VarChar, obj.nome_fattura_elettronica & "")
                    aggiungi_parametro(cmd, "@totivacassa", OleDbType.Double, obj.totaleIvacassa)
                    aggiungi_parametro(cmd, "@idsdifp", OleDbType.VarChar, obj.idsdifp & "")
                    aggiungi_parametro(cmd, "@pathfp", OleDbType.VarChar, obj.pathfp & "")
                    aggiungi_parametro(cmd, "@xmlfp", OleDbType.VarChar, obj.xmlfp & "")

                    aggiungi_parametro(cmd, "@imponibilecassacalcolo", OleDbType.Double, obj.imponibileCassaCalcolo)
                    aggiungi_parametro(cmd, "@davisionare", OleDbType.Boolean, obj.davisionare)
                    ' This form has no collection or transport costs and nothing paid yet: 0, as the main editor writes them, so the header reads back (e-invoice).
                    aggiungi_parametro(cmd, "@spese_incasso", OleDbType.Double, 0)
                    aggiungi_parametro(cmd, "@spese_trasporto", OleDbType.Double, 0)
                    aggiungi_parametro(cmd, "@importo_pagato", OleDbType.Double, 0)
                    aggiungi_parametro(cmd, "@residuo_dapagare", OleDbType.Double, 0)


                    ' The transaction is attached only when one exists; a command on a connection
                    ' with a pending OleDb transaction must carry it to run, while without objTr
                    ' the insert commits on its own.
                    If Not IsNothing(objTr) Then
                        cmd.Transaction = objTr
                    End If
                    ' ExecuteNonQuery returns the affected row count; a single-row INSERT gives 1
                    ' on success, and any other count leaves result False.
                    Dim qta As Integer = cmd.ExecuteNonQuery
                    cmd = Nothing

                    If qta = 1 Then
                        result = True
                    End If
                Else
                    function_dll.msg_Errore_connesione_database()


                End If
            End If

        Catch ex As Exception
            ' Any exception, for example a provider error from a duplicate key or a type mismatch,
            ' becomes a message box carrying the function name plus a False result; nothing is
            ' rethrown, so callers see only the Boolean.
            result = False
            MsgBox(ex.Message & " - inserimento_record_tabella_testataDocumento", MsgBoxStyle.Critical, "DrateZo")
        End Try

        ' Normal path: True only after a one-row insert, False after a closed connection or
        ' another row count.
        Return result


' Reached only through GoTo from the counter and index checks, past the normal Return, with result
' still False.
exit_point:
        Return result

    End Function


End Class
