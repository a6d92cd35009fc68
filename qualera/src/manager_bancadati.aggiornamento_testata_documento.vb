' Writes an edited document header back to the testata_documenti table, using the OleDb connection
' and the optional transaction held by manager_bancadati. The one update method builds a single
' parameterised UPDATE statement, copies the header fields of a model_testata_documento into
' parameters in the order the statement names them, runs it on objcn, and reports the outcome as a
' Boolean instead of throwing. The connection must already be open before the call. If objTr holds
' a transaction, the write joins it, so committing or rolling back remains the caller's job.
Imports System.Data.OleDb

Partial Public Class manager_bancadati
    Inherits Database

#Region "******************        TABELLA TESTATA DOCUMENTI       ******************"


    ''' <summary>
    ''' Overwrites every listed column of one existing header row with the values carried by obj. It
    ''' returns True only when the database reports exactly one affected row. A closed connection,
    ''' an unmatched key or any exception gives False.
    ''' </summary>
    Function aggiornamento_record_tabella_testataDocumento(obj As model_testata_documento) As Boolean
        ' Starts as False. The only path that changes it is a successful update of exactly one
        ' row, so every other outcome falls through to False.
        Dim res As Boolean = False
        ' Building the parameters and executing the statement both sit inside the Try, so a
        ' provider or conversion error becomes a message box plus a False result rather than an
        ' exception reaching the caller.
        Try
            ' The connection is never opened here. The caller must open objcn first, otherwise
            ' nothing is written and the else branch runs.
            If objcn.State = ConnectionState.Open Then
                Dim query As String

                ' The row is identified by the pair id_testata and anno together, so the same
                ' id_testata in a different year is a different row and is left untouched. Neither
                ' key column appears in the SET list, so the update cannot move a header to
                ' another id or year. Dates and totals go to typed columns, while dataprot and
                ' dataora are written as text.
                query = "UPDATE testata_documenti SET fk_tipodocumento=@fk_tipodocumento,fk_magazzino=@fk_magazzino,fk_anagrafica=@fk_anagrafica,fk_listino=@fk_listino,data_operazione=@data_operazione,data_documento=@data_documento,numero_documento=@numero_documento,lettera=@lettera,fk_registro=@fk_registro,fk_agente=@fk_agente,dataprot=@dataprot,idprot=@idprot,cc1=@cc1,esgiva=@esgiva,fk_banca=@fk_banca,fk_pagamento=@fk_pagamento,fk_causale=@fk_causale,fk_porto=@fk_porto,fk_trasporto=@fk_trasporto,fk_aspetto=@fk_aspetto,dataora=@dataora,rimorchio=@rimorchio,motrice=@motrice,tot_colli=@tot_colli,tot_peso=@tot_peso,pedanedate1=@pedanedate1,pedanerese1=@pedanerese1,fktrasp=@fktrasp,dati_trasportatore=@dati_trasportatore,fktrasp2=@fktrasp2,dstrasp=@dstrasp,pathpdfallegatofe=@pathpdfallegatofe,annotazione_doc=@annotazione_doc,lpz=@lpz,annotazione_anag=@annotazione_anag,posizione=@posizione,trasbordo=@trasbordo,ntcmr=@ntcmr,annotazionicontratto=@annotazionicontratto,ritacc=@ritacc,percsuimp=@percsuimp,perccassa=@perccassa,fkivacassa=@fkivacassa,bolli=@bolli,tiporitenuta=@tiporitenuta,codcauspag=@codcauspag,tipocassa=@tipocassa,pagato=@pagato,allega=@allega,usadi=@usadi,totale_imponibile=@totale_imponibile,ritena=@ritena,totale_iva=@totale_iva,totale=@totale,totra_1=@totra_1,totale_documento=@totale_documento,arrotonda=@arrotonda,fkdest=@fkdest,fkdest1=@fkdest1,nzdst=@nzdst,stampaddt=@stampaddt,noteddt=@noteddt,notfe=@notfe,nomefe=@nomefe,totivacassa=@totivacassa,idsdifp=@idsdifp,pathfp=@pathfp,xmlfp=@xmlfp,imponibilecassacalcolo=@imponibilecassacalcolo,davisionare=@davisionare WHERE id_testata=@id_testata AND anno=@anno"

                ' The command is bound to the shared objcn connection. It receives its
                ' transaction, if any, only after all parameters are added.
                Dim cmd As New OleDbCommand(query, objcn)
                ' OleDb matches parameters by position, not by the @ names, so the add calls must
                ' follow the exact order of the placeholders in the query: the SET columns first,
                ' then @id_testata and @anno for the WHERE. For example, adding @fk_magazzino
                ' before @fk_tipodocumento would store the warehouse key in fk_tipodocumento. Text
                ' values are concatenated with an empty string, so a Nothing string is sent as
                ' empty text rather than as a null. The two long notes use LongVarChar, and the
                ' flags use Boolean.
                aggiungi_parametro(cmd, "@fk_tipodocumento", OleDbType.Integer, obj.fk_tipodoc)
                'fk_tipodoc
                aggiungi_parametro(cmd, "@fk_magazzino", OleDbType.Integer, obj.fk_magazzino)
                'fk_magazzino
                aggiungi_parametro(cmd, "@fk_anagrafica", OleDbType.Integer, obj.fk_anagrafica)
                'fk_anagrafica
                aggiungi_parametro(cmd, "@fk_listino", OleDbType.Integer, obj.fk_listino)
                'fklistino
                aggiungi_parametro(cmd, "@data_operazione", OleDbType.Date, obj.data_operazione)
                'dataoperazione
                aggiungi_parametro(cmd, "@data_documento", OleDbType.Date, obj.data_documento)
                'datadocumento
                aggiungi_parametro(cmd, "@numero_documento", OleDbType.Integer, obj.numero_documento)
                'numerodocumento
                aggiungi_parametro(cmd, "@lettera", OleDbType.VarChar, obj.lettera & "")
                'lettera
                aggiungi_parametro(cmd, "@fk_registro", OleDbType.Integer, obj.fk_registro)
                'fkregistro
                aggiungi_parametro(cmd, "@fk_agente", OleDbType.Integer, obj.fk_agente)
                'fkagente
                aggiungi_parametro(cmd, "@dataprot", OleDbType.VarChar, obj.data_protocollo & "")
                'dataprot
                aggiungi_parametro(cmd, "@idprot", OleDbType.VarChar, obj.id_protocollo & "")
                'idprot
                aggiungi_parametro(cmd, "@cc1", OleDbType.Boolean, obj.cessione_committente)
                'cc1
                aggiungi_parametro(cmd, "@esgiva", OleDbType.VarChar, obj.esigibilita_iva & "")
                'esgiva
                aggiungi_parametro(cmd, "@fk_banca", OleDbType.Integer, obj.fk_banca)
                'fkbanca
                aggiungi_parametro(cmd, "@fk_pagamento", OleDbType.Integer, obj.fk_pagamento)
                'fkpagam
                aggiungi_parametro(cmd, "@fk_causale", OleDbType.Integer, obj.fk_causale)
                'fkcausale
                aggiungi_parametro(cmd, "@fk_porto", OleDbType.Integer, obj.fk_porto)
                'fkporto
                aggiungi_parametro(cmd, "@fk_trasporto", OleDbType.Integer, obj.fk_trasporto)
                'fktrasporto
                aggiungi_parametro(cmd, "@fk_aspetto", OleDbType.Integer, obj.fk_aspetto)
                'fkaspetto
                aggiungi_parametro(cmd, "@dataora", OleDbType.VarChar, obj.data_ora & "")
                'dataora
                aggiungi_parametro(cmd, "@rimorchio", OleDbType.VarChar, obj.targa_rimorchio & "")
                'rimorchio 
                aggiungi_parametro(cmd, "@motrice", OleDbType.VarChar, obj.targa_motrice & "")
                'motrice
                aggiungi_parametro(cmd, "@tot_colli", OleDbType.Double, obj.totale_colli)
                'totcolli
                aggiungi_parametro(cmd, "@tot_peso", OleDbType.Double, obj.totale_peso)
                'totpeso
                aggiungi_parametro(cmd, "@pedanedate1", OleDbType.Double, obj.pedane_date)
                'pedanedate
                aggiungi_parametro(cmd, "@pedanerese1", OleDbType.Double, obj.pedane_rese)
                'pedanerese
                aggiungi_parametro(cmd, "@fktrasp", OleDbType.Integer, obj.fk_trasportatore)
                'fktrasp
                aggiungi_parametro(cmd, "@dati_trasportatore", OleDbType.VarChar, obj.dati_trasportatore & "")
                'datitrasportatore
                aggiungi_parametro(cmd, "@fktrasp2", OleDbType.Integer, obj.fktrasportatoreCMR)
                'fktraspCMR
                aggiungi_parametro(cmd, "@dstrasp", OleDbType.VarChar, obj.denominazione_secondotrasportatore_cmr & "")
                'denominazione secondotrasportatore cmr
                aggiungi_parametro(cmd, "@pathpdfallegatofe", OleDbType.VarChar, obj.pathallegatofilefe & "")
                'pathpdfallegatofe 
                aggiungi_parametro(cmd, "@annotazione_doc", OleDbType.VarChar, obj.annotazione_documento & "")
                'annotazione_doc
                aggiungi_parametro(cmd, "@lpz", OleDbType.VarChar, obj.luogo_di_partenza & "")
                'luogodipartenza
                aggiungi_parametro(cmd, "@annotazione_anag", OleDbType.VarChar, obj.annotazione_anagrafica & "")
                'annotazione_anag
                aggiungi_parametro(cmd, "@posizione", OleDbType.VarChar, obj.posizione & "")
                'posizione
                aggiungi_parametro(cmd, "@trasbordo", OleDbType.VarChar, obj.trasbordo & "")
                'trasbordo
                aggiungi_parametro(cmd, "@ntcmr", OleDbType.VarChar, obj.descrizione_cmr & "")
                'ntcmr
                aggiungi_parametro(cmd, "@annotazionicontratto", OleDbType.LongVarChar, obj.annotazione_per_contratto & "")
                'annotazioni contratto
                aggiungi_parametro(cmd, "@ritacc", OleDbType.Double, obj.ritenuta_acconto)
                'ritaacc
                aggiungi_parametro(cmd, "@percsuimp", OleDbType.Double, obj.percentuale_imponibile_ritenuta)
                'percsuimp
                aggiungi_parametro(cmd, "@perccassa", OleDbType.Double, obj.percentuale_cassa)
                'perccassa
                aggiungi_parametro(cmd, "@fkivacassa", OleDbType.Integer, obj.fk_ivacassa)
                'fkivacassa
                aggiungi_parametro(cmd, "@bolli", OleDbType.Double, obj.bolli)
                'bolli
                aggiungi_parametro(cmd, "@tiporitenuta", OleDbType.VarChar, obj.tipo_ritenuta & "")
                'tiporitenuta
                aggiungi_parametro(cmd, "@codcauspag", OleDbType.VarChar, obj.codice_causale_pagamento_ritenuta & "")
                'codcauspag
                aggiungi_parametro(cmd, "@tipocassa", OleDbType.VarChar, obj.tipo_cassa & "")
                'tipocassa
                aggiungi_parametro(cmd, "@pagato", OleDbType.Boolean, obj.pagato)
                'pagato
                aggiungi_parametro(cmd, "@allega", OleDbType.Boolean, obj.allega)
                'allega
                aggiungi_parametro(cmd, "@usadi", OleDbType.Boolean, obj.usa_di)
                'usadi
                aggiungi_parametro(cmd, "@totale_imponibile", OleDbType.Double, obj.totale_imponibile)
                'totale_imponibile
                aggiungi_parametro(cmd, "@ritena", OleDbType.Double, obj.ritenuta_enasarco)
                'ritena
                aggiungi_parametro(cmd, "@totale_iva", OleDbType.Double, obj.totale_iva)
                'total_iva
                aggiungi_parametro(cmd, "@totale", OleDbType.Double, obj.totale)
                'totale
                aggiungi_parametro(cmd, "@totra_1", OleDbType.Double, obj.totale_ritenuta_acconto)
                'totra_1
                aggiungi_parametro(cmd, "@totale_documento", OleDbType.Double, obj.totale_documento)
                'totale_documento
                aggiungi_parametro(cmd, "@arrotonda", OleDbType.Double, obj.arrotonda)
                'arrotonda
                aggiungi_parametro(cmd, "@fkdest", OleDbType.Integer, obj.fk_destinazione)
                'fkdest
                aggiungi_parametro(cmd, "@fkdest1", OleDbType.Integer, obj.fk_destinazione1)
                'fkdest1
                aggiungi_parametro(cmd, "@nzdst", OleDbType.VarChar, obj.nazione_destinazione & "")
                'nzdst
                aggiungi_parametro(cmd, "@stampaddt", OleDbType.Boolean, obj.stampa_riferimenti_ddt)
                'stampaddt
                aggiungi_parametro(cmd, "@noteddt", OleDbType.LongVarChar, obj.note_ddt & "")
                'noteddt
                aggiungi_parametro(cmd, "@notfe", OleDbType.VarChar, obj.notfiche_fattura_elettronica & "")
                'notfe
                aggiungi_parametro(cmd, "@nomefe", OleDbType.VarChar, obj.nome_fattura_elettronica & "")
                'nomefe
                aggiungi_parametro(cmd, "@totivacassa", OleDbType.Double, obj.totaleIvacassa)
                'totivacassa
                aggiungi_parametro(cmd, "@idsdifp", OleDbType.VarChar, obj.idsdifp & "")
                'idsdifp
                aggiungi_parametro(cmd, "@pathfp", OleDbType.VarChar, obj.pathfp & "")
                'pathfp
                aggiungi_parametro(cmd, "@xmlfp", OleDbType.VarChar, obj.xmlfp & "")
                'xmlfp
                aggiungi_parametro(cmd, "@imponibilecassacalcolo", OleDbType.Double, obj.imponibileCassaCalcolo)
                'imponibileCassaCalcolo
                aggiungi_parametro(cmd, "@davisionare", OleDbType.Boolean, obj.davisionare)
                'davisionare
                aggiungi_parametro(cmd, "@id_testata", OleDbType.Integer, obj.id_testata)
                'contatore id_testata
                aggiungi_parametro(cmd, "@anno", OleDbType.Integer, obj.anno)
                'anno
                If Not IsNothing(objTr) Then cmd.Transaction = objTr

                ' ExecuteNonQuery returns the number of rows the UPDATE touched. When objTr is set
                ' on the line above, the command runs inside that transaction. OleDb requires this
                ' on a connection with a pending local transaction; otherwise the command throws,
                ' and the Catch turns that into False.
                Dim result As Integer = cmd.ExecuteNonQuery
                ' Only the local reference is cleared. The affected-row count has already been
                ' captured in result, which is all the rest of the method uses.
                cmd = Nothing
                ' Only a count of exactly 1 counts as success. If no row has the given id_testata
                ' and anno, result is 0: nothing changes and False is returned. If two rows
                ' matched, both would already be updated, but the method still returns False.
                If result = 1 Then
                    ' This is the single place where success is recorded, and it happens after the
                    ' statement has been executed.
                    res = True
                End If

            Else
                ' Reached when objcn is not open. No statement is built or run, and res stays
                ' False, so the caller sees the same result as for a failed update.
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            ' Any exception from building the parameters or from execution ends here. Because res
            ' is forced to False, the result cannot report success for a statement that raised an
            ' error.
            res = False
            ' Shows the provider's message followed by the method name, so the user can tell which
            ' save failed. MsgBox is modal and blocks the calling thread until it is dismissed,
            ' and the exception is not rethrown.
            MsgBox(ex.Message & " - aggiornamento_record_tabella_testataDocumento", MsgBoxStyle.Critical, "DrateZo")
        End Try
        ' This is the single exit point. Callers must check the Boolean, because failures never
        ' surface as exceptions from this method.
        Return res
    End Function
 

#End Region


End Class
