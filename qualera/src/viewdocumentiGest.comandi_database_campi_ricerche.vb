Imports ixtelio

Partial Public Class viewdocumentiGest
    Inherits System.Windows.Forms.Form

#Region "Connessione al database"

    ''' <summary>
    ''' Opens mng's connection; without it the error is shown and the form closes.
    ''' </summary>
    Private Sub avvia_connesione_database()
        ' Callers pair this with avvia_chiusura_connesione_database. aggiungi wraps the pair in
        ' Try/Finally so the close still runs when a lookup throws.
        If mng.apri_connessione() = False Then
            function_dll.msg_Errore_connesione_database()
            Me.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Closes the connection opened by avvia_connesione_database. Every command in the region below
    ''' expects that connection to be open already.
    ''' </summary>
    Private Sub avvia_chiusura_connesione_database()
        mng.chiudi_connessione()
    End Sub

#End Region

#Region "Creazione distruzione oggetti"

    ''' <summary>
    ''' Creates every object a document works on, and reads the company settings (decimals) used by
    ''' the line calculations.
    ''' </summary>
    Private Sub setta_tutti_gli_oggetti()
        ' Each object is created only when it is Nothing. Calling this again, as
        ' carica_tipo_documento does, keeps the header and lookups already set.
        crea_oggetto_testata_documento()
        If IsNothing(infotipodoc) Then infotipodoc = New model_tipodocumento
        If IsNothing(infoanagrafica) Then infoanagrafica = New model_anagrafica
        If IsNothing(infotipoPagamento) Then infotipoPagamento = New model_tipi_pagamenti
        If IsNothing(infoMagazzini) Then infoMagazzini = New model_magazzini
        crea_oggetto_causale()
        crea_oggetto_aspetto()
        crea_oggetto_trasporto()
        If IsNothing(infoPorto) Then infoPorto = New model_porto
        ' Company settings are read only while infoazienda is Nothing, and
        ' distruggi_oggetti_settati never clears it, so later documents reuse the same decimals.
        ' It opens and closes its own connection, which is why callers run it before opening
        ' theirs.
        If IsNothing(infoazienda) Then
            If mng.apri_connessione() Then
                infoazienda = New model_azienda
                ' A fresh model carrying id 1 is the lookup key, and the record read back replaces
                ' it.
                infoazienda.id_azienda = 1
                infoazienda = mng.dettagli_record_tabella_azienda(infoazienda)
                mng.chiudi_connessione()
            End If
            ' If the connection failed or no record came back, an empty model is assigned so later
            ' reads of decimali and decimali_qta do not hit Nothing.
            If IsNothing(infoazienda) Then infoazienda = New model_azienda
        End If
    End Sub

    ''' <summary>
    ''' Drops every object of the document shown, so nothing of it reaches the next one.
    ''' </summary>
    Private Sub distruggi_oggetti_settati()
        ' setta_tutti_gli_oggetti only creates models for fields that are Nothing, so any field
        ' not cleared here would carry into the next document.
        distruggi_oggetto_infoTestatadocumento()
        distruggi_oggetto_righeDocumento()
        distruggi_oggetto_righePagamento()
        infotipodoc = Nothing
        infoanagrafica = Nothing
        infotipoPagamento = Nothing
        infoMagazzini = Nothing
        infoPorto = Nothing
        distruggi_oggetto_causale()
        distruggi_oggetto_aspetto()
        distruggi_oggetto_trasporto()
        distruggi_oggetto_anagrafica_trasportatore()
        distruggi_oggetto_anagrafica_trasportatore2()
        distruggi_oggetto_infocercaArticolo()
        distruggi_oggetto_listaArticolo()
        distruggi_oggetto_TestatadocumentoRif()
    End Sub

    ''' <summary>
    ''' An existing header is kept, so the fields already set on it survive.
    ''' </summary>
    Private Sub crea_oggetto_testata_documento()
        If IsNothing(infoTestatadocumento) Then
            infoTestatadocumento = New model_testata_documento
        End If
    End Sub

    Private Sub distruggi_oggetto_infoTestatadocumento()
        If Not IsNothing(infoTestatadocumento) Then
            infoTestatadocumento = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Creates the line list only if missing. esegui_comando_carica_righe_corpo instead replaces
    ''' lstrigo with whatever the manager returns.
    ''' </summary>
    Private Sub crea_oggetto_righe_documento()
        If IsNothing(lstrigo) Then
            lstrigo = New List(Of model_righeDocumenti)
        End If
    End Sub

    Private Sub distruggi_oggetto_righeDocumento()
        If Not IsNothing(lstrigo) Then
            lstrigo = Nothing
        End If
    End Sub

    Private Sub crea_oggetto_righe_pagamento()
        If IsNothing(lstpagamenti) Then
            lstpagamenti = New List(Of model_pagamenti)
        End If
    End Sub

    Private Sub distruggi_oggetto_righePagamento()
        If Not IsNothing(lstpagamenti) Then
            lstpagamenti = Nothing
        End If
    End Sub

#End Region

#Region "Comandi sul database (connessione già aperta)"

    ''' <summary>
    ''' Reads the header whose key is in infoTestatadocumento and replaces it with the stored
    ''' record. The connection must already be open; on a Nothing result it is closed here and the
    ''' form is disposed.
    ''' </summary>
    Private Sub esegui_comando_dettagli_testata_documento()
        infoTestatadocumento = mng.dettagli_record_tabella_testataDocumento(infoTestatadocumento)
        If IsNothing(infoTestatadocumento) Then
            mng.chiudi_connessione()
            Me.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Writes the header with the totals just computed.
    ''' </summary>
    Private Sub esegui_comando_testata_documento()
        ' These values come from the boxes calcola_totale fills with N2 formatting, so
        ' calcola_totale must run first. CDbl parses with the current culture, and azzera_campi
        ' seeds each box with 0 so none starts blank.
        With infoTestatadocumento
            .totale_imponibile = CDbl(txttotimponibile.Text)
            ' ritenuta_enasarco receives the contribution amount shown in txtimponibilecassa.
            .ritenuta_enasarco = CDbl(txtimponibilecassa.Text)
            .totaleIvacassa = CDbl(txttotivacassa.Text)
            .totale_iva = CDbl(txttotimposta.Text)
            .totale = CDbl(txttotdocumento.Text)
            .totale_ritenuta_acconto = CDbl(txttotritenuta.Text)
            .arrotonda = CDbl(txtarrotonda.Text)
            .totale_documento = CDbl(txtnettoapagare.Text)
        End With
        ' On a failed update, the connection is closed before ProceduraKO runs and the form is
        ' disposed.
        If mng.aggiornamento_record_tabella_testataDocumento(infoTestatadocumento) = False Then
            mng.chiudi_connessione()
            Module1.ProceduraKO()
            Me.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' A missing record leaves an empty type instead of Nothing, so later property reads still
    ''' work. Its pagamenti flag is then False, and crea_scadenziario_pagamento builds nothing.
    ''' </summary>
    Private Sub esegui_comando_dettagli_tipodocumento()
        infotipodoc = mng.dettagli_record_tabella_tipodocumento(infotipodoc)
        If IsNothing(infotipodoc) Then infotipodoc = New model_tipodocumento
    End Sub

    Private Sub esegui_comando_dettagli_anagrafica()
        infoanagrafica = mng.dettagli_record_tabella_anagrafica(infoanagrafica)
        If IsNothing(infoanagrafica) Then infoanagrafica = New model_anagrafica
    End Sub

    Private Sub esegui_comando_dettagli_tipo_pagamento()
        infotipoPagamento = mng.dettagli_record_tabella_tipi_pagamento(infotipoPagamento)
        If IsNothing(infotipoPagamento) Then infotipoPagamento = New model_tipi_pagamenti
    End Sub

    ''' <summary>
    ''' Unlike the other detail reads, a Nothing result is kept here.
    ''' carica_informazioni_articolo_su_griglia exits when infoartcerca is Nothing.
    ''' </summary>
    Private Sub esegui_comandi_dettagli_articoli()
        infoartcerca = mng.dettagli_record_tabella_articoli(infoartcerca)
    End Sub

    ''' <summary>
    ''' Lines are found by the header's id and year together. The result replaces lstrigo and may be
    ''' Nothing, which carica_righe_corpo treats as no lines.
    ''' </summary>
    Private Sub esegui_comando_carica_righe_corpo()
        Dim cerca As New model_righeDocumenti
        cerca.fk_testata = infoTestatadocumento.id_testata
        cerca.anno = infoTestatadocumento.anno
        lstrigo = mng.elenco_record_tabella_righeDocumento(cerca)
    End Sub

    ''' <summary>
    ''' Same key as the lines: header id plus year. A Nothing result makes carica_righe_pagamenti
    ''' show an empty grid.
    ''' </summary>
    Private Sub esegui_comando_carica_righe_pagamenti()
        Dim cerca As New model_pagamenti
        cerca.fk_testata = infoTestatadocumento.id_testata
        cerca.anno = infoTestatadocumento.anno
        lstpagamenti = mng.elenco_record_tabella_righePagamento(cerca)
    End Sub

    ''' <summary>
    ''' Removes the stored payment rows of the document; the schedule is then built again from the
    ''' new total.
    ''' </summary>
    Private Sub esegui_comando_eliminaPagamentiagganciati()
        ' Stored rows are deleted by header id and year. The grid is cleared only after the delete
        ' succeeds.
        If mng.elimina_righePagamentiagganciati(infoTestatadocumento.id_testata, infoTestatadocumento.anno) = False Then
            mng.chiudi_connessione()
            Module1.ProceduraKO()
            Me.Dispose()
            Exit Sub
        End If
        pulisci_griglia_pagamenti()
    End Sub

    ''' <summary>
    ''' Unlike the four lookups below, this one passes no current model and replaces infoMagazzini
    ''' outright. When there is no default, the result is an empty model and the header's warehouse
    ''' is left untouched.
    ''' </summary>
    Private Sub esegui_comando_dettagli_magazzino_predefinito()
        infoMagazzini = mng.dettagli_record_tabella_magazzino_predefinito()
        If Not IsNothing(infoMagazzini) Then
            infoTestatadocumento.fk_magazzino = infoMagazzini.id_magazzino
            infoTestatadocumento.descrizione_magazzino = infoMagazzini.denominazione
            txtmagazzino.Text = infoMagazzini.denominazione
        Else
            infoMagazzini = New model_magazzini
        End If
    End Sub

    Private Sub esegui_comando_dettagli_causale_predefinito()
        ' The current infoCausale is passed in and kept when no default comes back, so neither the
        ' header nor txtcausale changes. infoTestatadocumento must exist, which
        ' setta_tutti_gli_oggetti ensures in aggiungi.
        Dim predefinito As model_causali = mng.dettagli_record_tabella_causali_predefinito(infoCausale)
        If Not IsNothing(predefinito) Then
            infoCausale = predefinito
            infoTestatadocumento.fk_causale = infoCausale.id_causale
            infoTestatadocumento.denominazione_causale = infoCausale.descrizione_causale
            txtcausale.Text = infoCausale.descrizione_causale
        End If
    End Sub

    Private Sub esegui_comando_dettagli_porto_predefinito()
        ' Same pattern as the reason default: the port is copied to the header and the text box
        ' only when a default exists.
        Dim predefinito As model_porto = mng.dettagli_record_tabella_porto_predefinito(infoPorto)
        If Not IsNothing(predefinito) Then
            infoPorto = predefinito
            infoTestatadocumento.fk_porto = infoPorto.id_porto
            infoTestatadocumento.descrizione_porto = infoPorto.descrizione_porto
            txtporto.Text = infoPorto.descrizione_porto
        End If
    End Sub

    Private Sub esegui_comando_dettagli_trasporto_predefinito()
        ' Same pattern: with no default transport, infoTrasporto and the header keep their current
        ' values.
        Dim predefinito As model_trasporto = mng.dettagli_record_tabella_trasporto_predefinito(infoTrasporto)
        If Not IsNothing(predefinito) Then
            infoTrasporto = predefinito
            infoTestatadocumento.fk_trasporto = infoTrasporto.id_trasporto
            infoTestatadocumento.descrizione_trasporto = infoTrasporto.descrizione_trasporto
            txttrasporto.Text = infoTrasporto.descrizione_trasporto
        End If
    End Sub

    Private Sub esegui_comando_dettagli_aspetto_predefinito()
        ' Same pattern for the goods appearance; this is the last of the five defaults aggiungi
        ' reads on one connection.
        Dim predefinito As model_aspetto = mng.dettagli_record_tabella_aspetto_predefinito(infoAspetto)
        If Not IsNothing(predefinito) Then
            infoAspetto = predefinito
            infoTestatadocumento.fk_aspetto = infoAspetto.id_aspetto
            infoTestatadocumento.descrizione_aspetto = infoAspetto.descrizione_aspetto
            txtaspetto.Text = infoAspetto.descrizione_aspetto
        End If
    End Sub

#End Region

#Region "Campi e griglie"

    ''' <summary>
    ''' Clears the detail fields for a new document.
    ''' </summary>
    Private Sub azzera_campi()
        txttipodoc.Text = ""
        txtmagazzino.Text = ""
        txtanagrafica.Text = ""
        txtlistino.Text = ""
        txtnum.Text = ""
        cmblettera.Text = ""
        txtnomeclatore.Text = ""
        txtagente.Text = ""
        txtdataprot.Text = ""
        txtnumprot.Text = ""
        chkcescomm.Checked = False
        txtbanca.Text = ""
        txttipopag.Text = ""
        txtcausale.Text = ""
        txtporto.Text = ""
        txttrasporto.Text = ""
        txtaspetto.Text = ""
        txtdataora.Text = ""
        txtrimorchio.Text = ""
        txtmot.Text = ""
        txtcolli.Text = ""
        txtpeso.Text = ""
        txtpedanedate.Text = ""
        txtpedanerese.Text = ""
        txttrasportatore.Text = ""
        txttrasp2.Text = ""
        txtfilefe.Text = ""
        txtannotazionedoc.Text = ""
        txtluogopartz.Text = ""
        txtannotazioneanagrafica.Text = ""
        txtpos.Text = ""
        txttrasb.Text = ""
        txtcmr.Text = ""
        txtannotazionecontratto.Text = ""
        txtdestinazionemerce.Text = ""
        txtdestaggiuntiva.Text = ""
        txtimportobollo.Text = ""
        ' Totals and percentages get 0 instead of "" so that calcola_totale's IsNumeric checks and
        ' the CDbl reads in esegui_comando_testata_documento find a number.
        txttotimponibile.Text = 0
        txtimponibilecassa.Text = 0
        txttotimposta.Text = 0
        txttotdocumento.Text = 0
        txttotritenuta.Text = 0
        txtnettoapagare.Text = 0
        txtarrotonda.Text = 0
        txttotivacassa.Text = 0
        txtpercritacc.Text = 0
        txtpercimpcalcolo.Text = 0
        cmbtiporitenuta.Text = ""
        cmbcauspagrit.Text = ""
        txtpercaliqcassa.Text = 0
        txtimpobilecassadiCalcolo.Text = 0
        txtaliquotacassa.Text = ""
        cmbtipocassa.Text = ""
        chkevaso.Checked = False
        chkpagato.Checked = False
        chkdicintendo.Checked = False
        chkstampariferimenti.Checked = False
        txttotale.Text = 0
        txttotalesaldato.Text = 0
        txttotaledasaldare.Text = 0
    End Sub

    Private Sub imposta_data_operazione()
        ' The box shows the time to the minute, while the header stores the full timestamp.
        txtdataop.Text = Date.Now.ToString("dd/MM/yyyy HH:mm")
        infoTestatadocumento.data_operazione = Date.Now
    End Sub

    Private Sub imposta_data_documento()
        ' crea_scadenziario_pagamento parses this text back as the schedule's base date. If the
        ' text does not parse as a date, it uses today instead.
        txtdatadoc.Text = Date.Today.ToString("dd/MM/yyyy")
        infoTestatadocumento.data_documento = Date.Today
    End Sub

    Private Sub pulisci_griglia_corpo()
        dtgridcorpo.Rows.Clear()
    End Sub

    Private Sub pulisci_griglia_ddt()
        dtgridddt.Rows.Clear()
    End Sub

    Private Sub pulisci_griglia_pagamenti()
        dtgridpag.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Shows the lines of lstrigo in dtgridcorpo, in the column order esegui_comando_righe_documento
    ''' reads back. With copia the lines are shown as new ones (id 0), so saving inserts them.
    ''' </summary>
    Private Sub carica_righe_corpo(ByVal copia As Boolean)
        ' Clearing first makes the grid mirror lstrigo. A Nothing list leaves it empty.
        pulisci_griglia_corpo()
        If IsNothing(lstrigo) Then Exit Sub
        For i As Integer = 0 To lstrigo.Count - 1
            With lstrigo(i)
                Dim id_riga As Integer = .id_riga
                If copia Then id_riga = 0
                Dim immagine_articolo As Image = Nothing
                ' The image bytes are read into memory instead of opened with Image.FromFile, so
                ' the file on disk is not held locked while the grid shows it. An empty or missing
                ' path leaves the image cell as Nothing.
                If .partImage <> "" AndAlso System.IO.File.Exists(.partImage) Then
                    immagine_articolo = Image.FromStream(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(.partImage)))
                End If
                ' Values follow grid column order, 0 to 56, matching the positions calcola_rigo
                ' and calcola_totale read: 23 total packages, 24 net weight, 26 net price, 27
                ' VAT-inclusive price, 36 net amount, 43 VAT rate, 44 package-count flag, 49
                ' withholding flag. The last three columns start at 0.
                dtgridcorpo.Rows.Add(id_riga, .codice_articolo, .barcode, .fk_lotto_confezionato, .codice_lotto, .fk_imballo, .descrizione_imballo,
                                     .fk_sottoimballo, .descrizione_sotto_imballo, .peso_netto_cassetta, .peso_lordo_cassetta, .fk_pedana,
                                     .descrizione_pedana, .fk_recipiente, .descrizione_recipiente, .fk_articolo, .descrizione_articolo, .annata,
                                     .um, .colore, .taglie, .pedane, .colli, .totcolli, .peso_netto, .peso_lordo, .prezzo_netto, .prezzo_ivato,
                                     .sconto, .prezzo_scontato, .note_rigo, .prezzo_acquisto, .prezzo_ordine, .differenza, .utile_rigo,
                                     .utile_percentuale, .importo_netto, .importo_ivato, .imposta, .importo_netto_acquisto, .fk_iva, .codice_iva,
                                     .descrizione_iva, .iva, .conteggio_acolli, .posizione, .targa, .magazzino, .spese_accessorie, .ritenuta,
                                     immagine_articolo, .coloreRicerca, .scalarinoRicerca, .lottorec, 0, 0, 0)
            End With
        Next
    End Sub

    ''' <summary>
    ''' Shows the payment rows of lstpagamenti in dtgridpag; the amount is the side the document
    ''' type books (see esegui_comando_righe_pagamento).
    ''' </summary>
    Private Sub carica_righe_pagamenti()
        pulisci_griglia_pagamenti()
        If IsNothing(lstpagamenti) Then Exit Sub
        For i As Integer = 0 To lstpagamenti.Count - 1
            With lstpagamenti(i)
                ' Each row shows one side only: entrate when non-zero, otherwise uscite. Example:
                ' entrate 0 and uscite 150 shows 150. A row with both set shows only entrate.
                Dim importo As Double = .entrate
                If .entrate = 0 Then importo = .uscite
                dtgridpag.Rows.Add(.id_riepilogo_scadenza, .scadenza, .data_incasso, importo, .saldata, .modalita_pagamento, .risorsa, .annotazione, .fkrisorsa)
            End With
        Next
    End Sub

    ''' <summary>
    ''' Builds the payment schedule in dtgridpag from the payment type and the net amount due: with
    ''' no days set, one settled row on the document date; otherwise one row per slot with days
    ''' above 0, for the slot's share. The last row takes the rounding difference.
    ''' </summary>
    Private Sub crea_scadenziario_pagamento()
        ' Clearing first means every early exit leaves an empty schedule: when the type books no
        ' payments, no payment type is chosen, or the net due is 0 or not numeric.
        pulisci_griglia_pagamenti()
        If IsNothing(infotipodoc) OrElse infotipodoc.pagamenti = False Then Exit Sub
        If IsNothing(infotipoPagamento) OrElse infotipoPagamento.id_pagamento = 0 Then Exit Sub
        Dim totale As Double = 0
        ' The net due is read back from the box calcola_totale formats with N2, so parsing follows
        ' the same culture.
        If IsNumeric(txtnettoapagare.Text) Then totale = CDbl(txtnettoapagare.Text)
        If totale = 0 Then Exit Sub
        Dim data_doc As Date = Date.Today
        If IsDate(txtdatadoc.Text) Then data_doc = CDate(txtdatadoc.Text)

        With infotipoPagamento
            ' The six slots are read in pairs: giorni(s) goes with rate(s).
            Dim giorni() As Integer = {.giorni1, .giorni2, .giorni3, .giorni4, .giorni5, .giorni6}
            Dim rate() As Double = {.rata1, .rata2, .rata3, .rata4, .rata5, .rata6}
            ' All-zero days means immediate payment: one row on the document date, with the
            ' collection date filled and the settled flag True.
            If giorni.All(Function(g) g = 0) Then
                dtgridpag.Rows.Add(0, data_doc, data_doc, totale, True, .descrizione_pagamento, "", "", 0)
            Else
                Dim assegnato As Double = 0
                For s As Integer = 0 To 5
                    ' Slots with 0 or negative days are skipped, even when their rate is set.
                    If giorni(s) > 0 Then
                        Dim importo As Double = calcola_importo_pagamento_rata(totale, rate(s))
                        assegnato = assegnato + importo
                        dtgridpag.Rows.Add(0, calcola_scadenza_pagamento(data_doc, giorni(s)), Nothing, importo, False, .descrizione_pagamento, "", "", 0)
                    End If
                Next
                ' The rounding leftover goes to the last real row. Example: net 100.00 with slot
                ' amounts 33.33, 33.33 and 33.33 assigns 99.99, so the last row becomes 33.33 +
                ' 100.00 - 99.99 = 33.34.
                If dtgridpag.RowCount > 0 And assegnato <> totale Then
                    Dim ultima As Integer = dtgridpag.RowCount - 1
                    ' While the grid allows user-added rows, its last row is the empty
                    ' placeholder, so the index steps back one.
                    If dtgridpag.Rows(ultima).IsNewRow Then ultima = ultima - 1
                    If ultima >= 0 Then dtgridpag(3, ultima).Value = Math.Round(CDbl(dtgridpag(3, ultima).Value) + totale - assegnato, 2, MidpointRounding.AwayFromZero)
                End If
            End If
        End With
        ' Runs after the last-row correction, so it sees the final amounts.
        calcola_saldi_pagamenti()
    End Sub

#End Region

#Region "Ricerche"

    ''' <summary>
    ''' Picks the document type: its number (next of its counter, or of the type whose counter it
    ''' shares) and letter are proposed, and the price column shown follows its VAT-inclusive
    ''' setting.
    ''' </summary>
    Private Sub carica_tipo_documento()
        Try
            Dim view As New view_tipodocumento
            view.attivadoppoclick = True
            If view.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Run before the type is read, so a header and lookups exist even if no document
                ' was started. Objects already set are kept.
                setta_tutti_gli_oggetti()
                ' Column 0 of the picker's current row holds the document type id.
                infotipodoc.id_tipodocumento = view.dtgrid(0, view.dtgrid.CurrentCell.RowIndex).Value
                avvia_connesione_database()
                esegui_comando_dettagli_tipodocumento()
                Dim numerazione As model_tipodocumento = infotipodoc
                ' A non-zero contatore_documento_numero names another type whose counter this one
                ' shares, and that record supplies the number and letter. The extra read happens
                ' before the connection is closed.
                If infotipodoc.contatore_documento_numero > 0 Then
                    numerazione = New model_tipodocumento
                    numerazione.id_tipodocumento = infotipodoc.contatore_documento_numero
                    numerazione = mng.dettagli_record_tabella_tipodocumento(numerazione)
                End If
                avvia_chiusura_connesione_database()

                infoTestatadocumento.fk_tipodoc = infotipodoc.id_tipodocumento
                infoTestatadocumento.descrizione_tipodoc = infotipodoc.descrizione_documento
                txttipodoc.Text = infotipodoc.descrizione_documento
                infoTestatadocumento.fk_registro = infotipodoc.fknomeclatoremag
                txtnomeclatore.Text = infotipodoc.descrizione_nomeclatore
                infoTestatadocumento.annotazione_documento = infotipodoc.annotazione_documento
                txtannotazionedoc.Text = infotipodoc.annotazione_documento
                ' Only a document not yet saved gets a proposed number; an imported invoice keeps its own.
                If infoTestatadocumento.id_testata = 0 And Not IsNothing(numerazione) And Not caricoDaImportazioneXML Then
                    If numerazione.disattiva_numerazione = False Then
                        ' Example: a counter at 41 proposes 42. A type with numbering disabled
                        ' proposes 0 and no letter.
                        txtnum.Text = numerazione.numero_documento + 1
                        cmblettera.Text = numerazione.lettera
                    Else
                        txtnum.Text = 0
                        cmblettera.Text = ""
                    End If
                End If
                ' Exactly one price column is shown. calcola_rigo treats the visible one as the
                ' entered price and derives the other from it.
                dtgridcorpo.Columns(27).Visible = infotipodoc.usa_prezzo_ivato
                dtgridcorpo.Columns(26).Visible = Not infotipodoc.usa_prezzo_ivato
            End If
            ' The dialog is closed whether or not a type was picked.
            view.Close()
            view = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' PreviewKeyDown of the cell editor of dtgridcorpo: F3 searches the articles whose code
    ''' (code column), barcode (barcode column) or description (other columns) contains the text
    ''' typed, and lists them in the panel of the articles found.
    ''' </summary>
    Private Sub avvia_ricerca_articoli(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs)
        Try
            ' Only F3 acts; every other key passes through untouched.
            If e.KeyCode <> Keys.F3 Then Exit Sub
            ' sender is the TextBox editing control. Its text is read before EndEdit commits it.
            Dim testo As String = CType(sender, TextBox).Text
            ' The text typed on the new row makes it a line once the edit ends (Mono then moves to the new row): the article found goes on that line.
            Dim riga As Integer = dtgridcorpo.CurrentCell.RowIndex
            dtgridcorpo.EndEdit()
            ' Setting the current cell back on the saved row keeps the found article aimed at the
            ' line the text was typed in.
            dtgridcorpo.CurrentCell = dtgridcorpo(dtgridcorpo.CurrentCell.ColumnIndex, riga)
            crea_oggetto_infocercaArticolo()
            infoartcerca.vocichecontengono = True
            ' The column picks the field matched: 1 code, 2 barcode, any other column the
            ' description, each as a contains match. Example: typing a word in column 16 lists the
            ' articles whose description contains it.
            Select Case dtgridcorpo.CurrentCell.ColumnIndex
                Case 1
                    infoartcerca.codice = testo
                Case 2
                    infoartcerca.barcode = testo
                Case Else
                    infoartcerca.descrizione = testo
            End Select
            avvia_connesione_database()
            lstArticoli = mng.elenco_record_tabella_articoli(infoartcerca)
            avvia_chiusura_connesione_database()
            ' The search model and the found list are dropped after use. The results live on only
            ' in dtgridarticolitrovati, where column 0 is the product id.
            distruggi_oggetto_infocercaArticolo()
            dtgridarticolitrovati.Rows.Clear()
            If Not IsNothing(lstArticoli) Then
                For i As Integer = 0 To lstArticoli.Count - 1
                    dtgridarticolitrovati.Rows.Add(lstArticoli(i).id_prodotto, lstArticoli(i).codice, lstArticoli(i).descrizione)
                Next
            End If
            distruggi_oggetto_listaArticolo()
            ' Panel2 is shown over the grid with focus on the results.
            ' carica_informazioni_articolo_su_griglia hides it again once an article is placed.
            Panel2.Visible = True
            Panel2.BringToFront()
            dtgridarticolitrovati.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    ''' <summary>
    ''' Puts the article in infoartcerca on line riga: code, barcode, description (with cultivar),
    ''' unit, VAT (the customer's own rate wins), the customer's discount, purchase price and list
    ''' type, and the price of the document's price list for sales (the purchase price
    ''' otherwise); quantity 1. The line is then calculated.
    ''' </summary>
    Private Sub carica_informazioni_articolo_su_griglia(ByVal riga As Integer)
        Try
            ' With no article loaded, the line is left unchanged.
            If IsNothing(infoartcerca) Then Exit Sub
            ' Values are not written into the placeholder new row. A real row is added instead,
            ' and after Rows.Add it sits at RowCount - 2, just above the placeholder.
            If dtgridcorpo.Rows(riga).IsNewRow Then
                dtgridcorpo.Rows.Add()
                riga = dtgridcorpo.RowCount - 2
            End If
            With infoartcerca
                Dim descrizione As String = .descrizione
                ' Example: description "Apple" with cultivar "Fuji" becomes "Apple - Fuji". An
                ' empty cultivar leaves the description as it is.
                If .descrizione_cultivar <> "" Then descrizione = descrizione & " - " & .descrizione_cultivar
                dtgridcorpo(1, riga).Value = .codice
                dtgridcorpo(2, riga).Value = .barcode
                dtgridcorpo(15, riga).Value = .id_prodotto
                dtgridcorpo(16, riga).Value = descrizione
                dtgridcorpo(18, riga).Value = .descrizione_um
                dtgridcorpo(30, riga).Value = .tipo_listino
                dtgridcorpo(31, riga).Value = .prezzo_acquistonetto
                dtgridcorpo(40, riga).Value = .fk_idiva
                dtgridcorpo(41, riga).Value = .cod_iva
                dtgridcorpo(42, riga).Value = .descrizione_iva
                dtgridcorpo(43, riga).Value = .iva
                ' A customer VAT rate overrides the article's only when fk_iva is above 0 and the
                ' rate record is found.
                If Not IsNothing(infoanagrafica) AndAlso infoanagrafica.fk_iva > 0 Then
                    Dim aliquota As New model_aliquote_iva
                    aliquota.id_iva = infoanagrafica.fk_iva
                    aliquota = mng.dettagli_record_tabella_aliquote_iva(aliquota)
                    If Not IsNothing(aliquota) Then
                        dtgridcorpo(40, riga).Value = aliquota.id_iva
                        dtgridcorpo(41, riga).Value = aliquota.codice_iva
                        dtgridcorpo(42, riga).Value = aliquota.descrizione_iva
                        dtgridcorpo(43, riga).Value = aliquota.iva
                    End If
                End If
                If Not IsNothing(infoanagrafica) Then dtgridcorpo(28, riga).Value = infoanagrafica.sconto
                ' The purchase net price is the default. For a scarico document type it is
                ' replaced by a sale price.
                dtgridcorpo(26, riga).Value = .prezzo_acquistonetto
                If Not IsNothing(infotipodoc) AndAlso infotipodoc.scarico Then
                    Dim n As Integer = infoTestatadocumento.fk_listino
                    ' fk_listino 1 to 9 reads the properties prezzoN and ivato_N by name through
                    ' CallByName; list 3, for example, reads prezzo3 and ivato_3. A VAT-inclusive
                    ' list price is turned into net with the rate already in column 43. Any other
                    ' value falls back to prezzo_vendita_netto.
                    If n >= 1 And n <= 9 Then
                        Dim prezzo As Double = CallByName(infoartcerca, "prezzo" & n, CallType.Get)
                        If CallByName(infoartcerca, "ivato_" & n, CallType.Get) = True Then
                            dtgridcorpo(26, riga).Value = crea_prezzo_netto(prezzo, dtgridcorpo(43, riga).Value, infoazienda.decimali)
                        Else
                            dtgridcorpo(26, riga).Value = prezzo
                        End If
                    Else
                        dtgridcorpo(26, riga).Value = .prezzo_vendita_netto
                    End If
                End If
                ' Column 27 is derived from 26 here. calcola_rigo then recomputes both, based on
                ' which price column is visible.
                dtgridcorpo(27, riga).Value = crea_prezzo_ivato(dtgridcorpo(26, riga).Value, dtgridcorpo(43, riga).Value, 2)
                ' Quantity 1 goes in column 24, and 44 is set to False so the line total
                ' multiplies by 24 instead of the package total.
                dtgridcorpo(24, riga).Value = 1
                dtgridcorpo(44, riga).Value = False
                If Not IsNothing(infotipodoc) Then dtgridcorpo(47, riga).Value = infotipodoc.magazzino
                ' 49 False keeps the new line out of the withholding base that calcola_totale
                ' sums.
                dtgridcorpo(49, riga).Value = False
                dtgridcorpo(51, riga).Value = .colore
                dtgridcorpo(52, riga).Value = .scalarino
            End With
            Panel2.Visible = False
            ' calcola_rigo also recomputes the document totals and may rebuild the payment
            ' schedule.
            calcola_rigo(riga)
            dtgridcorpo.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    ''' <summary>
    ''' KeyPress of the cell editor of dtgridcorpo: in the numeric columns a typed dot becomes the
    ''' decimal comma.
    ''' </summary>
    Private Sub txtcell_keypress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Select Case dtgridcorpo.CurrentCell.ColumnIndex
            ' These are the columns calcola_rigo reads as numbers. Turning "." into "," lets
            ' entries parse under a comma-decimal culture. Example: typing 1.5 enters 1,5.
            Case 9, 10, 21 To 27, 31 To 39, 43
                If e.KeyChar = "."c Then
                    e.KeyChar = ","c
                End If
        End Select
    End Sub

#End Region

End Class
