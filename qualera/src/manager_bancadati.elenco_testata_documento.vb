' Reads document headers from testata_documenti into a list of model_testata_documento, joined
' with the lookup tables that supply their descriptions, for a date range and optional filters. A
' model_testata_documento passed in carries the criteria. The query text is built by appending one
' condition per filter that is set, with some values bound as command parameters and others
' written into the text. The command runs on the class's connection objcn, inside objTr when one
' is set. Each row is then copied field by field into a new model, with guarded columns defaulting
' to 0.
Imports System.Data.OleDb
Partial Public Class manager_bancadati
    Inherits Database
#Region "CLIENTI,FORNITORI,c/c,VETTORE,TRASPORTO,PAGAMENTO,ASPETTO,PORTO,AGENTE,LISTINO"

    ''' <summary>
    ''' dal and al are always applied, and both ends are inclusive. The key filters (fk_anagrafica,
    ''' fk_tipodoc, fk_agente) are skipped when zero or negative, and the boolean filters are
    ''' skipped when False. The result is an empty list when nothing matches, and Nothing when the
    ''' connection is not open or any step throws.
    ''' </summary>
    Public Function elenco_record_tabella_testataDocumento(ByVal obj As model_testata_documento) As List(Of model_testata_documento)
        Dim risultato As List(Of model_testata_documento) = Nothing
        Try
            ' The method does not open the connection itself, so the caller must open objcn
            ' beforehand.
            If objcn.State = ConnectionState.Open Then
                Dim cmd As OleDbCommand
                Dim strSql As String
                Dim valore_ritorno As List(Of model_testata_documento)
                Dim rec As OleDbDataReader
                Dim obj_temp As model_testata_documento
                ' The mapping below reads columns by these aliases, so renaming an alias means
                ' changing the matching rec(...) key. Access/Jet needs every join after the first
                ' wrapped in parentheses, so adding a join takes one more "(" after FROM and a ")"
                ' after the previous join. Dates are written as #month/day/year# literals, so day
                ' 3 of month 2 becomes 02/03.
                strSql = "SELECT id_testata,anno,fk_tipodocumento,tipi_documenti.descrizione_documento AS ds_tpdoc,tipi_documenti.tpdcfe AS cdfe,tipi_documenti.ftag AS ftag,tipi_documenti.conai AS conai," & _
                    "fk_magazzino,magazzini.descrizione_magazzino AS ds_mag,testata_documenti.fk_anagrafica AS fk_anagrafica,anagrafica.denominazione AS dn1," & _
                    "anagrafica.codice AS cd1,anagrafica.indirizzo AS ind1,anagrafica.cap AS cp1,anagrafica.citta AS cit1,anagrafica.prov AS pr1," & _
                    "anagrafica.partita_iva AS pi1,anagrafica.codice_fiscale AS cf1,anagrafica.cfe AS codfe,anagrafica.email AS emailfe,anagrafica.idpaese AS idpaesefe,testata_documenti.fk_listino AS fklst,listino_vendite.descrizione_listino AS ds_lst," & _
                    "data_operazione,data_documento,numero_documento,testata_documenti.lettera AS lt,fk_registro AS fkreg,nomeclatore_sian.descrizione_mov AS ds_nom,fk_agente,agenti.denominazione_agente AS dnagente," & _
                    "dataprot,idprot,cc1,esgiva,testata_documenti.fk_banca AS fkbn,banca.descrizione_banca AS ds_banc,banca.iban AS iban,banca.bic AS bic,testata_documenti.fk_pagamento AS fkpg,tipi_pagamenti.descrizione_pagamento AS ds_pag," & _
                    "fk_causale,causali.descrizione_causale AS ds_caus,fk_porto,porto.descrizione_porto AS ds_prt," & _
                    "fk_trasporto,trasporti.descrizione_trasporto AS ds_trsp,fk_aspetto,aspetto.descrizione_aspetto AS ds_asp," & _
                    "dataora,rimorchio,motrice,tot_colli,tot_peso,pedanedate1,pedanerese1,fktrasp,dati_trasportatore,fktrasp2,dstrasp,pathpdfallegatofe,testata_documenti.annotazione_doc AS ann_dc," & _
                    "lpz,annotazione_anag,posizione,trasbordo ,ntcmr,annotazionicontratto,ritacc,percsuimp,perccassa,fkivacassa,aliquote_iva.codice_iva AS codice_iva1," & _
                    "aliquote_iva.iva AS iva1,aliquote_iva.descrizione_iva AS descrizione_iva1,bolli,tiporitenuta,codcauspag,tipocassa,pagato,allega,usadi ,totale_imponibile,ritena,totale_iva,totale," & _
                    "totra_1,totale_documento,arrotonda,fkdest,indirizzi_aggiuntivi.denominazione AS dest_denominazione1,indirizzi_aggiuntivi.indirizzo AS dest_indirizzo1,indirizzi_aggiuntivi.cap AS dest_cap1,indirizzi_aggiuntivi.citta AS dest_citta1,indirizzi_aggiuntivi.prov AS dest_prov1," & _
                                "fkdest1,nzdst,stampaddt,noteddt,notfe,nomefe,totivacassa,idsdifp,pathfp,xmlfp,imponibilecassacalcolo,davisionare " & _
                    "FROM ((((((((((((( testata_documenti " & _
                                  " LEFT JOIN tipi_documenti ON testata_documenti.fk_tipodocumento=tipi_documenti.id_tipodoc) " & _
                                  " LEFT JOIN magazzini ON testata_documenti.fk_magazzino=magazzini.id_magazzino) " & _
                                  " LEFT JOIN anagrafica ON testata_documenti.fk_anagrafica=anagrafica.id_anagrafica) " & _
                                  " LEFT JOIN listino_vendite ON testata_documenti.fk_listino=listino_vendite.id_listino) " & _
                                  " LEFT JOIN nomeclatore_sian ON testata_documenti.fk_registro=nomeclatore_sian.id_nomeclatore) " & _
                                  " LEFT JOIN agenti ON testata_documenti.fk_agente=agenti.id_agente) " & _
                                  " LEFT JOIN banca ON testata_documenti.fk_banca=banca.id_banca) " & _
                                  " LEFT JOIN tipi_pagamenti ON testata_documenti.fk_pagamento=tipi_pagamenti.id_pagamento) " & _
                                  " LEFT JOIN causali ON testata_documenti.fk_causale=causali.id_causale) " & _
                                  " LEFT JOIN porto ON testata_documenti.fk_porto=porto.id_porto) " & _
                                  " LEFT JOIN trasporti ON testata_documenti.fk_trasporto=trasporti.id_trasporto) " & _
                                  " LEFT JOIN aspetto ON testata_documenti.fk_aspetto=aspetto.id_aspetto) " & _
                                  " LEFT JOIN aliquote_iva ON testata_documenti.fkivacassa=aliquote_iva.id_iva) " & _
                                  " LEFT JOIN indirizzi_aggiuntivi ON testata_documenti.fkdest=indirizzi_aggiuntivi.id_indirizzoaggiuntivo " & _
                    "WHERE disattivatst=false AND data_documento BETWEEN  #" & obj.dal.ToString("MM/dd/yyyy") & "# AND #" & obj.al.ToString("MM/dd/yyyy") & "#"
                ' The command is created before the filters are appended so that each optional
                ' condition can attach its parameter as it adds its text.
                cmd = New OleDbCommand
                ' Numeric keys go straight into the text. A value of 0 or less means "no filter"
                ' on that column, not a match on 0.
                If obj.fk_anagrafica > 0 Then
                    strSql &= " AND testata_documenti.fk_anagrafica=" & obj.fk_anagrafica
                End If
                If obj.fk_tipodoc > 0 Then
                    strSql &= " AND fk_tipodocumento=" & obj.fk_tipodoc

                End If
                If obj.fk_agente > 0 Then
                    strSql &= " AND fk_agente=" & obj.fk_agente
                End If
                ' The value is wrapped in % on both sides, giving a contains match: "A3" is sent
                ' as "%A3%".
                If obj.posizione <> "" Then
                    ' OleDb binds parameters by position, not by name. The order of the parameter
                    ' additions must therefore follow the order of the placeholders in strSql;
                    ' inserting a new filter between these blocks keeps that order only if its
                    ' text and its parameter are added together.
                    strSql &= " AND posizione LIKE @posizione"
                    aggiungi_parametro(cmd, "@posizione", OleDbType.VarChar, "%" & obj.posizione & "%")
                End If
                ' With a_numero at 0, only the exact number numero_documento is matched.
                If obj.numero_documento > 0 And obj.a_numero = 0 Then
                    strSql &= " AND numero_documento=@numero_documento"
                    aggiungi_parametro(cmd, "@numero_documento", OleDbType.Integer, obj.numero_documento)
                End If

                ' With both set, the range is inclusive: numero_documento 5 and a_numero 12 append
                ' "BETWEEN 5 AND 12". A negative a_numero satisfies neither branch, so no number
                ' filter is applied. When numero_documento is 0, a_numero is ignored.
                If obj.numero_documento > 0 And obj.a_numero > 0 Then
                    strSql &= " AND numero_documento BETWEEN  " & obj.numero_documento & " AND " & obj.a_numero
                End If
                ' Matches the letter exactly; an empty lettera adds no condition.
                If obj.lettera <> "" Then
                    strSql &= " AND testata_documenti.lettera=@testata_documenti.lettera"
                    aggiungi_parametro(cmd, "@testata_documenti.lettera", OleDbType.VarChar, obj.lettera)
                End If
                ' Filters on the joined document type. If solo_attive and solo_passive are both
                ' True, both conditions are ANDed, so only types flagged both attv and passv
                ' qualify.
                If obj.solo_attive = True Then
                    strSql &= " AND tipi_documenti.attv=@tipi_documenti.attv"
                    aggiungi_parametro(cmd, "@tipi_documenti.attv", OleDbType.Boolean, True)
                End If
                If obj.solo_passive = True Then
                    strSql &= " AND tipi_documenti.passv=@tipi_documenti.passv"
                    aggiungi_parametro(cmd, "@tipi_documenti.passv", OleDbType.Boolean, True)
                End If
                ' Only the True case filters. False returns headers of both values, not just the
                ' unflagged ones.
                If obj.davisionare = True Then
                    strSql &= " AND davisionare=@davisionare"
                    aggiungi_parametro(cmd, "@davisionare", OleDbType.Boolean, True)
                End If
                ' allega is the document's Evaso flag: the filter's "Da evadere" box
                ' (viewfiltraDocumenti.chkdaevadere) asks for the headers not yet evaded.
                If obj.allega = True Then
                    ' The request flag True binds False, so the list holds headers whose allega
                    ' column is False. A False flag adds no allega condition at all. On the
                    ' returned models, allega holds the stored column value instead.
                    strSql &= " AND allega=@allega"
                    aggiungi_parametro(cmd, "@allega", OleDbType.Boolean, False)
                End If

                ' Ascending by document date. Headers sharing a date come back in whatever order
                ' the provider returns.
                strSql &= " ORDER BY data_documento"

                cmd.CommandText = strSql
                ' When the connection has a pending transaction, ADO.NET requires the command to
                ' carry it, otherwise execution fails.
                If Not IsNothing(objTr) = True Then
                    cmd.Transaction = objTr
                End If
                cmd.Connection = objcn
                ' The reader stays valid after cmd is released below, because it is tied to the
                ' connection rather than to the variable.
                rec = cmd.ExecuteReader
                ' The Finally closes the reader even when a row mapping throws, so objcn is not
                ' left with an open reader. The exception then still reaches the outer Catch.
                Try

                cmd = Nothing
                valore_ritorno = New List(Of model_testata_documento)
                ' An empty result skips the loop but still returns the empty list created above.
                If rec.HasRows Then
                    Do While rec.Read
                        obj_temp = New model_testata_documento
                        With obj_temp
                            ' Columns read without ToString or IsNumeric are assigned directly and
                            ' are expected to hold a value. Those coming from testata_documenti
                            ' itself, like these keys, do not depend on a join match.
                            .id_testata = rec("id_testata")
                            .anno = rec("anno")
                            .fk_tipodoc = rec("fk_tipodocumento")
                            ' DBNull.ToString gives an empty string, so a header whose lookup row
                            ' is missing from a LEFT JOIN gets blank descriptions rather than an
                            ' error.
                            .descrizione_tipodoc = rec("ds_tpdoc").ToString
                            .codice_fattura_elettronica = rec("cdfe").ToString
                            .fk_magazzino = rec("fk_magazzino")
                            .descrizione_magazzino = rec("ds_mag").ToString

                            .fk_anagrafica = rec("fk_anagrafica")
                            .denominazione = rec("dn1").ToString
                            .codice = rec("cd1").ToString
                            .indirizzo = rec("ind1").ToString
                            .cap = rec("cp1").ToString
                            .citta = rec("cit1").ToString
                            .prov = rec("pr1").ToString
                            .partita_iva = rec("pi1").ToString
                            .codice_fiscale = rec("cf1").ToString
                            .codicefe = rec("codfe").ToString
                            .emailfe = rec("emailfe").ToString
                            .idpaesefe = rec("idpaesefe").ToString
                            .fk_listino = rec("fklst")
                            .descrizione_listino = rec("ds_lst").ToString
                            .data_operazione = rec("data_operazione")
                            .data_documento = rec("data_documento")
                            .numero_documento = rec("numero_documento")
                            .lettera = rec("lt").ToString
                            .fk_registro = rec("fkreg")
                            .registro = rec("ds_nom").ToString


                            .fk_agente = rec("fk_agente")
                            .denominazione_agente = rec("dnagente").ToString

                            ' Protocol date and id are kept as text, so an empty protocol arrives
                            ' as "" rather than as a default date.
                            .data_protocollo = rec("dataprot").ToString
                            .id_protocollo = rec("idprot").ToString
                            ' cc1 and esgiva are header columns: cc1 is assigned as stored, while
                            ' esgiva becomes text.
                            .cessione_committente = rec("cc1")
                            .esigibilita_iva = rec("esgiva").ToString


                            .fk_banca = rec("fkbn")
                            .denominazione_banca = rec("ds_banc").ToString


                            .fk_pagamento = rec("fkpg")
                            .descrizione_tipo_pagamento = rec("ds_pag").ToString

                            .fk_causale = rec("fk_causale")
                            .denominazione_causale = rec("ds_caus").ToString


                            .fk_porto = rec("fk_porto")
                            .descrizione_porto = rec("ds_prt").ToString

                            .fk_trasporto = rec("fk_trasporto")
                            .descrizione_trasporto = rec("ds_trsp").ToString

                            .fk_aspetto = rec("fk_aspetto")
                            .descrizione_aspetto = rec("ds_asp").ToString
                            .data_ora = rec("dataora").ToString
                            .targa_motrice = rec("motrice").ToString
                            .targa_rimorchio = rec("rimorchio").ToString
                            .totale_colli = rec("tot_colli")
                            .totale_peso = rec("tot_peso")
                            ' IsNumeric is False for DBNull and for non-numeric text, so each
                            ' guarded column maps null to 0: a header with no pedanedate1 value
                            ' gets pedane_date = 0.
                            If IsNumeric(rec("pedanedate1")) = True Then
                                .pedane_date = rec("pedanedate1")
                            Else
                                .pedane_date = 0
                            End If
                            If IsNumeric(rec("pedanerese1")) = True Then
                                .pedane_rese = rec("pedanerese1")
                            Else
                                .pedane_rese = 0
                            End If
                            If IsNumeric(rec("fktrasp")) = True Then
                                .fk_trasportatore = rec("fktrasp")
                            Else
                                .fk_trasportatore = 0
                            End If
                            .dati_trasportatore = rec("dati_trasportatore").ToString
                            If IsNumeric(rec("fktrasp2")) = True Then
                                .fktrasportatoreCMR = rec("fktrasp2")
                            Else
                                .fktrasportatoreCMR = 0
                            End If
                            ' Only the second carrier's key fktrasp2 and its stored text dstrasp
                            ' are read. No join resolves that key here.
                            .denominazione_secondotrasportatore_cmr = rec("dstrasp").ToString
                            .pathallegatofilefe = rec("pathpdfallegatofe").ToString
                            .annotazione_documento = rec("ann_dc").ToString
                            .luogo_di_partenza = rec("lpz").ToString
                            .annotazione_anagrafica = rec("annotazione_anag").ToString
                            .posizione = rec("posizione").ToString
                            .trasbordo = rec("trasbordo").ToString
                            .descrizione_cmr = rec("ntcmr").ToString
                            .annotazione_per_contratto = rec("annotazionicontratto").ToString
                            If IsNumeric(rec("ritacc")) = True Then
                                .ritenuta_acconto = rec("ritacc")
                            Else
                                .ritenuta_acconto = 0
                            End If

                            If IsNumeric(rec("percsuimp")) = True Then
                                .percentuale_imponibile_ritenuta = rec("percsuimp")
                            Else
                                .percentuale_imponibile_ritenuta = 0
                            End If
                            If IsNumeric(rec("perccassa")) = True Then
                                .percentuale_cassa = rec("perccassa")
                            Else
                                .percentuale_cassa = 0
                            End If
                            If IsNumeric(rec("fkivacassa")) = True Then
                                .fk_ivacassa = rec("fkivacassa")
                            Else
                                .fk_ivacassa = 0
                            End If
                            ' codice_iva1, iva1 and descrizione_iva1 come from aliquote_iva
                            ' through fkivacassa. A key with no matching rate leaves fk_ivacassa
                            ' nonzero while the code is blank and the percentage falls back to 0.
                            .codiva_cassa = rec("codice_iva1").ToString
                            If IsNumeric(rec("iva1")) = True Then
                                .percentuale_iva_cassa = rec("iva1")
                            Else
                                .percentuale_iva_cassa = 0
                            End If
                            .rif_normativo_cassa = rec("descrizione_iva1").ToString
                            If IsNumeric(rec("bolli")) = True Then
                                .bolli = rec("bolli")
                            Else
                                .bolli = 0
                            End If
                            .tipo_ritenuta = rec("tiporitenuta").ToString
                            .codice_causale_pagamento_ritenuta = rec("codcauspag").ToString
                            .tipo_cassa = rec("tipocassa").ToString
                            ' pagato, allega and usadi are assigned unguarded, as booleans read
                            ' from the header row.
                            .pagato = rec("pagato")
                            .allega = rec("allega")
                            .usa_di = rec("usadi")
                            .totale_imponibile = rec("totale_imponibile")
                            If IsNumeric(rec("ritena")) = True Then
                                .ritenuta_enasarco = rec("ritena")
                            Else
                                .ritenuta_enasarco = 0
                            End If

                            ' totale_iva, totale and totale_documento are read unguarded, unlike
                            ' the ritenuta and rounding amounts around them, which default to 0.
                            .totale_iva = rec("totale_iva")
                            .totale = rec("totale")
                            If IsNumeric(rec("totra_1")) = True Then
                                .totale_ritenuta_acconto = rec("totra_1")
                            Else
                                .totale_ritenuta_acconto = 0
                            End If

                            .totale_documento = rec("totale_documento")

                            If IsNumeric(rec("arrotonda")) = True Then
                                .arrotonda = rec("arrotonda")
                            Else
                                .arrotonda = 0
                            End If
                            If IsNumeric(rec("fkdest")) = True Then
                                .fk_destinazione = rec("fkdest")
                            Else
                                .fk_destinazione = 0
                            End If
                            ' The destination details come from indirizzi_aggiuntivi joined on
                            ' fkdest. fkdest1 below is only copied as a key and has no joined
                            ' details.
                            .denominazione_dest = rec("dest_denominazione1").ToString
                            .indirizzo_dest = rec("dest_indirizzo1").ToString
                            .cap_dest = rec("dest_cap1").ToString
                            .citta_dest = rec("dest_citta1").ToString
                            .prov_dest = rec("dest_prov1").ToString

                            If IsNumeric(rec("fkdest1")) = True Then
                                .fk_destinazione1 = rec("fkdest1")
                            Else
                                .fk_destinazione1 = 0
                            End If
                            .nazione_destinazione = rec("nzdst").ToString
                            .stampa_riferimenti_ddt = rec("stampaddt")
                            .note_ddt = rec("noteddt").ToString
                            .notfiche_fattura_elettronica = rec("notfe").ToString
                            .nome_fattura_elettronica = rec("nomefe").ToString
                            ' ftag and conai come from the tipi_documenti join, not from the
                            ' header, so they describe the document type.
                            .fattura_agricola = rec("ftag")
                            .conai = rec("conai")

                            ' iban and bic belong to the bank joined through fk_banca. A header
                            ' without a bank gets empty strings.
                            .iban = rec("iban").ToString
                            .bic = rec("bic").ToString

                            If IsNumeric(rec("totivacassa")) = True Then
                                .totaleIvacassa = rec("totivacassa")
                            Else
                                .totaleIvacassa = 0
                            End If
                            .idsdifp = rec("idsdifp").ToString
                            .pathfp = rec("pathfp").ToString
                            .xmlfp = rec("xmlfp").ToString

                            If IsNumeric(rec("imponibilecassacalcolo")) = True Then
                                .imponibileCassaCalcolo = rec("imponibilecassacalcolo")
                            Else
                                .imponibileCassaCalcolo = 0
                            End If

                            ' davisionare is read back as stored, so with the davisionare filter
                            ' on every returned model has it True.
                            .davisionare = rec("davisionare")
                        End With
                        ' obj_temp is recreated for every row, so each list entry is a separate
                        ' model.
                        valore_ritorno.Add(obj_temp)
                        obj_temp = Nothing
                    Loop
                End If
                Finally
                rec.Close()
                End Try
                rec = Nothing
                ' risultato is set only after the reader is closed. An exception during mapping
                ' therefore leaves it Nothing, and no partial list is returned.
                risultato = valore_ritorno
            Else
                ' A closed connection only triggers the message; risultato keeps its initial
                ' Nothing.
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            ' Every failure ends here with a message box and Nothing. Callers get the same Nothing
            ' for a closed connection, a query error or a failed row mapping, so they must test
            ' for Nothing before using the list.
            MsgBox(ex.Message & " - elenco_record_tabella_testataDocumento", MsgBoxStyle.Critical, "DrateZo")
            risultato = Nothing
        End Try
        ' Returns the filled list, an empty list when no header matched, or Nothing from the two
        ' failure paths above.
        Return risultato
    End Function
#End Region
End Class
