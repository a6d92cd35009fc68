' Builds the FatturaPA 1.2 electronic invoice XML for one stored document.
' nome_fattura_elettronica picks the file name or keeps an existing one, advancing the company
' counter only for a new name. numero_fattura_elettronica reads the number back out of that name,
' padded the same way ProgressivoInvio is written, so passing that number as nmprog makes the two
' agree. stampa_fattura_elettronica1 loads the header, rows, VAT summary and due dates through the
' table managers and streams them in schema order with an XmlTextWriter, taking company data from
' the shared idaziendagenerale record. When the document type is 12 or cessione_committente is
' set, seller and buyer swap: the counterpart on the document becomes the seller and the company
' the buyer.
Imports System.Xml
Imports ixtelio
Partial Module Module1
#Region "Fatturazione elettronica"
    'Nome del file xml: quello già assegnato al documento (elenco e gestione documenti) o il successivo della numerazione aziendale
    Function nome_fattura_elettronica(ByVal itc As tabella_azienda, ByVal itst As tabella_testata_documenti) As String
        ' A name already stored on the header is returned untouched. Regenerating the same
        ' document therefore reuses its file and does not take another number from the company
        ' counter.
        If itst.nome_fattura_elettronica <> "" Then Return itst.nome_fattura_elettronica
        ' The counter on the passed company record is advanced before formatting, so a new name
        ' uses the stored value plus one. Only the in-memory record is changed here.
        itc.numerazione_fattura_elettronica += 1
        ' Without a letter the number is five zero-padded digits. With a letter it is four digits
        ' followed by the letter, so the part after the underscore has the same length either way.
        ' Example: counter 41 becomes 42, giving IT<partita_iva>_00042.xml, or
        ' IT<partita_iva>_0042B.xml with letter B.
        If itc.lettera_numero_fattura_elettronica = "" Then
            itst.nome_fattura_elettronica = "IT" & itc.partita_iva & "_" & itc.numerazione_fattura_elettronica.ToString("00000") & ".xml"
        Else
            itst.nome_fattura_elettronica = "IT" & itc.partita_iva & "_" & itc.numerazione_fattura_elettronica.ToString("0000") & itc.lettera_numero_fattura_elettronica & ".xml"
        End If
        ' The name is also stored on the header record, which is the field the check at the top
        ' reads on the next call.
        Return itst.nome_fattura_elettronica
    End Function
    'Numero del file per ProgressivoInvio: quello nel suo nome, come in Scarica (per un nome nuovo è il contatore appena avanzato)
    Function numero_fattura_elettronica(ByVal itc As tabella_azienda, ByVal nome As String) As Integer
        ' Takes the characters right after the first underscore, five without a letter or four
        ' with one, and converts them. IT<partita_iva>_00042.xml gives 00042, that is 42, and
        ' _0042B.xml gives 0042. The letter setting must be the one in force when the name was
        ' built, or the wrong number of characters is read. CInt throws when the characters are
        ' not digits, and with no underscore Mid starts at the first character.
        Return CInt(Mid(nome, InStr(nome, "_") + 1, If(itc.lettera_numero_fattura_elettronica = "", 5, 4)))
    End Function


    ''' <summary>
    ''' Writes the FatturaPA 1.2 XML for document iddoc of year anno to nomefattura in path. It also
    ''' places the matching stylesheet in path. nmprog feeds ProgressivoInvio, and the function
    ''' returns True when it succeeds.
    ''' </summary>
    Function stampa_fattura_elettronica1(ByVal iddoc As Integer, ByVal anno As Integer, ByVal nomefattura As String, _
            ByVal path As String, _
            ByVal nmprog As Integer, _
            pathallegato As String) As Boolean
        ' A folder picked under Mono is a path with "/" and its files are joined with "/"; the code's own "C:\dratezo_basedati" keeps "\".
        Dim separatore As String = If(path.Contains("/"), "/", "\")
        ' esito stays False unless every step up to closing the writer completes, and the Catch
        ' sets it to False again.
        Dim esito As Boolean = False
        ' Declared outside the Try so the Catch can close a writer that was already opened when
        ' the exception occurred.
        Dim writer As XmlTextWriter = Nothing
        Try
            ' foglio_stile_1 chooses between two stylesheets. The same flag chooses the href in
            ' the processing instruction below, so both branches must stay in step. The copy runs
            ' only when the file is absent from the target folder, so a stylesheet already there
            ' is not overwritten.
            If Not foglio_stile_1 Then
                If Not System.IO.File.Exists(path & separatore & "Schema_del_file_xml_FatturaPA_versione_1.2.xsl") Then
                    'copio il foglio di stile nella cartella dove verrà salvata la fattura
                    System.IO.File.Copy(Application.StartupPath & "\report\Schema_del_file_xml_FatturaPA_versione_1.2.xsl", path & separatore & "Schema_del_file_xml_FatturaPA_versione_1.2.xsl")
                End If
            Else
                ' Same check and copy as above, for the alternative stylesheet file name.
                If Not System.IO.File.Exists(path & separatore & "Schema_del_file_xml_FatturaPA_versione_1.2_1.xsl") Then
                    'copio il foglio di stile nella cartella dove verrà salvata la fattura
                    System.IO.File.Copy(Application.StartupPath & "\report\Schema_del_file_xml_FatturaPA_versione_1.2_1.xsl", path & separatore & "Schema_del_file_xml_FatturaPA_versione_1.2_1.xsl")
                End If
            End If

            ' The header is looked up by id and year together. The later queries for rows, VAT
            ' summary and due dates use the id and year taken from this record or the anno
            ' parameter.
            Dim testata_documenti As New tabella_testata_documenti
            testata_documenti.id_testata = iddoc
            testata_documenti.anno = anno

            Dim manager_testata_documenti As New manager_tabella_testata_documenti(stringa_di_connesione)
            ' From here on, the header returned by dettagli_record supplies every document-level
            ' value, and several of its numeric fields are changed in memory while writing.
            testata_documenti = manager_testata_documenti.dettagli_record(testata_documenti)


            Dim cedentePrestatore_IdCodice As String = idaziendagenerale.partita_iva

            ' The invoice file is joined to the folder with the same separator as the stylesheet.
            ' The relative href in the processing instruction then points to the copy placed
            ' beside it.
            writer = New XmlTextWriter(path & separatore & nomefattura, System.Text.Encoding.UTF8)

            With writer
                ' True writes standalone="yes" in the XML declaration. Formatting and indentation
                ' only affect layout, not content.
                .WriteStartDocument(True)
                .Formatting = Formatting.Indented
                .Indentation = 2
                If Not foglio_stile_1 Then
                    ' The processing instruction must come before the root element, which is why
                    ' it is written right after the declaration.
                    .WriteProcessingInstruction("xml-stylesheet", "type='text/xsl' href='Schema_del_file_xml_FatturaPA_versione_1.2.xsl'")
                Else
                    .WriteProcessingInstruction("xml-stylesheet", "type='text/xsl' href='Schema_del_file_xml_FatturaPA_versione_1.2_1.xsl'")
                End If

                ' The root carries the p prefix bound to the FatturaPA namespace. Every child
                ' below is written with a plain name and no namespace, so the children stay
                ' unqualified.
                .WriteStartElement("p", "FatturaElettronica", "http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2")
                ' versione must equal the FormatoTrasmissione written below. Both are FPR12 here.
                .WriteAttributeString("versione", Nothing, "FPR12")
                ' The ds and xsi namespaces are declared as plain attributes on the root. No
                ' element in this file uses them.
                .WriteAttributeString("xmlns:ds", "http://www.w3.org/2000/09/xmldsig#")
                .WriteAttributeString("xmlns:xsi", "http://www.w3.org/2001/XMLSchema-instance")

                ' Header and body are written strictly in the order the schema fixes for their
                ' children. A new block must go at its matching position, not at the end.
                .WriteStartElement("FatturaElettronicaHeader")

                .WriteStartElement("DatiTrasmissione")

                .WriteStartElement("IdTrasmittente")

                .WriteStartElement("IdPaese")
                .WriteString("IT")
                .WriteEndElement()  'chiude IdPaese

                .WriteStartElement("IdCodice")
                ' Transmitter IdCodice. When the company has neither a user nor a password for
                ' electronic invoicing, the fiscal code comes from the document counterpart in the
                ' swapped case and from the company otherwise. If either credential is set, the
                ' fixed literal below is written instead.
                If idaziendagenerale.user_fattura_elettronica = "" And idaziendagenerale.password_fattura_elettronica = "" Then
                    If testata_documenti.fk_tipodoc = 12 Or testata_documenti.cessione_committente = True Then
                        .WriteString(testata_documenti.codice_fiscale)
                    Else
                        .WriteString(idaziendagenerale.codice_fiscale)
                    End If
                Else
                    .WriteString("01234567890")
                End If
                .WriteEndElement()  'chiude IdCodice

                .WriteEndElement()  'chiude IdTrasmittente

                .WriteStartElement("ProgressivoInvio")
                ' ProgressivoInvio uses the same padding as the file name. nmprog 42 gives 00042,
                ' or 0042B with letter B, so the number read from the name reproduces that part of
                ' the name exactly.
                If idaziendagenerale.lettera_numero_fattura_elettronica = "" Then
                    .WriteString(nmprog.ToString("00000"))
                Else
                    .WriteString(nmprog.ToString("0000") & idaziendagenerale.lettera_numero_fattura_elettronica)
                End If
                .WriteEndElement()  'chiude ProgressivoInvio

                .WriteStartElement("FormatoTrasmissione")
                .WriteString("FPR12")
                .WriteEndElement()  'chiude FormatoTrasmissione

                ' Exactly one CodiceDestinatario is written. In the swapped case the recipient is
                ' the company itself, so its own trimmed code is used, or seven zeros if it has
                ' none. Otherwise the document's codicefe is used, or seven zeros when that is
                ' empty.
                If testata_documenti.fk_tipodoc = 12 Or testata_documenti.cessione_committente = True Then
                    .WriteStartElement("CodiceDestinatario")
                    If idaziendagenerale.mio_codice_univoco = "" Then
                        .WriteString("0000000")
                    Else
                        .WriteString(Trim(idaziendagenerale.mio_codice_univoco))
                    End If
                    .WriteEndElement()  'chiude CodiceDestinatario
                ElseIf testata_documenti.codicefe <> "" Then
                    .WriteStartElement("CodiceDestinatario")
                    .WriteString(Trim(testata_documenti.codicefe))
                    .WriteEndElement()  'chiude CodiceDestinatario
                Else
                    .WriteStartElement("CodiceDestinatario")
                    .WriteString("0000000")
                    .WriteEndElement()  'chiude CodiceDestinatario
                End If

                ' PECDestinatario is written only in the normal case and only when the document
                ' has an address. The address is trimmed; it may sit alongside a real
                ' CodiceDestinatario.
                If testata_documenti.fk_tipodoc <> 12 Then
                    If testata_documenti.cessione_committente = False Then
                        If testata_documenti.emailfe <> "" Then
                            .WriteStartElement("PECDestinatario")
                            .WriteString(Trim(testata_documenti.emailfe))
                            .WriteEndElement()  'chiude PECDestinatario
                        End If
                    End If
                End If
                .WriteEndElement()  'chiude DatiTrasmissione

                .WriteStartElement("CedentePrestatore")

                .WriteStartElement("DatiAnagrafici")

                ' Seller identity. In the swapped case the counterpart on the document is the
                ' seller, and IdFiscaleIVA appears only if it has a VAT number, always with
                ' country IT. In the normal case the company's trimmed VAT number is always
                ' written with country IT.
                If testata_documenti.fk_tipodoc = 12 Or testata_documenti.cessione_committente = True Then
                    If testata_documenti.partita_iva <> "" Then
                        .WriteStartElement("IdFiscaleIVA")

                        .WriteStartElement("IdPaese")
                        .WriteString("IT")
                        .WriteEndElement()  'chiude IdPaese

                        .WriteStartElement("IdCodice")
                        .WriteString(Trim(testata_documenti.partita_iva))
                        .WriteEndElement()  'chiude IdCodice

                        .WriteEndElement()  'chiude IdFiscaleIVA
                    End If
                Else
                    .WriteStartElement("IdFiscaleIVA")

                    .WriteStartElement("IdPaese")
                    .WriteString("IT")
                    .WriteEndElement()  'chiude IdPaese

                    .WriteStartElement("IdCodice")
                    .WriteString(Trim(idaziendagenerale.partita_iva))
                    .WriteEndElement()  'chiude IdCodice

                    .WriteEndElement()  'chiude IdFiscaleIVA
                End If

                'Modifica del 30-01-2015, quando il documento è un cedolino oppure è in cessione di committente non indicare il CodiceFiscale
                If testata_documenti.fk_tipodoc = 12 Or testata_documenti.cessione_committente = True Then

                Else
                    ' The company fiscal code is added only when it is not empty, so a seller may
                    ' carry just the VAT identifier.
                    If idaziendagenerale.codice_fiscale <> "" Then
                        .WriteStartElement("CodiceFiscale")
                        .WriteString(Trim(idaziendagenerale.codice_fiscale))
                        .WriteEndElement()  'chiude CodiceFiscale
                    End If
                End If

                .WriteStartElement("Anagrafica")

                .WriteStartElement("Denominazione")
                ' CR LF pairs in the name become single spaces, so Denominazione holds one line of
                ' text.
                If testata_documenti.fk_tipodoc = 12 Or testata_documenti.cessione_committente = True Then
                    .WriteString(Replace(testata_documenti.denominazione, Chr(13) & Chr(10), " "))
                Else
                    .WriteString(Replace(idaziendagenerale.denominazione, Chr(13) & Chr(10), " "))
                End If
                .WriteEndElement()  'chiude Denominazione

                .WriteEndElement()  'chiude Anagrafica

                .WriteStartElement("RegimeFiscale")
                ' The swapped case always declares RF04. Otherwise the company's regime_fiscale is
                ' written through ToString, so that field must already hold a valid schema code.
                If testata_documenti.fk_tipodoc = 12 Or testata_documenti.cessione_committente = True Then
                    .WriteString("RF04")
                Else
                    .WriteString(idaziendagenerale.regime_fiscale.ToString)
                End If
                .WriteEndElement()  'chiude RegimeFiscale

                .WriteEndElement()  'chiude DatiAnagrafici

                .WriteStartElement("Sede")

                .WriteStartElement("Indirizzo")
                ' Every Sede field follows the same swap as the identity block. CAP and Provincia
                ' are trimmed, while Indirizzo and Comune are written as stored.
                If testata_documenti.fk_tipodoc = 12 Or testata_documenti.cessione_committente = True Then
                    .WriteString(testata_documenti.indirizzo)
                Else
                    .WriteString(idaziendagenerale.indirizzo)
                End If
                .WriteEndElement()  'chiude Indirizzo

                .WriteStartElement("CAP")
                If testata_documenti.fk_tipodoc = 12 Or testata_documenti.cessione_committente = True Then
                    .WriteString(Trim(testata_documenti.cap))
                Else
                    .WriteString(Trim(idaziendagenerale.cap))
                End If
                .WriteEndElement()  'chiude CAP

                .WriteStartElement("Comune")
                If testata_documenti.fk_tipodoc = 12 Or testata_documenti.cessione_committente = True Then
                    .WriteString(testata_documenti.citta)
                Else
                    .WriteString(idaziendagenerale.citta)
                End If
                .WriteEndElement()  'chiude Comune

                .WriteStartElement("Provincia")
                If testata_documenti.fk_tipodoc = 12 Or testata_documenti.cessione_committente = True Then
                    .WriteString(Trim(testata_documenti.prov))
                Else
                    .WriteString(Trim(idaziendagenerale.prov))
                End If
                .WriteEndElement()  'chiude Provincia

                ' The seller's Nazione is always IT, in both the normal and the swapped case.
                .WriteStartElement("Nazione")
                .WriteString("IT")
                .WriteEndElement()  'chiude Nazione

                .WriteEndElement()  'chiude Sede

                .WriteEndElement()  'chiude CedentePrestatore

                .WriteStartElement("CessionarioCommittente")

                .WriteStartElement("DatiAnagrafici")

                ' Buyer identity mirrors the seller. In the swapped case the company is the buyer,
                ' identified by its VAT number with country IT. In the normal case the document
                ' counterpart is used, with IdPaese from idpaesefe, or IT when that is empty.
                If testata_documenti.fk_tipodoc = 12 Or testata_documenti.cessione_committente = True Then
                    If idaziendagenerale.partita_iva <> "" Then
                        .WriteStartElement("IdFiscaleIVA")

                        .WriteStartElement("IdPaese")
                        .WriteString("IT")
                        .WriteEndElement()  'chiude IdPaese

                        .WriteStartElement("IdCodice")
                        .WriteString(Trim(idaziendagenerale.partita_iva))
                        .WriteEndElement()  'chiude IdCodice

                        .WriteEndElement()  'chiude IdFiscaleIVA
                    End If
                Else
                    If testata_documenti.partita_iva <> "" Then
                        .WriteStartElement("IdFiscaleIVA")

                        .WriteStartElement("IdPaese")
                        If testata_documenti.idpaesefe = "" Then
                            .WriteString("IT")
                        Else
                            .WriteString(Trim(testata_documenti.idpaesefe))
                        End If
                        .WriteEndElement()  'chiude IdPaese

                        .WriteStartElement("IdCodice")
                        .WriteString(Trim(testata_documenti.partita_iva))
                        .WriteEndElement()  'chiude IdCodice

                        .WriteEndElement()  'chiude IdFiscaleIVA
                    End If

                End If

                'Modifica del 30-01-2015, quando il documento è un cedolino oppure è in cessione di committente non indicare il CodiceFiscale
                If testata_documenti.fk_tipodoc = 12 Or testata_documenti.cessione_committente = True Then

                Else
                    ' The buyer fiscal code is written only in the normal case and only when
                    ' present. A buyer with neither a VAT number nor a fiscal code ends up with no
                    ' identifier element at all.
                    If testata_documenti.codice_fiscale <> "" Then
                        .WriteStartElement("CodiceFiscale")
                        .WriteString(Trim(testata_documenti.codice_fiscale))
                        .WriteEndElement()  'chiude CodiceFiscale
                    End If
                End If

                .WriteStartElement("Anagrafica")

                .WriteStartElement("Denominazione")
                If testata_documenti.fk_tipodoc = 12 Or testata_documenti.cessione_committente = True Then
                    ' The buyer name swaps the other way: the company in the swapped case, the
                    ' document counterpart otherwise.
                    .WriteString(idaziendagenerale.denominazione)
                Else
                    .WriteString(testata_documenti.denominazione)
                End If
                .WriteEndElement()  'chiude Denominazione

                .WriteEndElement()  'chiude Anagrafica

                .WriteEndElement()  'chiude DatiAnagrafici

                .WriteStartElement("Sede")

                .WriteStartElement("Indirizzo")
                ' The buyer address fields take the opposite source from the seller's, so the two
                ' Sede blocks never come from the same record.
                If testata_documenti.fk_tipodoc = 12 Or testata_documenti.cessione_committente = True Then
                    .WriteString(idaziendagenerale.indirizzo)
                Else
                    .WriteString(testata_documenti.indirizzo)
                End If
                .WriteEndElement()  'chiude Indirizzo

                .WriteStartElement("CAP")
                If testata_documenti.fk_tipodoc = 12 Or testata_documenti.cessione_committente = True Then
                    .WriteString(Trim(idaziendagenerale.cap))
                Else
                    .WriteString(Trim(testata_documenti.cap))
                End If
                .WriteEndElement()  'chiude CAP

                .WriteStartElement("Comune")
                If testata_documenti.fk_tipodoc = 12 Or testata_documenti.cessione_committente = True Then
                    .WriteString(idaziendagenerale.citta)
                Else
                    .WriteString(testata_documenti.citta)
                End If
                .WriteEndElement()  'chiude Comune

                .WriteStartElement("Provincia")
                If testata_documenti.fk_tipodoc = 12 Or testata_documenti.cessione_committente = True Then
                    .WriteString(Trim(idaziendagenerale.prov))
                Else
                    .WriteString(Trim(testata_documenti.prov))
                End If
                .WriteEndElement()  'chiude Provincia

                .WriteStartElement("Nazione")
                ' Nazione repeats the rule used for IdPaese above: IT when roles are swapped or
                ' idpaesefe is empty, otherwise the trimmed idpaesefe.
                If testata_documenti.fk_tipodoc = 12 Or testata_documenti.cessione_committente = True Then
                    .WriteString("IT")
                Else
                    If testata_documenti.idpaesefe = "" Then
                        .WriteString("IT")
                    Else
                        .WriteString(Trim(testata_documenti.idpaesefe))
                    End If
                End If
                .WriteEndElement()  'chiude Nazione

                .WriteEndElement()  'chiude Sede

                .WriteEndElement()  'chiude CessionarioCommittente

                ' SoggettoEmittente CC is written only with swapped roles. It is the last child of
                ' the header, after CessionarioCommittente.
                If testata_documenti.fk_tipodoc = 12 Or testata_documenti.cessione_committente = True Then
                    .WriteStartElement("SoggettoEmittente")
                    .WriteString("CC")
                    .WriteEndElement()  'chiude SoggettoEmittente
                End If

                .WriteEndElement()  'chiude FatturaElettronicaHeader

                .WriteStartElement("FatturaElettronicaBody")

                .WriteStartElement("DatiGenerali")

                .WriteStartElement("DatiGeneraliDocumento")

                .WriteStartElement("TipoDocumento")
                ' The document type row is loaded in every case, because its contributo_conai and
                ' fattura_agricola flags also decide which Causale lines are written further down.
                Dim tipo_documento As New tabella_tipo_documenti
                Dim manager_tipo_documento As New manager_tabella_tipo_documenti(stringa_di_connesione)
                tipo_documento.id_tipodocumento = testata_documenti.fk_tipodoc
                tipo_documento = manager_tipo_documento.dettagli_record(tipo_documento)
                ' Type 12 is forced to TD01. Any other document, including a swapped one, uses
                ' tipo_doc_fattura_elettronica from the type table.
                If testata_documenti.fk_tipodoc = 12 Or testata_documenti.cessione_committente = True Then
                    If testata_documenti.fk_tipodoc = 12 Then
                        .WriteString("TD01")
                    Else
                        .WriteString(tipo_documento.tipo_doc_fattura_elettronica)
                    End If
                Else
                    .WriteString(tipo_documento.tipo_doc_fattura_elettronica)
                End If
                .WriteEndElement()  'chiude TipoDocumento

                .WriteStartElement("Divisa")
                .WriteString("EUR")
                .WriteEndElement()  'chiude Divisa

                .WriteStartElement("Data")
                ' Dates are formatted with an explicit yyyy-MM-dd pattern, independent of the
                ' user's date settings.
                .WriteString(testata_documenti.data_documento.ToString("yyyy-MM-dd"))
                .WriteEndElement()  'chiude Data

                ' Numero joins the number and letter with a slash: 15 with letter B gives 15/B,
                ' and with no letter stays 15.
                Dim numero_doc As String = testata_documenti.numero_documento
                If testata_documenti.lettera <> "" Then
                    numero_doc = numero_doc & "/" & testata_documenti.lettera
                End If

                .WriteStartElement("Numero")

                .WriteString(numero_doc)
                .WriteEndElement()  'chiude Numero

                ' The block is written only when a withholding type is stored. The type and
                ' payment reason are stored as text such as "XX - description", and only the
                ' trimmed text before the first hyphen is written, here XX.
                If testata_documenti.tipo_ritenuta <> "" Then
                    .WriteStartElement("DatiRitenuta")
                    .WriteStartElement("TipoRitenuta")
                    Dim split_tipo_ritenuta() As String
                    split_tipo_ritenuta = Split(testata_documenti.tipo_ritenuta, "-")
                    .WriteString(Trim(split_tipo_ritenuta(0).ToString))
                    .WriteEndElement()

                    .WriteStartElement("ImportoRitenuta")
                    Dim totale_ritenuta As String = ""
                    ' Withholding amount and rate are written as positive values. The sign is
                    ' dropped on the header object itself, not only in the output.
                    If testata_documenti.totale_ritenuta_acconto < 0 Then
                        testata_documenti.totale_ritenuta_acconto = testata_documenti.totale_ritenuta_acconto * -1
                    End If
                    ' Decimal conversion used throughout the file. N2 formats with the current
                    ' culture, group dots are then removed and the decimal comma becomes a dot.
                    ' With a comma-decimal culture, 1234.5 becomes 1.234,50, then 1234,50, then
                    ' 1234.50. The steps rely on dot as the group separator and comma as the
                    ' decimal mark.
                    totale_ritenuta = testata_documenti.totale_ritenuta_acconto.ToString("N2")
                    totale_ritenuta = Replace(totale_ritenuta, ".", "")
                    .WriteString(Replace(totale_ritenuta, ",", "."))
                    .WriteEndElement()

                    .WriteStartElement("AliquotaRitenuta")
                    Dim totale_ritenuta2 As String = ""
                    If testata_documenti.ritenuta_acconto < 0 Then
                        testata_documenti.ritenuta_acconto = testata_documenti.ritenuta_acconto * -1
                    End If
                    totale_ritenuta2 = testata_documenti.ritenuta_acconto.ToString("N2")
                    totale_ritenuta2 = Replace(totale_ritenuta2, ".", "")
                    .WriteString(Replace(totale_ritenuta2, ",", "."))
                    .WriteEndElement()

                    .WriteStartElement("CausalePagamento")
                    Dim split_causale() As String
                    split_causale = Split(testata_documenti.codice_causale_pagamento_ritenuta, "-")
                    .WriteString(Trim(split_causale(0).ToString))
                    .WriteEndElement()

                    .WriteEndElement()
                End If


                ' The virtual stamp block is written only for a positive bolli amount, with the
                ' fixed answer SI and the amount in the usual two-decimal form.
                If testata_documenti.bolli > 0 Then
                    .WriteStartElement("DatiBollo")
                    .WriteStartElement("BolloVirtuale")
                    .WriteString("SI")
                    .WriteEndElement()

                    .WriteStartElement("ImportoBollo")
                    Dim totale_bolli As String = testata_documenti.bolli.ToString("N2")
                    totale_bolli = Replace(totale_bolli, ".", "")
                    .WriteString(Replace(totale_bolli, ",", "."))
                    .WriteEndElement()
                    .WriteEndElement()
                End If

                ' The pension-fund block is written only when a fund type is stored. Its code is
                ' the trimmed text before the first hyphen, as with the withholding fields.
                If testata_documenti.tipo_cassa <> "" Then
                    .WriteStartElement("DatiCassaPrevidenziale")
                    .WriteStartElement("TipoCassa")

                    Dim split_tipo_cassa() As String
                    split_tipo_cassa = Split(testata_documenti.tipo_cassa, "-")

                    .WriteString(Trim(split_tipo_cassa(0).ToString))
                    .WriteEndElement()

                    .WriteStartElement("AlCassa")
                    ' The fund rate is formatted as stored, with no sign change.
                    Dim totale_percenutale_cassa As String = testata_documenti.percentuale_cassa.ToString("N2")
                    totale_percenutale_cassa = Replace(totale_percenutale_cassa, ".", "")
                    .WriteString(Replace(totale_percenutale_cassa, ",", "."))
                    .WriteEndElement()

                    .WriteStartElement("ImportoContributoCassa")
                    Dim totale_enasarco As String = ""
                    ' ritenuta_enasarco is made positive here, before ImponibileCassa subtracts it
                    ' below.
                    If testata_documenti.ritenuta_enasarco < 0 Then
                        testata_documenti.ritenuta_enasarco = testata_documenti.ritenuta_enasarco * -1
                    End If
                    totale_enasarco = testata_documenti.ritenuta_enasarco.ToString("N2")
                    totale_enasarco = Replace(totale_enasarco, ".", "")
                    .WriteString(Replace(totale_enasarco, ",", "."))
                    .WriteEndElement()

                    .WriteStartElement("ImponibileCassa")
                    Dim totale_imponibile_cassa As String = ""
                    ' ImponibileCassa is the taxable total minus the now-positive contribution,
                    ' made positive afterwards. Example: imponibile 1000 with ritenuta_enasarco
                    ' -80 gives 80, then 920. Both fields are changed on the header object.
                    testata_documenti.totale_imponibile = testata_documenti.totale_imponibile - testata_documenti.ritenuta_enasarco
                    If testata_documenti.totale_imponibile < 0 Then
                        testata_documenti.totale_imponibile = testata_documenti.totale_imponibile * -1
                    End If
                    totale_imponibile_cassa = testata_documenti.totale_imponibile.ToString("N2")
                    totale_imponibile_cassa = Replace(totale_imponibile_cassa, ".", "")
                    .WriteString(Replace(totale_imponibile_cassa, ",", "."))
                    .WriteEndElement()

                    .WriteStartElement("AliquotaIVA")
                    Dim totale_percentuale_iva_cassa As String = testata_documenti.percentuale_iva_cassa.ToString("N2")
                    totale_percentuale_iva_cassa = Replace(totale_percentuale_iva_cassa, ".", "")
                    .WriteString(Replace(totale_percentuale_iva_cassa, ",", "."))
                    .WriteEndElement()

                    ' Natura is written only for a zero VAT rate on the contribution. The schema allows
                    ' no RiferimentoNormativo in this block (only in DatiRiepilogo).
                    If testata_documenti.percentuale_iva_cassa = 0 Then
                        .WriteStartElement("Natura")
                        .WriteString(testata_documenti.codiva_cassa)
                        .WriteEndElement()
                    End If

                    .WriteEndElement()
                End If

                Dim split_sconto_maggiorazione() As String
                Dim totale_abbuono As String = ""
                ' Document-level discount, stored as text. A value that IsNumeric rejects, such as
                ' 10+5%, is read as percentages: % is removed, the rest split on +, and each part
                ' converted with the current culture. Each positive part becomes its own
                ' ScontoMaggiorazione, so 10+5% gives 10.00 and 5.00. Zero or negative parts are
                ' skipped, and a part that cannot be converted throws into the Catch.
                If testata_documenti.abbuono <> "" Then
                    If Not IsNumeric(testata_documenti.abbuono) Then
                        'trattasi di percentuale
                        totale_abbuono = Replace(testata_documenti.abbuono, "%", "")
                        split_sconto_maggiorazione = totale_abbuono.Split("+")
                        For Each sconto_riga As String In split_sconto_maggiorazione
                            Dim totale_abbuono_double As Double = sconto_riga
                            If totale_abbuono_double > 0 Then
                                .WriteStartElement("ScontoMaggiorazione")
                                .WriteStartElement("Tipo")
                                .WriteString("SC")
                                .WriteEndElement()
                                .WriteStartElement("Percentuale")
                                totale_abbuono = ""
                                totale_abbuono = totale_abbuono_double.ToString("N2")
                                totale_abbuono = Replace(totale_abbuono, ".", "")
                                .WriteString(Replace(totale_abbuono, ",", "."))
                                .WriteEndElement()
                                .WriteEndElement()
                            End If
                        Next
                    Else
                        'trattasi di importo in euro
                        If IsNumeric(testata_documenti.abbuono) Then
                            Dim totale_abbuono_double As Double = 0
                            If CDbl(testata_documenti.abbuono) < 0 Then
                                testata_documenti.abbuono = CDbl(testata_documenti.abbuono) * -1
                            End If
                            totale_abbuono_double = testata_documenti.abbuono
                            .WriteStartElement("ScontoMaggiorazione")
                            .WriteStartElement("Tipo")
                            .WriteString("SC")
                            .WriteEndElement()
                            .WriteStartElement("Importo")
                            totale_abbuono = ""
                            totale_abbuono = totale_abbuono_double.ToString("N2")
                            totale_abbuono = Replace(totale_abbuono, ".", "")
                            .WriteString(Replace(totale_abbuono, ",", "."))
                            .WriteEndElement()
                            .WriteEndElement()
                        End If
                    End If

                End If


                ' The schema places ImportoTotaleDocumento after any ScontoMaggiorazione and
                ' before the Causale lines. The total is always written as a positive value.
                .WriteStartElement("ImportoTotaleDocumento")
                Dim totale_doc As String = ""
                If testata_documenti.totale < 0 Then
                    testata_documenti.totale = testata_documenti.totale * -1
                End If
                totale_doc = testata_documenti.totale.ToString("N2")
                totale_doc = Replace(totale_doc, ".", "")
                .WriteString(Replace(totale_doc, ",", "."))
                .WriteEndElement()

                ' Several Causale elements can follow, one per rule that applies, in this fixed
                ' order. The counterpart annotation needs usa_di set and a type other than 12.
                If testata_documenti.usa_di = True And testata_documenti.fk_tipodoc <> 12 Then
                    If testata_documenti.annotazione_anagrafica <> "" Then
                        .WriteStartElement("Causale")
                        .WriteString(testata_documenti.annotazione_anagrafica)
                        .WriteEndElement()
                    End If

                End If

                ' The two type-table flags each add a fixed text, independently of each other and
                ' of the swap.
                If tipo_documento.contributo_conai = True Then
                    .WriteStartElement("Causale")
                    .WriteString("Contributo CONAI assolto ove dvuto")
                    .WriteEndElement()
                End If

                If tipo_documento.fattura_agricola = True Then
                    .WriteStartElement("Causale")
                    .WriteString("Assolve gli obblighi di cui all'art. 62, comma 1, del decreto legge 24 gennaio 2012, n. 1, convertito, con modificazioni, dalla legge 24 marzo 2012, n. 27")
                    .WriteEndElement()
                End If

                ' The fixed declaration text is added whenever roles are swapped.
                If testata_documenti.fk_tipodoc = "12" Or testata_documenti.cessione_committente = True Then
                    .WriteStartElement("Causale")
                    .WriteString("MERCE ACQUISTATA DA AGRICOLTORE CHE SI DICHIARA ESONERATO DALL'OBBLIGO DELLA FATTURAZIONE AI SENSI DELL.34 COMMA 6, DPR 633/72")
                    .WriteEndElement()
                End If

                ' A stored destination name produces one extra Causale. Its non-empty address,
                ' CAP, city and province are appended, each after a single space.
                If testata_documenti.denominazione_dest <> "" Then
                    .WriteStartElement("Causale")
                    Dim cliente_sconto_causale As String = testata_documenti.denominazione_dest
                    If testata_documenti.indirizzo_dest <> "" Then
                        cliente_sconto_causale = cliente_sconto_causale & " " & testata_documenti.indirizzo_dest
                    End If
                    If testata_documenti.cap_dest <> "" Then
                        cliente_sconto_causale = cliente_sconto_causale & " " & testata_documenti.cap_dest
                    End If
                    If testata_documenti.citta_dest <> "" Then
                        cliente_sconto_causale = cliente_sconto_causale & " " & testata_documenti.citta_dest
                    End If
                    If testata_documenti.prov_dest <> "" Then
                        cliente_sconto_causale = cliente_sconto_causale & " " & testata_documenti.prov_dest
                    End If
                    .WriteString(cliente_sconto_causale)


                    .WriteEndElement()
                End If

                .WriteEndElement()  'chiude DatiGeneraliDocumento



                Dim lista_righe As New List(Of tabella_righe_documenti)
                Dim manager_righe As New manager_tabella_righe_documenti(stringa_di_connesione)
                Dim riga_doc As New tabella_righe_documenti
                riga_doc.anno = testata_documenti.anno
                riga_doc.fk_testata = testata_documenti.id_testata
                ' Rows are loaded once here and reused for the order references below and for the
                ' line details.
                lista_righe = manager_righe.elenco_record(riga_doc)
                Dim contatore_ordine_acquisto As Integer = 0
                Dim codice_ordine_precedente As String = ""
                Dim j As Integer
                For j = 0 To lista_righe.Count - 1
                    ' The counter advances for every row, so it always equals j + 1, the same
                    ' number the row later gets as NumeroLinea.
                    contatore_ordine_acquisto = contatore_ordine_acquisto + 1
                    If lista_righe(j).posizione <> "" Then    '=> posizione corrisponde al numero d'ordine
                        ' One DatiOrdineAcquisto is written for the first row of each run of rows
                        ' sharing the same order id in posizione. Rows with an empty posizione are
                        ' counted but do not reset the previous id. Ids A, A, empty, B give
                        ' references 1 for A and 4 for B, while A, empty, A gives only 1.
                        If codice_ordine_precedente <> lista_righe(j).posizione Then    'Se il codice dell'ordine della riga precedente è uguale al codice della riga allora non inserire la riga nell'xml
                            .WriteStartElement("DatiOrdineAcquisto")

                            .WriteStartElement("RiferimentoNumeroLinea")
                            .WriteString(contatore_ordine_acquisto)
                            .WriteEndElement()  'chiude RiferimentoNumeroLinea

                            .WriteStartElement("IdDocumento")
                            .WriteString(lista_righe(j).posizione)
                            .WriteEndElement()  'chiude IdDocumento

                            .WriteEndElement()  'chiude DatiOrdineAcquisto

                            codice_ordine_precedente = lista_righe(j).posizione
                        End If
                    End If

                Next

                ' DatiRicezione needs both a protocol id and a protocol date that IsDate accepts.
                ' The date is then converted and written as yyyy-MM-dd.
                If testata_documenti.id_protocollo <> "" And IsDate(testata_documenti.data_protocollo) Then
                    .WriteStartElement("DatiRicezione")

                    .WriteStartElement("IdDocumento")
                    .WriteString(testata_documenti.id_protocollo)
                    .WriteEndElement()

                    Dim data_ricezione As Date = testata_documenti.data_protocollo

                    .WriteStartElement("Data")
                    .WriteString(data_ricezione.ToString("yyyy-MM-dd"))
                    .WriteEndElement()

                    .WriteEndElement()

                End If

                'DATI DDT

                If testata_documenti.note_ddt <> "" Then
                    Dim split_numero_data_ddt() As String
                    ' note_ddt holds entries separated by }, each made of number and date
                    ' separated by ], and every entry becomes one DatiDDT. The date is converted
                    ' with the current culture and rewritten as yyyy-MM-dd. An entry without a ]
                    ' part makes the index 1 access throw, which ends in the Catch.
                    split_numero_data_ddt = testata_documenti.note_ddt.Split("}")
                    If split_numero_data_ddt.Count > 0 Then
                        For Each numero_data_riga_ddt As String In split_numero_data_ddt
                            Dim split_numero_data_ddt_per_riga() As String
                            split_numero_data_ddt_per_riga = numero_data_riga_ddt.Split("]")

                            .WriteStartElement("DatiDDT")
                            .WriteStartElement("NumeroDDT")
                            .WriteString(split_numero_data_ddt_per_riga(0))
                            .WriteEndElement()

                            .WriteStartElement("DataDDT")
                            Dim data_ddt As Date = split_numero_data_ddt_per_riga(1)
                            .WriteString(data_ddt.ToString("yyyy-MM-dd"))
                            .WriteEndElement()
                            .WriteEndElement()
                        Next
                    End If

                End If


                ' DatiGenerali closes after the order, receipt and DDT references, all of which
                ' must sit inside it.
                .WriteEndElement()  'chiude DatiGenerali

                .WriteStartElement("DatiBeniServizi")

                Dim codice_iva_stringa As String = ""
                Dim aliquota_iva_double As Double
                Dim fk_iva As Integer
                Dim descrizione_iva_stringa As String = ""

                Dim l As Integer

                ' Default VAT data comes from the first row with fk_iva above zero. Rows with
                ' fk_iva zero inherit it below. If no row has a VAT code, the defaults stay zero
                ' and empty, giving rate 0.00 and an empty Natura.
                For l = 0 To lista_righe.Count - 1
                    If lista_righe(l).fk_iva > 0 Then
                        aliquota_iva_double = lista_righe(l).iva
                        codice_iva_stringa = lista_righe(l).codice_iva.ToString
                        fk_iva = lista_righe(l).fk_iva
                        descrizione_iva_stringa = lista_righe(l).descrizione_iva.ToString
                        Exit For
                    End If
                Next


                'DETTAGLIO RIGHE

                For i As Integer = 0 To lista_righe.Count - 1
                    .WriteStartElement("DettaglioLinee")

                    .WriteStartElement("NumeroLinea")
                    ' NumeroLinea is the 1-based row index, matching the RiferimentoNumeroLinea
                    ' written for order references.
                    .WriteString((i + 1).ToString)
                    .WriteEndElement()  'chiude NumeroLinea

                    .WriteStartElement("CodiceArticolo")
                    .WriteStartElement("CodiceTipo")
                    ' The article code is always tagged INTERNO.
                    .WriteString("INTERNO")
                    .WriteEndElement()  'CodiceTipo
                    .WriteStartElement("CodiceValore")
                    'inserito come CodiceValore il codice dell'articolo, ma solo se questo è diverso da nulla, se non
                    'è diverso da nulla scrivi "(NOTA)"
                    If lista_righe(i).codice_articolo <> "" Then
                        .WriteString(lista_righe(i).codice_articolo)
                    Else
                        .WriteString("(NOTA)")
                    End If
                    .WriteEndElement()   'CodiceValore
                    .WriteEndElement() 'chiude CodiceArticolo

                    .WriteStartElement("Descrizione")
                    ' CR LF pairs in the description become spaces and apostrophes are removed
                    ' before writing.
                    Dim descrizione_fattura_elettronica As String = Replace(lista_righe(i).descrizione_articolo, Chr(13) & Chr(10), " ")
                    descrizione_fattura_elettronica = Replace(descrizione_fattura_elettronica, "'", "")
                    .WriteString(descrizione_fattura_elettronica)
                    .WriteEndElement()  'chiude Descrizione

                    .WriteStartElement("Quantita")
                    Dim quantita As String = ""
                    Dim quantita_double As Double
                    ' Quantity is the net weight, or the package count when conteggio_acolli is
                    ' set, and is always written without a sign.
                    If lista_righe(i).conteggio_acolli = False Then
                        quantita_double = Math.Abs((lista_righe(i).peso_netto))
                    Else
                        quantita_double = Math.Abs((lista_righe(i).colli))
                    End If

                    ' decimali_qta values 0 and 1 are raised to 2 on the shared company record, so
                    ' later rows and later invoices in the session also see 2. Larger values are
                    ' kept: with 3 decimals a weight of 1250.5 gives 1.250,500, then 1250.500.
                    If idaziendagenerale.decimali_qta = 0 Then
                        idaziendagenerale.decimali_qta = 2
                    End If
                    If idaziendagenerale.decimali_qta = 1 Then
                        idaziendagenerale.decimali_qta = 2
                    End If
                    quantita = quantita_double.ToString("N" & idaziendagenerale.decimali_qta)
                    quantita = Replace(quantita, ".", "")
                    .WriteString(Replace(quantita, ",", "."))
                    .WriteEndElement() 'chiude Quantita

                    If lista_righe(i).um <> "" Then
                        .WriteStartElement("UnitaMisura")
                        .WriteString(lista_righe(i).um)
                        .WriteEndElement()  'chiude UnitaMisura
                    End If


                    .WriteStartElement("PrezzoUnitario")
                    Dim prezzo_unitario As String = ""
                    ' The unit price keeps the sign of prezzo_netto and uses the company's
                    ' decimali setting unchanged.
                    prezzo_unitario = lista_righe(i).prezzo_netto.ToString("N" & idaziendagenerale.decimali)
                    prezzo_unitario = Replace(prezzo_unitario, ".", "")
                    .WriteString(Replace(prezzo_unitario, ",", "."))
                    .WriteEndElement()  'chiude PrezzoUnitario

                    Dim sconto_per_riga As String = ""
                    ' Line discounts use the same parsing as the document abbuono. Strip %, split
                    ' on +, and write one percentage ScontoMaggiorazione per positive part, so
                    ' 20+10 gives 20.00 and 10.00.
                    If lista_righe(i).sconto <> "" Then
                        sconto_per_riga = Replace(lista_righe(i).sconto, "%", "")
                        Dim split_sconto_maggiorazione_riga() As String
                        split_sconto_maggiorazione_riga = sconto_per_riga.Split("+")
                        For Each sconto_riga As String In split_sconto_maggiorazione_riga
                            Dim sconto_double As Double = sconto_riga
                            If sconto_double > 0 Then
                                .WriteStartElement("ScontoMaggiorazione")
                                .WriteStartElement("Tipo")
                                .WriteString("SC")
                                .WriteEndElement()
                                .WriteStartElement("Percentuale")
                                Dim sconto_in_euro_prima_riga As String = ""
                                sconto_in_euro_prima_riga = sconto_double.ToString("N2")
                                sconto_in_euro_prima_riga = Replace(sconto_in_euro_prima_riga, ".", "")
                                .WriteString(Replace(sconto_in_euro_prima_riga, ",", "."))
                                .WriteEndElement()
                                .WriteEndElement()
                            End If
                        Next
                    End If


                    .WriteStartElement("PrezzoTotale")
                    Dim prezzo_totale As String = ""

                    ' The line total is made positive only when the unit price is positive and the
                    ' amount negative. A negative unit price keeps its negative total, so the two
                    ' signs agree.
                    If lista_righe(i).prezzo_netto > 0 And lista_righe(i).importo_netto < 0 Then
                        lista_righe(i).importo_netto = lista_righe(i).importo_netto * -1
                    End If

                    prezzo_totale = lista_righe(i).importo_netto.ToString("N2")
                    prezzo_totale = Replace(prezzo_totale, ".", "")
                    .WriteString(Replace(prezzo_totale, ",", "."))
                    .WriteEndElement()  'chiude PrezzoTotale

                    ' Rows without their own VAT code take the defaults found above. This changes
                    ' the row objects in lista_righe, so the values used for AliquotaIVA and
                    ' Natura are the inherited ones.
                    If lista_righe(i).fk_iva = 0 Then
                        lista_righe(i).fk_iva = fk_iva
                        lista_righe(i).codice_iva = codice_iva_stringa
                        lista_righe(i).descrizione_iva = descrizione_iva_stringa.ToString
                        lista_righe(i).iva = aliquota_iva_double
                    End If
                    .WriteStartElement("AliquotaIVA")
                    Dim aliquota_iva As String = ""
                    aliquota_iva = lista_righe(i).iva.ToString("N2")
                    aliquota_iva = Replace(aliquota_iva, ".", "")
                    .WriteString(Replace(aliquota_iva, ",", "."))
                    .WriteEndElement()  'chiude AliquotaIVA

                    ' Natura is written only for a zero rate and comes from the row's codice_iva,
                    ' inherited or not.
                    If lista_righe(i).iva = 0 Then
                        .WriteStartElement("Natura")
                        .WriteString(lista_righe(i).codice_iva)
                        .WriteEndElement()  'chiude Natura
                    End If

                    ' When the document has an ENASARCO total, every line carries the same
                    ' AltriDatiGestionali block with the whole document amount, not a per-line
                    ' share.
                    If testata_documenti.totale_enasarco > 0 Then                       ' Ritenuta ENASARCO
                        .WriteStartElement("AltriDatiGestionali")
                        .WriteStartElement("TipoDato")
                        .WriteString("CASSA PREV")
                        .WriteEndElement()
                        .WriteStartElement("RiferimentoTesto")
                        .WriteString("TC07 - ENASARCO")
                        .WriteEndElement()

                        .WriteStartElement("RiferimentoNumero")
                        Dim totale_enasarco_riga As String = ""
                        totale_enasarco_riga = testata_documenti.totale_enasarco.ToString("N2")
                        totale_enasarco_riga = Replace(totale_enasarco_riga, ".", "")
                        .WriteString(Replace(totale_enasarco_riga, ",", "."))
                        .WriteEndElement()

                        .WriteEndElement()
                    End If

                    .WriteEndElement() 'chiude DettaglioLinee
                Next

                Dim riepilogo_iva As New tabella_riepilogo_iva_documenti
                Dim lista_riepilogo_iva As New List(Of tabella_riepilogo_iva_documenti)
                Dim manager_riepilogo_iva As New manager_tabella_riepilogo_iva_documenti(stringa_di_connesione)
                riepilogo_iva.fk_testata = testata_documenti.id_testata
                riepilogo_iva.anno = anno
                ' The summaries come from the stored VAT summary for this header and year, one
                ' DatiRiepilogo per entry. The line values written above are not added up here.
                lista_riepilogo_iva = manager_riepilogo_iva.elenco_record(riepilogo_iva)
                Dim x As Integer
                For x = 0 To lista_riepilogo_iva.Count - 1
                    .WriteStartElement("DatiRiepilogo")
                    .WriteStartElement("AliquotaIVA")
                    Dim aliquota_iva As String = ""
                    aliquota_iva = lista_riepilogo_iva(x).iva.ToString("N2")
                    aliquota_iva = Replace(aliquota_iva, ".", "")
                    .WriteString(Replace(aliquota_iva, ",", "."))
                    .WriteEndElement()  'chiude da AliquotaIVA

                    ' For a zero rate the summary carries Natura from codice_iva. The
                    ' RiferimentoNormativo further down applies the same rule with
                    ' descrizione_iva.
                    If lista_riepilogo_iva(x).iva = 0 Then
                        .WriteStartElement("Natura")
                        .WriteString(lista_riepilogo_iva(x).codice_iva)
                        .WriteEndElement()  'chiude da Natura
                    End If

                    .WriteStartElement("ImponibileImporto")
                    Dim totale_imponibile_iva As String = ""
                    ' Taxable amount and tax are both written as positive values, changed on the
                    ' summary objects themselves.
                    If lista_riepilogo_iva(x).totale_imponibile < 0 Then
                        lista_riepilogo_iva(x).totale_imponibile = lista_riepilogo_iva(x).totale_imponibile * -1
                    End If
                    totale_imponibile_iva = lista_riepilogo_iva(x).totale_imponibile.ToString("N2")
                    totale_imponibile_iva = Replace(totale_imponibile_iva, ".", "")
                    .WriteString(Replace(totale_imponibile_iva, ",", "."))
                    .WriteEndElement()  'chiude ImponibileImporto

                    .WriteStartElement("Imposta")
                    Dim totale_imposta_iva As String = ""
                    If lista_riepilogo_iva(x).totale_imposta < 0 Then
                        lista_riepilogo_iva(x).totale_imposta = lista_riepilogo_iva(x).totale_imposta * -1
                    End If
                    totale_imposta_iva = lista_riepilogo_iva(x).totale_imposta.ToString("N2")
                    totale_imposta_iva = Replace(totale_imposta_iva, ".", "")
                    .WriteString(Replace(totale_imposta_iva, ",", "."))
                    .WriteEndElement()  'chiude Imposta

                    ' EsigibilitaIVA is a document-level setting, so every summary gets the same
                    ' code, taken as the trimmed text before the first hyphen.
                    If testata_documenti.esigibilita_iva <> "" Then
                        .WriteStartElement("EsigibilitaIVA")
                        Dim split_esigibilita() As String
                        split_esigibilita = Split(testata_documenti.esigibilita_iva, "-")
                        .WriteString(Trim(split_esigibilita(0).ToString))
                        .WriteEndElement()  'chiude EsigibilitaIVA
                    End If


                    If lista_riepilogo_iva(x).iva = 0 Then
                        .WriteStartElement("RiferimentoNormativo")
                        .WriteString(lista_riepilogo_iva(x).descrizione_iva)
                        .WriteEndElement()
                    End If
                    .WriteEndElement()  'chiude DatiRiepilogo
                Next


                .WriteEndElement()  'chiude DatiBeniServizi

                Dim riepilogo_scadenza As New tabella_riepilogo_scadenza_pagamenti_documenti
                Dim lista_riepilogo_scadenza As New List(Of tabella_riepilogo_scadenza_pagamenti_documenti)
                Dim manager_riepilogo_scadenza As New manager_tabella_riepilogo_scadenza_pagamento_documenti(stringa_di_connesione)
                riepilogo_scadenza.fk_testata = testata_documenti.id_testata
                riepilogo_scadenza.anno = testata_documenti.anno
                ' Due dates are requested through the scadenza item list. A Nothing result means
                ' no DatiPagamento block is written at all.
                lista_riepilogo_scadenza = manager_riepilogo_scadenza.elenco_record(Nothing, Nothing, riepilogo_scadenza, manager_tabella_riepilogo_scadenza_pagamento_documenti.voci.scadenza, True)
                If Not IsNothing(lista_riepilogo_scadenza) Then
                    .WriteStartElement("DatiPagamento")  'aperto DatiPagamento
                    .WriteStartElement("CondizioniPagamento")
                    Dim k As Integer
                    Dim diversa As Boolean
                    ' TP01 is written when any due date differs from the document date. TP02 is
                    ' written when all match or when the list is empty, because diversa then stays
                    ' False.
                    For k = 0 To lista_riepilogo_scadenza.Count - 1
                        If lista_riepilogo_scadenza(k).scadenza <> testata_documenti.data_documento Then
                            diversa = True
                            Exit For
                        End If
                    Next
                    If diversa Then
                        .WriteString("TP01")
                    Else
                        .WriteString("TP02")
                    End If

                    .WriteEndElement()  'chiude CondizioniPagamento
                    ' One DettaglioPagamento is written per due date. The loop reuses the variable
                    ' j from the order-reference loop.
                    If lista_riepilogo_scadenza.Count > 0 Then

                        For j = 0 To lista_riepilogo_scadenza.Count - 1
                            .WriteStartElement("DettaglioPagamento") 'apro DettaglioPagamento

                            .WriteStartElement("ModalitaPagamento")
                            ' The stored description is mapped to a code, and an empty description
                            ' gives MP02. Comparisons are exact, and a description matching none
                            ' of the listed texts leaves ModalitaPagamento empty.
                            If lista_riepilogo_scadenza(j).modalita_pagamento = "" Then
                                .WriteString("MP02")
                            Else
                                If lista_riepilogo_scadenza(j).modalita_pagamento = "Contanti" Then
                                    .WriteString("MP01")
                                End If
                                If lista_riepilogo_scadenza(j).modalita_pagamento = "Assegno" Then
                                    .WriteString("MP02")
                                End If
                                If lista_riepilogo_scadenza(j).modalita_pagamento = "Assegno circolare" Then
                                    .WriteString("MP03")
                                End If
                                If lista_riepilogo_scadenza(j).modalita_pagamento = "Contanti presso Tesoreria" Then
                                    .WriteString("MP04")
                                End If
                                If lista_riepilogo_scadenza(j).modalita_pagamento = "Bonifico" Then
                                    .WriteString("MP05")
                                End If
                                If lista_riepilogo_scadenza(j).modalita_pagamento = "Vaglia cambiario" Then
                                    .WriteString("MP06")
                                End If
                                If lista_riepilogo_scadenza(j).modalita_pagamento = "Bollettino bancario" Then
                                    .WriteString("MP07")
                                End If
                                If lista_riepilogo_scadenza(j).modalita_pagamento = "Carta di pagamento" Then
                                    .WriteString("MP08")
                                End If
                                If lista_riepilogo_scadenza(j).modalita_pagamento = "RID" Then
                                    .WriteString("MP09")
                                End If
                                If lista_riepilogo_scadenza(j).modalita_pagamento = "RID utenze" Then
                                    .WriteString("MP10")
                                End If
                                If lista_riepilogo_scadenza(j).modalita_pagamento = "RID veloce" Then
                                    .WriteString("MP11")
                                End If
                                If lista_riepilogo_scadenza(j).modalita_pagamento = "Riba" Then
                                    .WriteString("MP12")
                                End If
                                If lista_riepilogo_scadenza(j).modalita_pagamento = "MAV" Then
                                    .WriteString("MP13")
                                End If
                                If lista_riepilogo_scadenza(j).modalita_pagamento = "Quietanza erario" Then
                                    .WriteString("MP14")
                                End If
                                If lista_riepilogo_scadenza(j).modalita_pagamento = "Giroconto su conti di contabilità speciale" Then
                                    .WriteString("MP15")
                                End If
                                If lista_riepilogo_scadenza(j).modalita_pagamento = "Domiciliazione bancaria" Then
                                    .WriteString("MP16")
                                End If
                                If lista_riepilogo_scadenza(j).modalita_pagamento = "Domiciliazione postale" Then
                                    .WriteString("MP17")
                                End If
                                If lista_riepilogo_scadenza(j).modalita_pagamento = "Bollettino di c/c postale" Then
                                    .WriteString("MP18")
                                End If
                                If lista_riepilogo_scadenza(j).modalita_pagamento = "SEPA Direct Debit" Then
                                    .WriteString("MP19")
                                End If
                                If lista_riepilogo_scadenza(j).modalita_pagamento = "SEPA Direct Debit CORE" Then
                                    .WriteString("MP20")
                                End If
                                If lista_riepilogo_scadenza(j).modalita_pagamento = "SEPA Direct Debit B2B" Then
                                    .WriteString("MP21")
                                End If
                                If lista_riepilogo_scadenza(j).modalita_pagamento = "Trattenuta su somme già riscosse" Then
                                    .WriteString("MP22")
                                End If
                                If lista_riepilogo_scadenza(j).modalita_pagamento = "PagoPA" Then
                                    .WriteString("MP23")
                                End If


                            End If

                            .WriteEndElement()  'chiude ModalitaPagamento

                            .WriteStartElement("DataScadenzaPagamento")
                            ' The due date uses the fixed yyyy-MM-dd pattern, like every other
                            ' date in the file.
                            .WriteString(lista_riepilogo_scadenza(j).scadenza.ToString("yyyy-MM-dd"))
                            .WriteEndElement()  'chiude DataScadenzaPagamento

                            .WriteStartElement("ImportoPagamento")
                            Dim importo_pagamento As String = ""
                            ' The installment amount comes from entrate and, unlike the document
                            ' totals, keeps its sign.
                            importo_pagamento = lista_riepilogo_scadenza(j).entrate.ToString("N2")
                            importo_pagamento = Replace(importo_pagamento, ".", "")
                            .WriteString(Replace(importo_pagamento, ",", "."))
                            .WriteEndElement()  'chiude ImportoPagamento

                            ' IBAN and BIC come from the document's bank, which is reloaded for
                            ' each installment and repeated in every DettaglioPagamento. Empty
                            ' values are left out, and a bank that cannot be loaded adds nothing.
                            If testata_documenti.fk_banca > 0 Then
                                Dim banca As New tabella_banche
                                Dim manager_banca As New manager_tabella_banca(stringa_di_connesione)
                                banca.id_banca = testata_documenti.fk_banca
                                banca = manager_banca.dettagli_record(banca)
                                If Not IsNothing(banca) Then
                                    If banca.iban <> "" Then
                                        .WriteStartElement("IBAN")
                                        .WriteString(banca.iban)
                                        .WriteEndElement()  'chiude IBAN
                                    End If

                                    If banca.bic <> "" Then
                                        .WriteStartElement("BIC")
                                        .WriteString(banca.bic)
                                        .WriteEndElement()  'chiude BIC
                                    End If

                                End If

                            End If

                            .WriteEndElement()  'chiude DettaglioPagamento
                        Next
                    End If


                    .WriteEndElement()  'chiude DatiPagamento
                End If

                'ALLEGATO EVENTUALE FATTURA ELETTRONICA
                If testata_documenti.pathallegatofilefe <> "" Then
                    ' The attachment is embedded only when its path is set and the file exists.
                    ' The whole file is read into memory and written as base64 under its bare file
                    ' name, without the folder.
                    If System.IO.File.Exists(testata_documenti.pathallegatofilefe) Then
                        .WriteStartElement("Allegati")
                        .WriteStartElement("NomeAttachment")

                        Dim File As IO.FileInfo

                        File = My.Computer.FileSystem.GetFileInfo(testata_documenti.pathallegatofilefe)
                        .WriteString(File.Name)
                        .WriteEndElement()
                        .WriteStartElement("Attachment")
                        Dim bytes As Byte() = System.IO.File.ReadAllBytes(testata_documenti.pathallegatofilefe)
                        .WriteString(System.Convert.ToBase64String(bytes))
                        .WriteEndElement()
                        .WriteEndElement()
                    End If
                End If


                .WriteEndElement()  'chiude FatturaElettronicaBody

                .WriteEndElement()  'chiude FatturaElettronica

                ' WriteEndDocument closes any element still open, and Close flushes and releases
                ' the file. esito becomes True only after both succeed.
                .WriteEndDocument()
                writer.Close()
            End With
            esito = True
        Catch ex As Exception
            ' On any exception the writer is closed if it was opened, the message is shown in a
            ' critical box, and the function returns False.
            If writer IsNot Nothing Then writer.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Messaggio")
            esito = False
        End Try
        Return esito
    End Function


#End Region

End Module
