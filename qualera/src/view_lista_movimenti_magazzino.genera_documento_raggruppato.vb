' Turns the warehouse movements ticked in the grid into one grouped document: a header, a single
' row, a single VAT summary line and a payment schedule, with every ticked movement linked to that
' header. A chain of checks on the ticked rows and on form state (document reference, single
' subject, article, warehouse, blocking flags) comes first, and each check shows a message and
' returns when it fails. The header is then built from the document type and the subject record.
' Its number comes either from the type's counter or from a number already stored on the
' movements. The row is built from the article, the form's totals and price, and a VAT rate, and
' the movement records are updated in memory. Everything is then handed to one manager call that
' does the writes, after which the grid is refreshed through filtra_movimenti.
Imports ixtelio
Imports ixtelio.tabella_testata_documenti
Imports ixtelio.tabella_righe_documenti
Imports ixtelio.manager_tabella_testata_documenti
Imports ixtelio.manager_tabella_righe_documenti
Imports ixtelio.tabella_tipo_documenti
Imports ixtelio.manager_tabella_tipo_documenti
Imports ixtelio.tabella_riepilogo_iva_documenti
Imports ixtelio.manager_tabella_riepilogo_iva_documenti
Imports ixtelio.tabella_riepilogo_scadenza_pagamenti_documenti
Imports ixtelio.manager_tabella_riepilogo_scadenza_pagamenti_documenti
Imports ixtelio.tabella_anagrafica
Imports ixtelio.manager_tabella_anagrafica
Imports ixtelio.tabella_magazzini
Imports ixtelio.manager_tabella_magazzini
Imports ixtelio.tabella_movimenti_magazzino
Imports ixtelio.manager_tabella_movimenti_magazzino
Imports ixtelio.tabella_imballi
Imports ixtelio.manager_tabella_imballi
Imports ixtelio.tabella_targhe_magazzini
Imports ixtelio.manager_tabella_targhe_magazzini
Imports ixtelio.manager_tabella_articoli
Imports ixtelio.tabella_articoli

Partial Public Class view_lista_movimenti_magazzino
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Takes the id of the document type to create. Grid column 1 is the tick box marking which
    ''' movements take part, and every check and loop below reads only ticked rows.
    ''' </summary>
    Private Sub genera_documento_raggruppato_ok(ByVal idtipodoc As Integer)

        Try


            ' Validates the form's focused control first, so a value the user has just edited is
            ' handled before the grid cells are read.
            Me.Validate()


            'controllo se il riferimento al documento interno è già presente nei movimenti



            For t As Integer = 0 To Me.dtgrid.Rows.Count - 1
                ' Runs only when TextBox1 holds a reference. A ticked row whose column 31 is
                ' non-zero must match that text, otherwise the whole operation stops. An empty
                ' TextBox1 skips the check.
                If dtgrid.Item(1, t).Value = True And dtgrid.Item(31, t).Value <> 0 Then
                    If Me.TextBox1.Text <> "" Then
                        If Me.TextBox1.Text <> dtgrid.Item(31, t).Value Then
                            MsgBox("Attenzione il documento specificato è diverso da quello specificato nei movimenti", MsgBoxStyle.Critical, "DrateZo")
                            Return
                        End If
                    End If

                End If

            Next


            Dim rispmsg As Integer
            Dim idartcerca As Integer = 0
            Dim soggdifferente As Boolean = False
            Dim numletteramovimenti As String
            Dim numdocdatimovimenti As Integer
            Dim dtdocdatimovimenti As Date
            Dim dtopertopdatimovimenti As Date

            'controllo se tutti i movimenti si riferiscono ad un unico soggetto

            For w As Integer = 0 To Me.dtgrid.RowCount - 1
                If dtgrid.Item(1, w).Value = True Then
                    ' Rows whose column 26 is not numeric are skipped, so only ticked rows that
                    ' carry a subject id can flag a mismatch with infmagacerca.fk_anagrafica.
                    If IsNumeric(dtgrid.Item(26, w).Value) Then
                        If dtgrid.Item(26, w).Value <> infmagacerca.fk_anagrafica Then
                            soggdifferente = True
                            Exit For
                        End If
                    End If
                End If
            Next

            ' The article for the single document row comes from the first ticked row with a
            ' numeric column 34. Later ticked rows are not consulted, so rows with different
            ' articles still produce one row with this article.
            For w As Integer = 0 To Me.dtgrid.RowCount - 1
                If dtgrid.Item(1, w).Value = True Then
                    If IsNumeric(dtgrid.Item(34, w).Value) Then
                        idartcerca = dtgrid.Item(34, w).Value
                        Exit For
                    End If
                End If

            Next

            ' Both scans finish before either result is acted on, so a subject mismatch is
            ' reported ahead of a missing article.
            If soggdifferente = True Then
                MsgBox("Attenzione sono presenti più intestatari nello stesso documento", MsgBoxStyle.Exclamation, "DrateZo")
                Return
            End If


            If idartcerca = 0 Then
                MsgBox("Specificare articolo per documento", MsgBoxStyle.Exclamation, "DrateZo")
                Return
            End If

            ' The subject written on the header later comes from infmagacerca.fk_anagrafica. The
            ' cmbsoggetti text below is only checked for being non-empty.
            If infmagacerca.fk_magazzino = 0 Then
                MsgBox("Attenzione specificare prima il magazzino", MsgBoxStyle.Exclamation, "DrateZo")
                Return
            End If

            If Me.cmbsoggetti.Text = "" Then
                MsgBox("Specificare prima il soggetto a cui emettere il documento", MsgBoxStyle.Exclamation, "DrateZo")
                Return
            End If


            If Me.cmblistamagazzini.Text = "" Then
                MsgBox("Specificare prima il magazzino", MsgBoxStyle.Exclamation, "DrateZo")
                Return
            End If


            ' Any answer other than Yes or No falls through to the final refresh.
            rispmsg = MsgBox("Sei sicuro di voler generare un documento", MsgBoxStyle.YesNo, "DrateZo")

            If rispmsg = vbNo Then
                Return
            End If

            If rispmsg = vbYes Then

                Dim sceltarighe As Boolean = False

                'controllo se c'è almeno un movimento selezionato
                For r = 0 To Me.dtgrid.RowCount - 1
                    If Me.dtgrid.Item(1, r).Value = True Then
                        sceltarighe = True
                    End If
                Next

                If sceltarighe = False Then
                    MsgBox("Attenzione non sono stati selezionati i movimenti", MsgBoxStyle.Exclamation, "DrateZo")
                    Return
                End If


                Dim c As Boolean = False
                For o As Integer = 0 To dtgrid.Rows.Count - 1

                    ' Any ticked row with a non-zero column 32 blocks the whole document, not just
                    ' that row.
                    If dtgrid.Item(1, o).Value = True And dtgrid.Item(32, o).Value <> 0 Then
                        c = True
                        Exit For

                    End If
                Next

                If c = True Then
                    MsgBox("Attenzione sono state trovate operazione dove non è possibile emettere un documento", MsgBoxStyle.Exclamation, "DrateZo")
                    Return
                End If


                For x As Integer = 0 To Me.dtgrid.Rows.Count - 1
                    If dtgrid.Item(1, x).Value = True Then


                        ' Column 27 blocks only when it is numeric and greater than zero; empty or
                        ' non-numeric values pass.
                        If IsNumeric(dtgrid.Item(27, x).Value) Then
                            If dtgrid.Item(27, x).Value > 0 Then
                                MsgBox("Attenzione con questo movimento è impossibile eseguire l'operazione richiesta", MsgBoxStyle.Critical, "DrateZo")
                                Me.Cursor = Cursors.Default
                                Return
                            End If
                        End If

                    End If
                Next

                Dim usa_numero_documento As Boolean = False
                numletteramovimenti = ""
                Dim numdocumentoricavato As String

                ' The first ticked row that has both a non-empty document number in column 8 and a
                ' valid date in column 9 makes the header reuse that existing number instead of
                ' the type's counter.
                For w As Integer = 0 To dtgrid.Rows.Count - 1

                    If dtgrid.Item(1, w).Value = True Then

                        If dtgrid.Item(8, w).Value.ToString <> "" And IsDate(dtgrid.Item(9, w).Value) = True Then
                            usa_numero_documento = True

                            numdocumentoricavato = dtgrid.Item(8, w).Value

                            If IsNumeric(numdocumentoricavato) = False Then


                                ' A non-numeric number is expected as number/letter. For example,
                                ' "15/A" gives numdocdatimovimenti 15 and numletteramovimenti "A",
                                ' while "15/A/B" splits into three parts and is rejected.
                                Dim parti() As String = Split(numdocumentoricavato, "/")


                                If parti.Count = 2 Then
                                    ' parti(0) is converted to Integer, so a value such as "A/15"
                                    ' raises a conversion error that ends in the Catch block
                                    ' message.
                                    numdocdatimovimenti = parti(0)
                                    numletteramovimenti = parti(1)

                                Else
                                    MsgBox("Formato numero documento non valido", MsgBoxStyle.Critical, "DrateZo")
                                    Return
                                End If

                            Else
                                numletteramovimenti = ""
                                ' A purely numeric value such as "15" is taken whole, with no
                                ' letter.
                                numdocdatimovimenti = numdocumentoricavato

                            End If


                            dtdocdatimovimenti = dtgrid.Item(9, w).Value
                            dtopertopdatimovimenti = dtgrid.Item(4, w).Value
                            Exit For
                        End If


                    End If

                Next


                ' The wait cursor is set only here, after all validation has passed.
                Me.Cursor = Cursors.WaitCursor

                ' The company record with id 1 supplies usa_prezzo_ivato and decimali, which
                ' decide how the row price is split between net and VAT-inclusive below.
                Dim inf_azi As New tabella_azienda
                Dim manager_azi = New manager_tabella_azienda(stringa_di_connesione)
                inf_azi.id_azienda = 1
                inf_azi = manager_azi.dettagli_record(inf_azi)
                manager_azi = Nothing

                Dim inf_ana As New tabella_anagrafica
                Dim manager_ana As New manager_tabella_anagrafica(stringa_di_connesione)


                Dim inf_testa As New tabella_testata_documenti

                Dim manager_testa As New manager_tabella_testata_documenti(stringa_di_connesione)
                Dim inftipodoc As New tabella_tipo_documenti
                Dim manager_tipodoc As New manager_tabella_tipo_documenti(stringa_di_connesione)

                With inf_testa
                    .blocca_eliminazione_magazzino = True
                    ' The header id comes from contatore_record for the current fiscal year. The
                    ' row id is obtained the same way using the header's year.
                    .id_testata = manager_testa.contatore_record(My.Settings.anno_esercizio_incorso)
                    .anno = My.Settings.anno_esercizio_incorso
                    .fk_tipodoc = idtipodoc


                    ' The document type record supplies the active and passive flags, the
                    ' annotation and the numbering settings used below. This same inftipodoc
                    ' object is later passed to crea_scadenziario_pagamenti and to the final
                    ' manager call.
                    inftipodoc.id_tipodocumento = idtipodoc
                    inftipodoc = manager_tipodoc.dettagli_record(inftipodoc)
                    .solo_attive = inftipodoc.attiva
                    .solo_passive = inftipodoc.passiva
                    .annotazione_documento = inftipodoc.annotazione_documento

                    'qua la funzione principale
                    If usa_numero_documento = False Then

                        If Me.Panel4.Visible = True Then
                            ' When Panel4 is shown, the date typed in txtdatadoc is used for both
                            ' the document and the operation date. Text that CDate cannot parse
                            ' throws and is reported by the Catch block.
                            .data_documento = CDate(Me.txtdatadoc.Text)
                            .data_operazione = CDate(Me.txtdatadoc.Text)

                        Else
                            .data_documento = Date.Today
                            .data_operazione = Date.Today
                        End If


                        If inftipodoc.disattiva_numerazione = False Then

                            ' With its own counter, the next number is the stored value plus one:
                            ' a numero_documento of 41 gives the header 42, and the type's letter.
                            If inftipodoc.contatore_documento_numero = 0 Then
                                .lettera = inftipodoc.lettera

                                inftipodoc.numero_documento = inftipodoc.numero_documento + 1
                                .numero_documento = inftipodoc.numero_documento
                                .lettera = inftipodoc.lettera

                            Else

                                ' A non-zero contatore_documento_numero points at another document
                                ' type whose counter and letter are borrowed. If that type has
                                ' numbering disabled, the header gets no number or letter here.
                                Dim inftipodoccontatore As New tabella_tipo_documenti
                                inftipodoccontatore.id_tipodocumento = inftipodoc.contatore_documento_numero
                                inftipodoccontatore = manager_tipodoc.dettagli_record(inftipodoccontatore)

                                If Not inftipodoccontatore.disattiva_numerazione Then
                                    .lettera = inftipodoccontatore.lettera
                                    ' The borrowed counter is copied into inftipodoc, not into
                                    ' inftipodoccontatore, so the incremented value travels with
                                    ' the current document type object.
                                    inftipodoc.numero_documento = inftipodoccontatore.numero_documento
                                    inftipodoc.numero_documento = inftipodoc.numero_documento + 1
                                    .numero_documento = inftipodoc.numero_documento
                                End If
                                inftipodoccontatore = Nothing

                            End If

                        End If

                    Else


                        ' Reusing a number from the movements turns numbering off on the in-memory
                        ' type, which also makes the movement loop below rewrite the header number
                        ' from ticked rows. The operation date here is the document date, not
                        ' column 4.
                        inftipodoc.disattiva_numerazione = True
                        .data_documento = dtdocdatimovimenti
                        .numero_documento = numdocdatimovimenti
                        .lettera = numletteramovimenti
                        .data_operazione = dtdocdatimovimenti


                    End If


                    ' The subject record loaded by infmagacerca.fk_anagrafica supplies the
                    ' header's subject, payment terms, address and tax code fields.
                    inf_ana.id_anagrafica = infmagacerca.fk_anagrafica

                    inf_ana = manager_ana.dettagli_record(inf_ana)
                    .fk_anagrafica = inf_ana.id_anagrafica
                    .annotazione_anagrafica = inf_ana.descrizione_dichiarazione_intendo

                    .fk_pagamento = inf_ana.fk_pagamento
                    .codice = inf_ana.codice
                    .denominazione = inf_ana.denominazione
                    .indirizzo = inf_ana.indirizzo
                    .cap = inf_ana.cap
                    .citta = inf_ana.citta
                    .prov = inf_ana.prov
                    .partita_iva = inf_ana.partita_iva
                    .codice_fiscale = inf_ana.codice_fiscale

                    .fk_magazzino = infmagacerca.fk_magazzino

                End With


                Dim inf_riga As New tabella_righe_documenti

                Dim manager_riga As New manager_tabella_righe_documenti(stringa_di_connesione)
                With inf_riga
                    .id_riga = manager_riga.contatore_record(inf_testa.anno)
                    ' The row is linked to the header id generated above, so the header id must be
                    ' set before this point.
                    .fk_testata = inf_testa.id_testata

                    Dim inf_art As New tabella_articoli
                    inf_art.id_prodotto = idartcerca

                    Dim manager_art As New manager_tabella_articoli(stringa_di_connesione)

                    inf_art = manager_art.dettagli_record(inf_art)


                    .codice_articolo = inf_art.codice
                    ' The row carries no lot, packaging or container. Its quantity goes into
                    ' peso_netto, while colli and peso_lordo stay zero.
                    .codice_lotto = ""

                    .descrizione_articolo = inf_art.descrizione

                    .fk_articolo = inf_art.id_prodotto
                    .descrizione_imballo = ""
                    .fk_imballo = 0

                    .descrizione_recipiente = ""
                    .fk_recipiente = 0
                    .um = inf_art.descrizione_um

                    .colli = 0


                    .peso_lordo = 0


                    ' Net weight is the row quantity. totcargen is used when positive, then
                    ' totscargen overwrites it when positive, so if both are above zero the second
                    ' wins. If neither is positive, peso_netto is not assigned here.
                    If totcargen > 0 Then
                        .peso_netto = totcargen

                    End If

                    If totscargen > 0 Then
                        .peso_netto = totscargen

                    End If

                    'recupero l'aliquota iva
                    Dim inf_iva_cerca_art As New tabella_aliquote_iva
                    Dim manager_iva_art As New manager_tabella_aliquoteiva(stringa_di_connesione)


                    ' A non-zero VAT id on the subject overrides the article's own VAT id.
                    If inf_ana.fk_iva = 0 Then
                        inf_iva_cerca_art.id_iva = inf_art.fk_idiva
                    Else
                        inf_iva_cerca_art.id_iva = inf_ana.fk_iva

                    End If

                    inf_ana = Nothing
                    manager_ana = Nothing

                    inf_iva_cerca_art = manager_iva_art.dettagli_record(inf_iva_cerca_art)

                    ' If no VAT record is returned, the row gets a zero rate, zero ids and an
                    ' empty description.
                    If IsNothing(inf_iva_cerca_art) = False Then
                        .codice_iva = inf_iva_cerca_art.codice_iva
                        .fk_iva = inf_iva_cerca_art.id_iva
                        .iva = inf_iva_cerca_art.iva
                        .descrizione_iva = inf_iva_cerca_art.descrizione_iva
                        inf_iva_cerca_art = Nothing
                    Else
                        .codice_iva = 0
                        .fk_iva = 0
                        .iva = 0
                        .descrizione_iva = ""
                        inf_iva_cerca_art = Nothing
                    End If

                    manager_iva_art = Nothing

                    'fine recupero dell'aliquota iva


                    Dim totiva As Double
                    Dim totnetto As Double

                    ' Without VAT-inclusive prices, pzmdogen is the net price. For example, 10 at
                    ' 22% with 2 decimals gives prezzo_netto 10, unit tax 2.2 and prezzo_ivato
                    ' 12.2, each part rounded away from zero before being summed.
                    If inf_azi.usa_prezzo_ivato = False Then 'il prezzo netto è senza iva
                        totnetto = Me.pzmdogen
                        totnetto = Math.Round(totnetto, inf_azi.decimali, MidpointRounding.AwayFromZero)
                        .prezzo_netto = totnetto
                        totiva = totnetto * .iva / 100
                        totiva = Math.Round(totiva, inf_azi.decimali, MidpointRounding.AwayFromZero)
                        .prezzo_ivato = totnetto + totiva

                    Else
                        ' With VAT-inclusive prices, pzmdogen is stored unrounded as prezzo_ivato,
                        ' and the net price is found by dividing by 1 + rate/100. For example,
                        ' 12.2 at 22% gives 12.2 / 1.22 = 10, rounded to the company's decimals.
                        Dim iva As Double
                        iva = 100 + .iva
                        iva = iva / 100
                        Dim valivato As Double = Me.pzmdogen
                        .prezzo_ivato = Me.pzmdogen
                        Dim valnetto As Double

                        valnetto = valivato / iva
                        .prezzo_netto = Math.Round(valnetto, inf_azi.decimali, MidpointRounding.AwayFromZero)

                    End If

                    .sconto = ""


                    .anno = My.Settings.anno_esercizio_incorso
                    .note = True
                    .annata = ""
                    .fkregistro = inf_art.fkregistro

                    .codice_nomeclatore = ""
                    .fk_nomeclatore = 0
                    .fk_lotto_confezionato = 0
                    .fk_imballo = 0
                    .descrizione_imballo = ""
                    .pedane = 0
                    .conteggio_acolli = False
                    .fk_anagrafica = infmagacerca.fk_anagrafica

                    .prezzo_acquisto = 0
                    .prezzo_ordine = 0
                    .utile_rigo = 0
                    .utile_percentuale = 0
                    .note_rigo = ""
                    .importo_netto_acquisto = 0


                    ' The row amount uses the net weight as quantity and the net price with an
                    ' empty discount, and the tax is then computed from that amount and the row's
                    ' rate.
                    Dim conteggi_riga As New conteggio_documento

                    .importo_netto = conteggi_riga.totale_rigo(inf_riga.peso_netto, inf_riga.prezzo_netto, "")

                    If IsNumeric(inf_riga.iva) Then

                        .imposta = conteggi_riga.imposta_iva_rigo(inf_riga.importo_netto, inf_riga.iva)

                    End If

                    conteggi_riga = Nothing
                    manager_art = Nothing
                    inf_art = Nothing


                End With

                ' With a single row, the one VAT summary line simply mirrors the row's rate,
                ' taxable amount and tax.
                Dim inf_iva As New tabella_riepilogo_iva_documenti

                Dim manager_iva As New manager_tabella_riepilogo_iva_documenti(stringa_di_connesione)
                Dim conteggi_totali As New conteggio_documento

                With inf_iva
                    .fk_testata = inf_testa.id_testata
                    .anno = inf_testa.anno
                    .fk_iva = inf_riga.fk_iva
                    .codice_iva = inf_riga.codice_iva
                    .descrizione_iva = inf_riga.descrizione_iva
                    .iva = inf_riga.iva
                    .totale_imponibile = inf_riga.importo_netto
                    .totale_imposta = inf_riga.imposta

                End With

                With inf_testa
                    .totale_imponibile = inf_riga.importo_netto
                    .totale_iva = inf_riga.imposta
                    ' Header totals also equal the row's figures: imponibile 100 and imposta 22
                    ' give totale and totale_documento of 122.
                    .totale = .totale_imponibile + .totale_iva
                    .totale_documento = .totale

                End With

                ' Each ticked movement is reloaded by its id (column 0) and year (column 23), then
                ' changed only in memory. It is linked to the new header, marked fatturato and
                ' pagato, given the document number, date and type, and exempted from the stock
                ' check, and it is collected for the final call.
                Dim listamovimenti As New List(Of ixtelio.tabella_movimenti_magazzino)

                For y As Integer = 0 To Me.dtgrid.Rows.Count - 1

                    If dtgrid.Item(1, y).Value = True Then
                        Dim manager_mag As New ixtelio.manager_tabella_movimenti_magazzino(stringa_di_connesione)
                        Dim infmov As New tabella_movimenti_magazzino

                        ' When numbering is off, each ticked row with a numeric column 8
                        ' overwrites the header number, and also the dates if column 9 is a valid
                        ' date. The last such row therefore wins, while movements added earlier
                        ' keep the number they were given at their own turn. The header letter is
                        ' not cleared here.
                        If inftipodoc.disattiva_numerazione = True Then

                            If IsNumeric(dtgrid.Item(8, y).Value) Then
                                inftipodoc.numero_documento = dtgrid.Item(8, y).Value
                                inftipodoc.lettera = ""

                                inf_testa.numero_documento = inftipodoc.numero_documento

                                If IsDate(dtgrid.Item(9, y).Value) Then
                                    inf_testa.data_documento = dtgrid.Item(9, y).Value
                                    inf_testa.data_operazione = dtgrid.Item(4, y).Value
                                End If

                            End If

                        End If


                        infmov.id_magazzino = dtgrid.Item(0, y).Value
                        infmov.anno = dtgrid.Item(23, y).Value
                        infmov = manager_mag.dettagli_record(infmov)
                        infmov.fk_testata_documento = inf_testa.id_testata
                        infmov.fatturato = True
                        infmov.pagato = True
                        infmov.numero_documento = inf_testa.numero_documento

                        ' A letter gives the stored movement number the same number/letter form
                        ' parsed above: 42 and "A" give "42/A".
                        If inf_testa.lettera <> "" Then
                            infmov.numero_documento = inf_testa.numero_documento & "/" & inf_testa.lettera

                        End If

                        infmov.data_documento = inf_testa.data_documento
                        infmov.fk_tipodocumento = idtipodoc
                        infmov.disattiva_controllo_giacenza_articoli = True
                        listamovimenti.Add(infmov)

                        infmov = Nothing

                    End If


                Next


                'richiamo la funzione di creazione dello scadenziario pagamenti e la passo per Referenze per fare in modo da avere condiviso tale oggetto
                Dim lista_scadenziario_pagamenti As New List(Of tabella_riepilogo_scadenza_pagamenti_documenti)
                ' The schedule is built after the header's totals and fk_pagamento are set, from
                ' the document type and the header as they stand at this point.
                lista_scadenziario_pagamenti = Me.crea_scadenziario_pagamenti(inftipodoc, inf_testa)

                Dim manager_movimento As New manager_tabella_movimenti_magazzino(stringa_di_connesione)

                ' This single call receives everything built above and does the writes. A False
                ' result shows an error, refreshes the grid and returns, skipping the refresh at
                ' the end.
                If manager_movimento.genera_documento_raggruppato_da_movimenti(inf_testa, inf_riga, inf_iva, listamovimenti, inftipodoc, lista_scadenziario_pagamenti) = False Then
                    MsgBox("Errore nella procedura", MsgBoxStyle.Critical, "DrateZo")

                    lista_scadenziario_pagamenti = Nothing

                    inf_iva = Nothing

                    manager_iva = Nothing

                    inf_riga = Nothing

                    manager_riga = Nothing

                    manager_tipodoc = Nothing

                    inftipodoc = Nothing

                    manager_movimento = Nothing

                    listamovimenti = Nothing

                    Me.Cursor = Cursors.Default

                    Me.filtra_movimenti()
                    Return

                Else

                    lista_scadenziario_pagamenti = Nothing


                    inf_iva = Nothing

                    manager_iva = Nothing

                    inf_riga = Nothing

                    manager_riga = Nothing


                    manager_tipodoc = Nothing

                    inftipodoc = Nothing

                    manager_movimento = Nothing

                    listamovimenti = Nothing

                    Me.Cursor = Cursors.Default

                    Dim ris As Integer

                    ris = MsgBox("Vuoi aprire il documento", MsgBoxStyle.YesNo, "DrateZo")

                    If ris = vbYes Then

                        ' The document just created is opened modally by its header id and year,
                        ' and disposed once it is closed.
                        Dim frmdocumenti As New view_dettagli_testata_documento(inf_testa.id_testata, inf_testa.anno, False)
                        frmdocumenti.Name = "frmdocumenti"

                        frmdocumenti.ShowDialog()
                        frmdocumenti.Dispose()

                    End If

                    inf_testa = Nothing


                    manager_testa = Nothing

                End If

            End If

            ' Reached after a successful generation, whether or not the document was opened.
            Me.Cursor = Cursors.Default
            Me.filtra_movimenti()
        Catch ex As Exception
            ' Any exception in the steps above, including bad conversions of grid cells, ends here
            ' with its message and a default cursor, without refreshing the grid.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Cursor = Cursors.Default
            Return
        End Try

    End Sub
End Class
