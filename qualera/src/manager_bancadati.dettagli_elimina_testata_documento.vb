' Reads, checks and deactivates document header rows in testata_documenti through the shared OleDb
' connection objcn and the optional transaction objTr. One method loads a single header by id and
' year, joining lookup tables so the returned model carries descriptions, party, bank, VAT and
' destination data next to the keys. Two methods count active headers in the same calendar year
' with the same number, type and letter, one also matching the party, to prevent duplicate
' numbering. The delete method only flags a header as deactivated, which removes it from those
' duplicate counts, and resets the contabilizza flag of a linked fatturapassive row.
Imports System.Data.OleDb

Partial Public Class manager_bancadati
    Inherits Database

    ''' <summary>
    ''' Returns a newly built model for the header whose id_testata and anno match the passed
    ''' object, or Nothing when the connection is not open, no row matches, or any step throws, so
    ''' callers must test for Nothing. Only id_testata and anno are read from obj, and obj itself is
    ''' never filled in.
    ''' </summary>
    Public Function dettagli_record_tabella_testataDocumento(obj As model_testata_documento) As model_testata_documento
        dettagli_record_tabella_testataDocumento = Nothing
        ' Declared outside the Try so the Catch block can still reach and close a reader left open
        ' when the row mapping throws.
        Dim myReader_testata As OleDbDataReader = Nothing
        Try

            Dim objCMD As OleDbCommand
            Dim strSQL As String

            ' This method never opens the connection, so the caller must open it first; otherwise
            ' an error message is shown and the result stays Nothing.
            If objcn.State = ConnectionState.Open Then
                ' -------------------------------------------------------------
                strSQL = "SELECT id_testata,anno,fk_tipodocumento,tipi_documenti.descrizione_documento AS ds_tpdoc," _
                       & "tipi_documenti.tpdcfe AS cdfe,tipi_documenti.ftag AS ftag,tipi_documenti.conai AS conai," _
                       & "fk_magazzino,magazzini.descrizione_magazzino AS ds_mag," _
                       & "testata_documenti.fk_anagrafica AS fk_anagrafica,anagrafica.denominazione AS dn1," _
                       & "anagrafica.codice AS cd1," _
                       & "anagrafica.indirizzo AS ind1,anagrafica.cap AS cp1," _
                       & "anagrafica.citta AS cit1,anagrafica.prov AS pr1,anagrafica.partita_iva AS pi1," _
                       & "anagrafica.codice_fiscale AS cf1,anagrafica.cfe AS codfe,anagrafica.email AS emailfe,anagrafica.idpaese AS idpaesefe," _
                       & "testata_documenti.fk_listino AS fklst,listino_vendite.descrizione_listino AS ds_lst," _
                       & "data_operazione,data_documento,numero_documento,testata_documenti.lettera AS lt,fk_registro AS fkreg," _
                       & "nomeclatore_sian.descrizione_mov AS ds_nom,fk_agente,agenti.denominazione_agente AS dnagente," _
                       & "dataprot,idprot,cc1," _
                       & "esgiva,testata_documenti.fk_banca AS fkbn,banca.descrizione_banca AS ds_banc,banca.iban AS iban,banca.bic AS bic," _
                       & "testata_documenti.fk_pagamento AS fkpg,tipi_pagamenti.descrizione_pagamento AS ds_pag,fk_causale," _
                       & "causali.descrizione_causale AS ds_caus,fk_porto,porto.descrizione_porto AS ds_prt,fk_trasporto," _
                       & "trasporti.descrizione_trasporto AS ds_trsp,fk_aspetto,aspetto.descrizione_aspetto AS ds_asp,dataora,rimorchio," _
                       & "motrice,tot_colli,tot_peso,pedanedate1,pedanerese1,fktrasp,dati_trasportatore,fktrasp2,dstrasp,pathpdfallegatofe," _
                       & "testata_documenti.annotazione_doc AS ann_dc,lpz,annotazione_anag," _
                       & "posizione,trasbordo ,ntcmr,annotazionicontratto," _
                       & "ritacc,percsuimp,perccassa,fkivacassa,aliquote_iva.codice_iva AS codice_iva1," _
                       & "aliquote_iva.iva AS iva1,aliquote_iva.descrizione_iva AS descrizione_iva1," _
                       & "bolli,tiporitenuta,codcauspag,tipocassa,pagato,allega,usadi ,totale_imponibile," _
                       & "ritena,totale_iva,totale,totra_1,totale_documento,arrotonda,fkdest," _
                       & "indirizzi_aggiuntivi.denominazione AS dest_denominazione1," _
                       & "indirizzi_aggiuntivi.indirizzo AS dest_indirizzo1," _
                       & "indirizzi_aggiuntivi.cap AS dest_cap1,indirizzi_aggiuntivi.citta AS dest_citta1," _
                       & "indirizzi_aggiuntivi.prov AS dest_prov1,fkdest1,nzdst,stampaddt,noteddt," _
                       & "notfe,nomefe," _
                       & "totivacassa,idsdifp,pathfp,xmlfp," _
                       & "imponibilecassacalcolo,davisionare,inviatasdi,fktestatarifdoc,annorifdoc " _
                       & "FROM ((((((((((((( testata_documenti  LEFT JOIN tipi_documenti ON testata_documenti.fk_tipodocumento=tipi_documenti.id_tipodoc) " _
                       & "LEFT JOIN magazzini ON testata_documenti.fk_magazzino=magazzini.id_magazzino) " _
                       & "LEFT JOIN anagrafica ON testata_documenti.fk_anagrafica=anagrafica.id_anagrafica) " _
                       & "LEFT JOIN listino_vendite ON testata_documenti.fk_listino=listino_vendite.id_listino) " _
                       & "LEFT JOIN nomeclatore_sian ON testata_documenti.fk_registro=nomeclatore_sian.id_nomeclatore) " _
                       & "LEFT JOIN agenti ON testata_documenti.fk_agente=agenti.id_agente) " _
                       & "LEFT JOIN banca ON testata_documenti.fk_banca=banca.id_banca) " _
                       & "LEFT JOIN tipi_pagamenti ON testata_documenti.fk_pagamento=tipi_pagamenti.id_pagamento) " _
                       & "LEFT JOIN causali ON testata_documenti.fk_causale=causali.id_causale) " _
                       & "LEFT JOIN porto ON testata_documenti.fk_porto=porto.id_porto) " _
                       & "LEFT JOIN trasporti ON testata_documenti.fk_trasporto=trasporti.id_trasporto) " _
                       & "LEFT JOIN aspetto ON testata_documenti.fk_aspetto=aspetto.id_aspetto) " _
                       & "LEFT JOIN aliquote_iva ON testata_documenti.fkivacassa=aliquote_iva.id_iva) " _
                       & "LEFT JOIN indirizzi_aggiuntivi ON testata_documenti.fkdest=indirizzi_aggiuntivi.id_indirizzoaggiuntivo " _
                       & "WHERE id_testata=@id_testata AND anno=@anno"

                ' The query left-joins fourteen lookup tables, with the earlier joins wrapped in
                ' nested parentheses as Access SQL requires for multiple joins. LEFT JOIN keeps
                ' the header even when a foreign key points to no row, in which case the joined
                ' columns come back as DBNull. The aliases such as dn1, cd1 and ds_mag are the
                ' names the mapping below reads, so any alias renamed in the SQL must be renamed
                ' in the matching Item call.
                objCMD = New OleDbCommand(strSQL, objcn)
                ' Parameters are added in the same order as the placeholders in the WHERE clause,
                ' because the OleDb provider binds them by position, not by name.
                aggiungi_parametro(objCMD, "@id_testata", OleDb.OleDbType.Integer, obj.id_testata)
                aggiungi_parametro(objCMD, "@anno", OleDb.OleDbType.Integer, obj.anno)
                objCMD.Connection = objcn
                ' When a transaction is active on the connection the command must be enlisted in
                ' it, since ADO.NET refuses to execute a command on a connection with a pending
                ' transaction unless its Transaction property is set.
                If Not IsNothing(objTr) Then objCMD.Transaction = objTr
                myReader_testata = objCMD.ExecuteReader()
                ' Always call Close when done reading.
                objCMD = Nothing

                ' HasRows followed by a single Read takes only the first matching row; the
                ' id_testata and anno pair is used as the key that selects one header.
                If myReader_testata.HasRows Then
                    myReader_testata.Read()
                    Dim oggetto As New model_testata_documento
                    With oggetto
                        ' Keys, dates, totals and flags are assigned straight from the reader,
                        ' while text columns go through ToString, which turns a DBNull from an
                        ' empty field or an unmatched LEFT JOIN into an empty string.
                        .id_testata = myReader_testata.Item("id_testata")
                        .anno = myReader_testata.Item("anno")
                        .fk_tipodoc = myReader_testata.Item("fk_tipodocumento")
                        .descrizione_tipodoc = myReader_testata.Item("ds_tpdoc").ToString
                        .codice_fattura_elettronica = myReader_testata.Item("cdfe").ToString
                        .fk_magazzino = myReader_testata.Item("fk_magazzino")
                        .descrizione_magazzino = myReader_testata.Item("ds_mag").ToString
                        .fk_anagrafica = myReader_testata.Item("fk_anagrafica")
                        .denominazione = myReader_testata.Item("dn1").ToString
                        .codice = myReader_testata.Item("cd1").ToString
                        .indirizzo = myReader_testata.Item("ind1").ToString
                        .cap = myReader_testata.Item("cp1").ToString
                        .citta = myReader_testata.Item("cit1").ToString
                        .prov = myReader_testata.Item("pr1").ToString
                        .partita_iva = myReader_testata.Item("pi1").ToString
                        .codice_fiscale = myReader_testata.Item("cf1").ToString
                        .codicefe = myReader_testata.Item("codfe").ToString
                        .emailfe = myReader_testata.Item("emailfe").ToString
                        .idpaesefe = myReader_testata.Item("idpaesefe").ToString

                        .fk_listino = myReader_testata.Item("fklst")
                        .descrizione_listino = myReader_testata.Item("ds_lst").ToString
                        .data_operazione = myReader_testata.Item("data_operazione")
                        .data_documento = myReader_testata.Item("data_documento")
                        .numero_documento = myReader_testata.Item("numero_documento")
                        .lettera = myReader_testata.Item("lt").ToString
                        .fk_registro = myReader_testata.Item("fkreg")
                        .registro = myReader_testata.Item("ds_nom").ToString
                        .fk_agente = myReader_testata.Item("fk_agente")
                        .denominazione_agente = myReader_testata.Item("dnagente").ToString

                        .data_protocollo = myReader_testata.Item("dataprot").ToString
                        .id_protocollo = myReader_testata.Item("idprot").ToString
                        .cessione_committente = myReader_testata.Item("cc1")
                        .esigibilita_iva = myReader_testata.Item("esgiva").ToString

                        .fk_banca = myReader_testata.Item("fkbn")
                        .denominazione_banca = myReader_testata.Item("ds_banc").ToString
                        .fk_pagamento = myReader_testata.Item("fkpg")
                        .descrizione_tipo_pagamento = myReader_testata.Item("ds_pag").ToString
                        .fk_causale = myReader_testata.Item("fk_causale")
                        .denominazione_causale = myReader_testata.Item("ds_caus").ToString

                        .fk_porto = myReader_testata.Item("fk_porto")
                        .descrizione_porto = myReader_testata.Item("ds_prt").ToString
                        .fk_trasporto = myReader_testata.Item("fk_trasporto")
                        .descrizione_trasporto = myReader_testata.Item("ds_trsp").ToString
                        .fk_aspetto = myReader_testata.Item("fk_aspetto")
                        .descrizione_aspetto = myReader_testata.Item("ds_asp").ToString
                        .data_ora = myReader_testata.Item("dataora").ToString
                        .targa_motrice = myReader_testata.Item("motrice").ToString
                        .targa_rimorchio = myReader_testata.Item("rimorchio").ToString

                        .totale_colli = myReader_testata.Item("tot_colli")
                        .totale_peso = myReader_testata.Item("tot_peso")

                        ' Each IsNumeric guard maps DBNull or non-numeric content to 0, because
                        ' IsNumeric returns False for DBNull; for example a NULL pedanedate1 gives
                        ' pedane_date = 0, while a stored 3 gives 3.
                        If IsNumeric(myReader_testata.Item("pedanedate1")) Then
                            .pedane_date = myReader_testata.Item("pedanedate1")
                        Else
                            .pedane_date = 0
                        End If

                        If IsNumeric(myReader_testata.Item("pedanerese1")) Then
                            .pedane_rese = myReader_testata.Item("pedanerese1")
                        Else
                            .pedane_rese = 0
                        End If

                        ' fktrasp and fktrasp2 are plain header columns that take part in no join,
                        ' so the carrier names come from the stored text columns
                        ' dati_trasportatore and dstrasp rather than from a lookup table.
                        If IsNumeric(myReader_testata.Item("fktrasp")) Then
                            .fk_trasportatore = myReader_testata.Item("fktrasp")
                        Else
                            .fk_trasportatore = 0
                        End If
                        .dati_trasportatore = myReader_testata.Item("dati_trasportatore").ToString


                        If IsNumeric(myReader_testata.Item("fktrasp2")) Then
                            .fktrasportatoreCMR = myReader_testata.Item("fktrasp2")
                        Else
                            .fktrasportatoreCMR = 0
                        End If

                        .denominazione_secondotrasportatore_cmr = myReader_testata.Item("dstrasp").ToString

                        .pathallegatofilefe = myReader_testata.Item("pathpdfallegatofe").ToString

                        .annotazione_documento = myReader_testata.Item("ann_dc").ToString
                        .luogo_di_partenza = myReader_testata.Item("lpz").ToString
                        .annotazione_anagrafica = myReader_testata.Item("annotazione_anag").ToString
                        .posizione = myReader_testata.Item("posizione").ToString
                        .trasbordo = myReader_testata.Item("trasbordo").ToString
                        .descrizione_cmr = myReader_testata.Item("ntcmr").ToString
                        .annotazione_per_contratto = myReader_testata.Item("annotazionicontratto").ToString

                        If IsNumeric(myReader_testata.Item("ritacc")) Then
                            .ritenuta_acconto = myReader_testata.Item("ritacc")
                        Else
                            .ritenuta_acconto = 0
                        End If

                        If IsNumeric(myReader_testata.Item("percsuimp")) Then
                            .percentuale_imponibile_ritenuta = myReader_testata.Item("percsuimp")
                        Else
                            .percentuale_imponibile_ritenuta = 0
                        End If

                        If IsNumeric(myReader_testata.Item("perccassa")) Then
                            .percentuale_cassa = myReader_testata.Item("perccassa")
                        Else
                            .percentuale_cassa = 0
                        End If

                        ' fkivacassa is the key of the join to aliquote_iva, so when it is NULL or
                        ' matches no rate, the code, percentage and description read just below
                        ' come back as empty text or 0.
                        If IsNumeric(myReader_testata.Item("fkivacassa")) Then
                            .fk_ivacassa = myReader_testata.Item("fkivacassa")
                        Else
                            .fk_ivacassa = 0
                        End If

                        .codiva_cassa = myReader_testata.Item("codice_iva1").ToString

                        If IsNumeric(myReader_testata.Item("iva1")) Then
                            .percentuale_iva_cassa = myReader_testata.Item("iva1")
                        Else
                            .percentuale_iva_cassa = 0
                        End If

                        .rif_normativo_cassa = myReader_testata.Item("descrizione_iva1").ToString

                        If IsNumeric(myReader_testata.Item("bolli")) Then
                            .bolli = myReader_testata.Item("bolli")
                        Else
                            .bolli = 0
                        End If

                        .tipo_ritenuta = myReader_testata.Item("tiporitenuta").ToString
                        .codice_causale_pagamento_ritenuta = myReader_testata.Item("codcauspag").ToString
                        .tipo_cassa = myReader_testata.Item("tipocassa").ToString

                        .pagato = myReader_testata.Item("pagato")
                        .allega = myReader_testata.Item("allega")
                        .usa_di = myReader_testata.Item("usadi")

                        .totale_imponibile = myReader_testata.Item("totale_imponibile")

                        If IsNumeric(myReader_testata.Item("ritena")) Then
                            .ritenuta_enasarco = myReader_testata.Item("ritena")
                        Else
                            .ritenuta_enasarco = 0
                        End If

                        .totale_iva = myReader_testata.Item("totale_iva")
                        .totale = myReader_testata.Item("totale")

                        If IsNumeric(myReader_testata.Item("totra_1")) Then
                            .totale_ritenuta_acconto = myReader_testata.Item("totra_1")
                        Else
                            .totale_ritenuta_acconto = 0
                        End If

                        .totale_documento = myReader_testata.Item("totale_documento")

                        If IsNumeric(myReader_testata.Item("arrotonda")) Then
                            .arrotonda = myReader_testata.Item("arrotonda")
                        Else
                            .arrotonda = 0
                        End If


                        ' fkdest is the key joined to indirizzi_aggiuntivi, so the dest_ fields
                        ' that follow describe that address; fkdest1 is read as a plain column and
                        ' feeds no join in this query.
                        If IsNumeric(myReader_testata.Item("fkdest")) Then
                            .fk_destinazione = myReader_testata.Item("fkdest")
                        Else
                            .fk_destinazione = 0
                        End If
                        .denominazione_dest = myReader_testata.Item("dest_denominazione1").ToString
                        .indirizzo_dest = myReader_testata.Item("dest_indirizzo1").ToString
                        .cap_dest = myReader_testata.Item("dest_cap1").ToString
                        .citta_dest = myReader_testata.Item("dest_citta1").ToString
                        .prov_dest = myReader_testata.Item("dest_prov1").ToString
                        If IsNumeric(myReader_testata.Item("fkdest1")) Then
                            .fk_destinazione1 = myReader_testata.Item("fkdest1")
                        Else
                            .fk_destinazione1 = 0
                        End If

                        .nazione_destinazione = myReader_testata.Item("nzdst").ToString

                        ' stampaddt, pagato, allega, usadi, davisionare and inviatasdi are
                        ' assigned without any guard, so they are taken exactly as the reader
                        ' returns them.
                        .stampa_riferimenti_ddt = myReader_testata.Item("stampaddt")
                        .note_ddt = myReader_testata.Item("noteddt").ToString

                        .notfiche_fattura_elettronica = myReader_testata.Item("notfe").ToString
                        .nome_fattura_elettronica = myReader_testata.Item("nomefe").ToString
                        ' ftag and conai come from the joined tipi_documenti row, not from the
                        ' header, so they reflect the current settings of the document type
                        ' referenced by fk_tipodocumento.
                        .fattura_agricola = myReader_testata.Item("ftag")
                        .conai = myReader_testata.Item("conai")
                        ' iban and bic belong to the banca row reached through fk_banca, so a
                        ' header without a bank yields empty strings here.
                        .iban = myReader_testata.Item("iban").ToString
                        .bic = myReader_testata.Item("bic").ToString

                        If IsNumeric(myReader_testata.Item("totivacassa")) Then
                            .totaleIvacassa = myReader_testata.Item("totivacassa")
                        Else
                            .totaleIvacassa = 0
                        End If

                        .idsdifp = myReader_testata.Item("idsdifp").ToString
                        .pathfp = myReader_testata.Item("pathfp").ToString
                        .xmlfp = myReader_testata.Item("xmlfp").ToString

                        If IsNumeric(myReader_testata.Item("imponibilecassacalcolo")) Then
                            .imponibileCassaCalcolo = myReader_testata.Item("imponibilecassacalcolo")
                        Else
                            .imponibileCassaCalcolo = 0
                        End If

                        .davisionare = myReader_testata.Item("davisionare")
                        .inviata_sdi = myReader_testata.Item("inviatasdi")

                        ' fktestatarifdoc and annorifdoc form an id and year pair with the same
                        ' shape as the key this method looks up; both default to 0 when not
                        ' numeric.
                        If IsNumeric(myReader_testata.Item("fktestatarifdoc")) Then
                            .fkrifdoc = myReader_testata.Item("fktestatarifdoc")
                        Else
                            .fkrifdoc = 0
                        End If

                        If IsNumeric(myReader_testata.Item("annorifdoc")) Then
                            .annorifdoc = myReader_testata.Item("annorifdoc")
                        Else
                            .annorifdoc = 0
                        End If

                    End With
                    ' The model is assigned to the result only after every column has been mapped,
                    ' so an exception in any Item read or conversion leaves the result Nothing
                    ' rather than a partly filled object.
                    dettagli_record_tabella_testataDocumento = oggetto
                End If
                ' Closing the reader here frees the connection, since ADO.NET does not let other
                ' commands run on a connection while a data reader on it is still open.
                myReader_testata.Close()
                myReader_testata = Nothing
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            ' The reader is still Nothing when the failure happened before or inside
            ' ExecuteReader, and IsClosed avoids a second Close on a reader that was already
            ' closed.
            If myReader_testata IsNot Nothing AndAlso Not myReader_testata.IsClosed Then myReader_testata.Close()
            ' The message joins the exception text with the method name so the user can tell which
            ' lookup failed.
            MsgBox(ex.Message & " - dettagli_record_tabella_testataDocumento", MsgBoxStyle.Critical, "DrateZo")
            dettagli_record_tabella_testataDocumento = Nothing
        End Try
        Return dettagli_record_tabella_testataDocumento
    End Function

    ''' <summary>
    ''' Returns True when another active header in the same calendar year already uses this number,
    ''' letter and document type, and also when the check itself fails, so a True result always
    ''' means the number must not be saved. idtestata excludes the header being edited; an id that
    ''' matches no row checks a new document against all the others.
    ''' </summary>
    Public Function numeroDocumentogiaInserito(idtestata As Integer, annoincorso As Integer, numero As Integer, lettera As String, fktipodoc As Integer) As Boolean
        numeroDocumentogiaInserito = False
        Try
            ' The year bounds are built as day/month/year text and converted to Date, then written
            ' month-first between # delimiters, the date literal form Access SQL reads; for a year
            ' Y the range runs from 01/01/Y to 12/31/Y, and BETWEEN includes both ends.
            Dim annoinizio As Date = "01/01/" & annoincorso
            Dim annofine As Date = "31/12/" & annoincorso

            ' disattivatst=false skips headers deactivated by
            ' elimina_record_tabella_testataDocumento, so a deactivated document no longer blocks
            ' its number. The year filter relies on data_documento rather than the anno column.
            Dim strsql As String = "SELECT COUNT(*) FROM testata_documenti  WHERE disattivatst=false AND data_documento BETWEEN  #" & annoinizio.ToString("MM/dd/yyyy") & "# AND #" & annofine.ToString("MM/dd/yyyy") & "# AND numero_documento=@numero_documento AND fk_tipodocumento=@fk_tipodocumento AND id_testata <>" & idtestata
            strsql &= " AND lettera=@lettera"
            Dim objcodumento As New OleDbCommand

            ' Added in placeholder order, number then type then letter, since id_testata is
            ' concatenated into the SQL text and takes no parameter.
            aggiungi_parametro(objcodumento, "@numero_documento", OleDbType.Integer, numero)
            aggiungi_parametro(objcodumento, "@fk_tipodocumento", OleDbType.Integer, fktipodoc)
            ' Appending an empty string turns a Nothing letter into an empty string, so the
            ' parameter always carries a value.
            aggiungi_parametro(objcodumento, "@lettera", OleDbType.VarChar, lettera & "")

            objcodumento.Connection = objcn
            ' Enlisting in the active transaction also lets the count see headers written earlier
            ' in that same transaction.
            If Not IsNothing(objTr) Then objcodumento.Transaction = objTr

            objcodumento.CommandText = strsql

            ' COUNT(*) always returns one row, so ExecuteScalar yields a number; any count above
            ' 0, for example 2 earlier headers with the same number, marks a duplicate.
            Dim risultato As Integer = objcodumento.ExecuteScalar()

            If risultato = 0 Then
                numeroDocumentogiaInserito = False
            Else
                numeroDocumentogiaInserito = True
                ' The warning is raised inside the check itself, so a True result has already been
                ' reported to the user by the time it is returned.
                MsgBox("Numero documento già presente", MsgBoxStyle.Exclamation, "DrateZo")
            End If

            objcodumento.Dispose()
            objcodumento = Nothing
        Catch ex As Exception
            MsgBox(ex.Message & " - numeroDocumentogiaInserito", MsgBoxStyle.Critical, "DrateZo")
            ' A failed query reports True, so an error is treated like a duplicate and the number
            ' is never let through unchecked.
            numeroDocumentogiaInserito = True
        End Try

        Return numeroDocumentogiaInserito
    End Function

    ''' <summary>
    ''' Same duplicate test as numeroDocumentogiaInserito with fk_anagrafica added, so a number
    ''' clashes only with documents of the same party; for example number 5 with letter A can appear
    ''' once for each party within a year.
    ''' </summary>
    Public Function numeroDocumentogiaInseritoperSoggetto(idtestata As Integer, annoincorso As Integer, numero As Integer, lettera As String, fktipodoc As Integer, fkanagrafica As Integer) As Boolean
        numeroDocumentogiaInseritoperSoggetto = False
        Try
            Dim annoinizio As Date = "01/01/" & annoincorso
            Dim annofine As Date = "31/12/" & annoincorso

            ' The year range, the exclusion of deactivated headers and the exclusion of idtestata
            ' work exactly as in the check above; only the fk_anagrafica condition is new.
            Dim strsql As String = "SELECT COUNT(*) FROM testata_documenti  WHERE disattivatst=false AND data_documento BETWEEN  #" & annoinizio.ToString("MM/dd/yyyy") & "# AND #" & annofine.ToString("MM/dd/yyyy") & "# AND numero_documento=@numero_documento AND fk_tipodocumento=@fk_tipodocumento AND fk_anagrafica=@fk_anagrafica AND id_testata <>" & idtestata
            strsql &= " AND lettera=@lettera"
            Dim objcodumento As New OleDbCommand

            aggiungi_parametro(objcodumento, "@numero_documento", OleDbType.Integer, numero)
            aggiungi_parametro(objcodumento, "@fk_tipodocumento", OleDbType.Integer, fktipodoc)
            ' fk_anagrafica is added third, matching its placeholder position between
            ' fk_tipodocumento and lettera, since binding is positional.
            aggiungi_parametro(objcodumento, "@fk_anagrafica", OleDbType.Integer, fkanagrafica)
            aggiungi_parametro(objcodumento, "@lettera", OleDbType.VarChar, lettera & "")

            objcodumento.Connection = objcn
            If Not IsNothing(objTr) Then objcodumento.Transaction = objTr

            objcodumento.CommandText = strsql

            Dim risultato As Integer = objcodumento.ExecuteScalar()

            If risultato = 0 Then
                numeroDocumentogiaInseritoperSoggetto = False
            Else
                numeroDocumentogiaInseritoperSoggetto = True
                MsgBox("Numero documento già presente", MsgBoxStyle.Exclamation, "DrateZo")
            End If


            objcodumento.Dispose()
            objcodumento = Nothing
        Catch ex As Exception
            MsgBox(ex.Message & " - numeroDocumentogiaInseritoperSoggetto", MsgBoxStyle.Critical, "DrateZo")
            ' As in the other check, a failure returns True so that it blocks the save like a real
            ' duplicate.
            numeroDocumentogiaInseritoperSoggetto = True
        End Try

        Return numeroDocumentogiaInseritoperSoggetto
    End Function

    ''' <summary>
    ''' Deactivates rather than deletes: the header row stays in the table with disattivatst set to
    ''' true, and from then on the duplicate-number checks ignore it. Only id_testata, anno and
    ''' idsdifp are read from obj. Returns True once both updates have run without throwing, and
    ''' False when the connection is closed or any exception occurs.
    ''' </summary>
    Public Function elimina_record_tabella_testataDocumento(obj As model_testata_documento) As Boolean
        elimina_record_tabella_testataDocumento = False
        Try
            Dim objCMD As OleDbCommand
            Dim strSQL As String

            If objcn.State = ConnectionState.Open Then
                ' -------------------------------------------------------------
                strSQL = "UPDATE testata_documenti SET disattivatst=true " _
                        & "WHERE id_testata=@id_testata AND anno=@anno"
                ' -------------------------------------------------------------

                objCMD = New OleDbCommand(strSQL, objcn)

                ' Parameters follow placeholder order, id_testata then anno, because of positional
                ' binding.
                aggiungi_parametro(objCMD, "@id_testata", OleDb.OleDbType.Integer, obj.id_testata)
                aggiungi_parametro(objCMD, "@anno", OleDb.OleDbType.Integer, obj.anno)

                ' Both updates use objTr when one is active, so they commit or roll back together
                ' with the caller's transaction.
                If Not IsNothing(objTr) Then objCMD.Transaction = objTr
                ' The number of affected rows is not read, so a key that matches no header still
                ' leads to a True result.
                objCMD.ExecuteNonQuery()

                'controllo se è una fattura passiva
                ' devo aggiornare il record associato nella tabella delle fatture passive inserendo contabilizza a falso
                If obj.idsdifp <> "" Then
                    ' The block runs only when idsdifp holds text; in Visual Basic a Nothing
                    ' string compares equal to an empty string, so a Nothing idsdifp skips it as
                    ' well.
                    strSQL = "UPDATE fatturapassive SET contabilizza=False WHERE id=@id"

                    Dim objcmd1 As New OleDbCommand(strSQL, objcn)

                    ' The id is bound as VarChar because the fatturapassive row is matched on the
                    ' text stored in idsdifp.
                    aggiungi_parametro(objcmd1, "@id", OleDb.OleDbType.VarChar, obj.idsdifp.ToString & "")



                    If Not IsNothing(objTr) Then objcmd1.Transaction = objTr
                    objcmd1.ExecuteNonQuery()
                End If

                ' Set only after both commands ran without throwing; any exception sends control
                ' to the Catch, which leaves the result False.
                elimina_record_tabella_testataDocumento = True
            Else
                ' A closed connection is reported through function_dll and nothing is updated, so
                ' the result stays False.
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            elimina_record_tabella_testataDocumento = False
            MsgBox(ex.Message & " - elimina_record_tabella_testataDocumento", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return elimina_record_tabella_testataDocumento
    End Function

End Class
