' Saves the document open on the form: the header fields, the row grid, each row's warehouse
' movement, the references to source documents and the payment schedule. All of this is written
' through one manager_tabella_righe_documenti_righe_magazzino connection and transaction, which is
' committed at the end only if no step set anomalie. Each transaction call follows the same
' pattern: on failure it rolls back, closes the connection, calls messaggio, sets anomalie and
' leaves. New ids for rows, movements and payment entries are fetched from separate counter
' managers before the inserts. For a new document with chkdi ticked, the available plafon is read
' from the customer record before saving and compared afterwards with a total read back for this
' document. Grid columns are addressed by position, so every index used here must match the column
' layout of DataGridView1 and dtgridpag.
Imports ixtelio
Imports System.ServiceModel
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Data.OleDb
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Partial Public Class view_dettagli_testata_documento
    Inherits System.Windows.Forms.Form

#Region "operazioni di rilievo"


    ''' <summary>
    ''' Reads every value straight from the form controls and grids when called, so info_testata,
    ''' info_tipodoc and NUOVO_DOCUMENTO must already describe the current document. Nothing is
    ''' returned: the outcome is reported only through anomalie and the messaggio call made on a
    ''' failed step.
    ''' </summary>
    Private Sub salva_tutto()


        ' Holds the source document id of the previous referencing row in the reference loop. As
        ' an Integer it starts at 0, and rows only enter that loop with an id above 0, so the
        ' first referencing row is always added.
        Dim numero_doc_generale As Integer
        Dim tabella_riga As tabella_righe_documenti
        ' True only for a row that had id 0 and received a new id in this pass; it selects insert
        ' or update for both the document row and its warehouse movement.
        Dim flag_nuoevo_rigo_rigo_documento As Boolean
        Dim manager_tabella_riga As manager_tabella_righe_documenti
        Dim manager_movimenti_magazzino As manager_tabella_movimenti_magazzino

        Dim tabella_movimenti_magazzino_rigo_articolo As tabella_movimenti_magazzino


        ' Validates the control that still has focus, so an edit in progress is committed before
        ' the Text values below are read.
        Me.Validate()

        ' Stays 0 unless a new document uses chkdi. In that case it holds the plafon read before
        ' anything is written, which is the limit used in the check at the end.
        Dim CONTATORE_PLAFON_DI_DICHIARAZIONE As Double = 0.0

        ' The plafon is read only for new documents with chkdi ticked; the final check uses the
        ' same two conditions, so the value is always loaded when it is needed.
        If NUOVO_DOCUMENTO = True Then
            If chkdi.Checked = True Then

                'carico il plafon dell'anagfica se è presente 

                Dim tabella_ana As tabella_anagrafica
                Dim LETTURA_ANA As manager_tabella_anagrafica

                'carico il mansger di lettura della tabella
                LETTURA_ANA = New manager_tabella_anagrafica(stringa_di_connesione)

                'carico la tabella ariel intestario copnteggio
                tabella_ana = New tabella_anagrafica

                'l'anno e cliente selzionato
                tabella_ana.anno = info_testata.anno
                ' The customer record is looked up by the document year plus the anagrafica id,
                ' and dettagli_record returns the filled record that replaces the key-only one.
                tabella_ana.id_anagrafica = info_testata.fk_anagrafica


                tabella_ana = LETTURA_ANA.dettagli_record(tabella_ana)

                'aggiorno il controgo dal plafon
                CONTATORE_PLAFON_DI_DICHIARAZIONE = tabella_ana.plafon_disponobile

                'chiudo qua
                LETTURA_ANA = Nothing
                tabella_ana = Nothing


            End If
        End If


        flag_nuoevo_rigo_rigo_documento = False

        ' This manager owns the connection and the single transaction for every write below. The
        ' counter managers created inside the loops are separate objects built from the same
        ' connection string and are used only to obtain ids.
        Dim manager As New manager_tabella_righe_documenti_righe_magazzino(stringa_di_connesione)



        ' If the connection does not open, the whole save block is skipped and execution goes
        ' directly to the commit check near the end.
        If manager.apri_connessione = True Then

            'qua aggiorno le informazioni dell'anagfica
            If IsNumeric(txtimpbollo.Text) = False Then
                ' .bolli is assigned from this text a few lines below, so non-numeric input is
                ' replaced with 0 first.
                txtimpbollo.Text = 0
            End If


            ' Runs before the header is copied and before the transaction writes anything.
            aggiorna_anagrafica()

            'carico le informazioni della testata 
            With info_testata

                .pathallegatofilefe = txtfilefe.Text
                .pathallegatofile = txtallegato.Text
                .bolli = txtimpbollo.Text

                ' The electronic-invoice flag comes from the document type, not from a control on
                ' this form.
                .tipo_fatturato = info_tipodoc.tipo_doc_fattura_elettronica


                ' CDate needs parseable date text. Text that is not a date raises an exception
                ' here, before any transaction call is made.
                .data_documento = CDate(txtdatadocumento.Text)
                .data_operazione = CDate(txtdtop.Text)

                info_testata.data_protocollo = txtdataprot.Text
                info_testata.id_protocollo = txtnumprot.Text


                .trasportatore2 = txttrasp2.Text

                ' In the numeric fields that follow, a non-numeric text resets some values to 0
                ' (document number, discount, withholding, purchase totals, margins, pallets).
                ' Others, such as totale_imponibile, totale_iva, totale, totale_documento, colli,
                ' peso and utile, keep whatever info_testata already held.
                If IsNumeric(txtnum.Text) = True Then
                    .numero_documento = CInt(txtnum.Text)
                Else
                    .numero_documento = 0
                End If

                .lettera = txtlettera.Text

                If IsNumeric(txttotimponibile.Text) = True Then
                    .totale_imponibile = txttotimponibile.Text
                Else
                End If
                info_testata.rifordine = ToolStriptxtriford.Text

                If IsNumeric(txttotale_iva.Text) = True Then
                    .totale_iva = txttotale_iva.Text
                Else
                End If
                If IsNumeric(txttotale.Text) = True Then
                    .totale = txttotale.Text
                Else

                End If
                .abbuono = txtabbuono.Text
                .sconto_importo = chkscimp.Checked
                .luogo_di_partenza = txtluogopartz.Text
                If IsNumeric(txttotsc.Text) = True Then
                    .totale_sconto = CDbl(txttotsc.Text)
                Else
                    .totale_sconto = 0.0
                End If


                If IsNumeric(txttotrtacc.Text) = True Then
                    .totale_ritenuta_acconto = CDbl(txttotrtacc.Text)
                Else
                    .totale_ritenuta_acconto = 0.0
                End If

                If IsNumeric(txttotale_documento.Text) = True Then
                    .totale_documento = txttotale_documento.Text
                Else
                End If

                'aggiorno il numero da saldare se esiste
                If info_tipodoc.pagamenti = True Then
                    Dim saldato_pagamenti As Double = 0

                    For i As Integer = 0 To dtgridpag.RowCount - 1

                        If dtgridpag.Item(4, i).Value = True Then
                            saldato_pagamenti = saldato_pagamenti + dtgridpag.Item(3, i).Value
                        End If

                    Next

                    ' Uses .totale_documento as set just above, or its previous value if
                    ' txttotale_documento was not numeric.
                    .totale_da_saldare = .totale_documento - saldato_pagamenti

                Else
                    ' Document types without payments always store 0 as the amount due.
                    .totale_da_saldare = 0.0
                End If

                If IsNumeric(txttotacq.Text) = True Then
                    .totale_acquisto = txttotacq.Text
                Else
                    .totale_acquisto = 0.0
                End If

                If IsNumeric(txtcolli.Text) = True Then
                    .totale_colli = CDbl(txtcolli.Text)
                Else
                End If

                If IsNumeric(txtpeso.Text) = True Then
                    .totale_peso = txtpeso.Text
                Else

                End If

                If IsNumeric(txtutile.Text) = True Then
                    .utile = txtutile.Text
                Else

                End If

                If IsNumeric(txtutileperc.Text) = True Then
                    .utile_in_percentuale = txtutileperc.Text
                Else
                    .utile_in_percentuale = 0.0

                End If

                .data_ora = txtdataora.Text


                If IsNumeric(totacqlistino.Text) = True Then
                    .totale_acquisto_listino = totacqlistino.Text
                Else
                    .totale_acquisto_listino = 0
                End If


                If IsNumeric(txtutilelist.Text) = True Then
                    .utile_listino = txtutilelist.Text
                Else
                    .utile_listino = 0
                End If


                If IsNumeric(txtutileperclist.Text) = True Then
                    .utile_percentuale_listino = txtutileperclist.Text
                Else
                    .utile_percentuale_listino = 0
                End If


                If IsNumeric(txtpedanedate.Text) = True Then
                    .pedane_date = txtpedanedate.Text
                Else
                    .pedane_date = 0.0
                End If


                If IsNumeric(txtpedanerese.Text) = True Then
                    .pedane_rese = txtpedanerese.Text
                Else
                    .pedane_rese = 0.0
                End If

                .annotazione_documento = txtannotazionedoc.Text
                .annotazione_anagrafica = txtannotazioneanagrafica.Text
                ' From here on, checkboxes and free-text controls are copied as they are, with no
                ' check.
                .stampa_riferimenti_ddt = chkstampariferimenti.Checked
                .descrizione_cmr = txtcmr.Text
                .targa_rimorchio = txtrimorchio.Text
                .targa_motrice = txtmot.Text
                .dati_trasportatore = txttrasportatore.Text

                .pagato = chkpgm.Checked
                .allega = chkevaso.Checked
                .posizione = txtpos.Text
                .trasbordo = txttrasb.Text
                .usa_di = chkdi.Checked
                .nazione_destinazione = txtdest.Text
                .annotazione_per_contratto = txtannotazionecontratto.Text

                .denominazione = txtdenominazione.Text
                .indirizzo = txtindirizzo.Text
                .cap = txtcap.Text
                .citta = txtcitta.Text
                .prov = txtprov.Text
                .partita_iva = txtpiva.Text
                .codice_fiscale = txtcodfisc.Text
                .denominazione_dest = txtdendest.Text
                .indirizzo_dest = txtinddest.Text
                .cap_dest = txtcapdest.Text
                .citta_dest = txtcittadest.Text
                .prov_dest = txtprovdest.Text
                .descrizione_fondo = txtdsfondo.Text
                .cessione_committente = chkcescomm.Checked
                ' sconto_importo is assigned a second time from the same checkbox, so the value
                ' does not change.
                .sconto_importo = chkscimp.Checked

                'aggiunto 26-06-2018
                If IsNumeric(txtritacc.Text) = True Then
                    .ritenuta_acconto = CDbl(txtritacc.Text)
                Else
                End If

                If IsNumeric(txtritena.Text) = True Then
                    .ritenuta_enasarco = CDbl(txtritena.Text)
                Else
                End If
                .tipo_ritenuta = cmbtiporitenuta.Text

                ' Each percentage and key taken from a text box falls back to 0 when the text is
                ' not numeric, so the header never receives a non-numeric value for these fields.
                If IsNumeric(txtpercimprit.Text) = True Then
                    .percentuale_calcolo_aliquota_ritenuta = Convert.ToDouble(txtpercimprit.Text)
                Else
                    .percentuale_calcolo_aliquota_ritenuta = 0
                End If


                If IsNumeric(txtpercritsuimp.Text) = True Then
                    .percentuale_imponibile_ritenuta = Convert.ToDouble(txtpercritsuimp.Text)
                Else
                    .percentuale_imponibile_ritenuta = 0
                End If


                .codice_causale_pagamento_ritenuta = cmbcauspagrit.Text
                .tipo_cassa = cmbtipocassa.Text


                If IsNumeric(txtpercaliqcassa.Text) = True Then
                    .percentuale_cassa = Convert.ToDouble(txtpercaliqcassa.Text)
                Else
                    .percentuale_cassa = 0
                End If


                If IsNumeric(txtfkivacassa.Text) = True Then
                    .fk_ivacassa = Convert.ToInt32(txtfkivacassa.Text)
                Else
                    .fk_ivacassa = 0
                End If

                .codiva_cassa = txtcodiceivacassa.Text
                .rif_normativo_cassa = txtrifamministrativo.Text


                If IsNumeric(txtivacassa.Text) = True Then
                    .percentuale_iva_cassa = Convert.ToDouble(txtivacassa.Text)
                Else
                    .percentuale_iva_cassa = 0
                End If


                If IsNumeric(txtpercenasarco.Text) = True Then
                    .percentuale_enasarco = Convert.ToDouble(txtpercenasarco.Text)
                Else
                    .percentuale_enasarco = 0
                End If


                If IsNumeric(txttotaleenasarco.Text) = True Then
                    .totale_enasarco = Convert.ToDouble(txttotaleenasarco.Text)
                Else
                    .totale_enasarco = 0
                End If

                .contatti_telefonici = txtcontatti.Text

                .no_stampa_imballi = chknoimballi.Checked

                .no_stampa_lotti = chknolotti.Checked

                ''TESTO IL CASO SIA UNA FATTURA E DI MERCE OPPURE GIACENZA 
                If txttrasportatore.Text = "" Then
                    info_testata.fk_trasportatore = 0
                    info_testata.denominazione_trasportatore = ""
                End If


                'ricostruisco la campo pedane totale
                Dim TOTALE_PEDANA_RELATIVO_GRIGLIA As Double = 0

                For i = 0 To Me.DataGridView1.RowCount - 1

                    If IsNumeric(DataGridView1.Item(14, i).Value) = True Then
                        TOTALE_PEDANA_RELATIVO_GRIGLIA += Convert.ToDouble(DataGridView1.Item(14, i).Value)
                    End If

                Next

                .totale_pedane = TOTALE_PEDANA_RELATIVO_GRIGLIA

                ' The header is now complete except for note_ddt, which is built next from
                ' dtgridddt.
                .esigibilita_iva = cmbesigibilita.Text

            End With


            'ricostruisco le note dei ddt di riferimento
            Dim note_ddt As String = ""
            Dim numero_ddt As String
            Dim data_ddt As String
            Dim rigo_note_ddt As String

            For i As Integer = 0 To dtgridddt.RowCount - 1

                ' A row is used only when both its number and date cells are non-empty. A date
                ' cell that fails IsDate is still accepted, but with an empty date after the "]".
                If dtgridddt.Item(0, i).Value <> "" And dtgridddt.Item(1, i).Value <> "" Then

                    numero_ddt = dtgridddt.Item(0, i).Value

                    If IsDate(dtgridddt.Item(1, i).Value) = True Then
                        data_ddt = dtgridddt.Item(1, i).Value
                    Else
                        data_ddt = ""
                    End If

                    rigo_note_ddt = numero_ddt & "]" & data_ddt

                    If note_ddt = "" Then
                        note_ddt = rigo_note_ddt
                    Else
                        note_ddt = note_ddt & "}" & rigo_note_ddt
                    End If

                    rigo_note_ddt = ""

                End If

            Next

            ' Overwrites any earlier value; an empty grid stores an empty string.
            info_testata.note_ddt = note_ddt


            'qui  aggiorno la testata la testata
            If manager.eseggui_transazione_aggiorna_testata_documento(info_testata, Nothing) = False Then


                manager.annulla_transazione()

                manager.chiudi_connessione()

                messaggio()

                anomalie = True

                Exit Sub

            End If


            'TRATTAMENTO PER IL RECUPERO DEL PREZZO DEL CONSUNTIVO !!!!
            'salvo il prezzo di acquisto e il prezzo dell'ordine
            If info_tipodoc.aggiorna_prezzo_qta = True Then


                Dim lista_prezzi_carichi As New List(Of tabella_movimenti_magazzino)

                For i = 0 To DataGridView1.RowCount - 1

                    ' Only rows whose columns 42, 43 and 44 are all above 0 qualify. These are the
                    ' same cells stored below as testata_ddt, rigo_ddt and anno_ddt, so each
                    ' qualifying row points to a row of another document.
                    If DataGridView1.Item(42, i).Value > 0 And DataGridView1.Item(43, i).Value > 0 And DataGridView1.Item(44, i).Value > 0 Then


                        Dim tabella_temp As New tabella_movimenti_magazzino

                        'carico di default il prezzo dell'ordine
                        'recupero i dettagli
                        If info_tipodoc.carico = True Then

                            If IsNumeric(DataGridView1.Item(18, i).Value) = True Then
                                tabella_temp.carico = DataGridView1.Item(18, i).Value
                            Else
                                tabella_temp.carico = 0

                            End If

                            If IsNumeric(DataGridView1.Item(16, i).Value) = True Then
                                tabella_temp.colli_carico = DataGridView1.Item(16, i).Value
                            Else
                                tabella_temp.colli_carico = 0

                            End If


                            tabella_temp.scarico = 0
                            tabella_temp.colli_scarico = 0

                        End If


                        If info_tipodoc.scarico = True Then

                            If IsNumeric(DataGridView1.Item(18, i).Value) = True Then
                                tabella_temp.scarico = DataGridView1.Item(18, i).Value
                            Else
                                tabella_temp.scarico = 0

                            End If

                            If IsNumeric(DataGridView1.Item(16, i).Value) = True Then
                                tabella_temp.colli_scarico = DataGridView1.Item(16, i).Value
                            Else
                                tabella_temp.colli_scarico = 0

                            End If

                            tabella_temp.carico = 0
                            tabella_temp.colli_carico = 0

                        End If


                        If IsNumeric(DataGridView1.Item(19, i).Value) = True Then
                            tabella_temp.prezzo_netto = DataGridView1.Item(19, i).Value
                        Else
                            tabella_temp.prezzo_netto = 0


                        End If

                        If IsNumeric(DataGridView1.Item(20, i).Value) = True Then
                            tabella_temp.prezzo_ivato = DataGridView1.Item(20, i).Value
                        Else
                            tabella_temp.prezzo_ivato = False


                        End If

                        If IsNumeric(DataGridView1.Item(14, i).Value) = True Then
                            tabella_temp.pedane = DataGridView1.Item(14, i).Value
                        Else
                            tabella_temp.pedane = 0


                        End If

                        If IsNumeric(DataGridView1.Item(16, i).Value) = True Then
                            tabella_temp.colli_totali = DataGridView1.Item(16, i).Value
                        Else
                            tabella_temp.colli_totali = 0


                        End If

                        ' This movement is keyed by the source document's testata, rigo and anno
                        ' taken from the grid, not by the document being saved.
                        tabella_temp.fk_testata_documento = DataGridView1.Item(42, i).Value
                        tabella_temp.fk_rigo_documento = DataGridView1.Item(43, i).Value
                        tabella_temp.anno = DataGridView1.Item(44, i).Value

                        If IsNumeric(DataGridView1.Item(6, i).Value) = True Then
                            tabella_temp.fkimballo = DataGridView1.Item(6, i).Value
                        Else
                            tabella_temp.fkimballo = 0
                        End If


                        If IsNumeric(DataGridView1.Item(16, i).Value) = True Then
                            tabella_temp.colli_totali = DataGridView1.Item(16, i).Value
                        Else
                            tabella_temp.colli_totali = 0
                        End If


                        lista_prezzi_carichi.Add(tabella_temp)

                    End If

                Next

                ' An empty list makes no call, so a document with no referencing rows leaves the
                ' transaction unchanged at this step.
                If lista_prezzi_carichi.Count > 0 Then

                    If manager.esegui_transazione_aggiorna_qta_prezzo_colli_magazzino(lista_prezzi_carichi) = False Then

                        manager.annulla_transazione()

                        manager.chiudi_connessione()

                        messaggio()

                        anomalie = True

                        Exit Sub

                    End If

                End If

                lista_prezzi_carichi = Nothing


            End If


            'qua riporto i documenti di trasporto all'interno della testata delle fatture accompagnatorie
            If True = True Then

                'qua rianggiorno l'eventuale riporto del valore di ddt evaso se è presente 
                Dim lista_ddt_evasi As New List(Of tabella_riferimenti_ddt)

                'qua aggiorno il riferimento 
                For i As Integer = 0 To DataGridView1.RowCount - 1


                    ' Only referencing rows are considered, using the same three-column test as
                    ' the price update above.
                    If DataGridView1.Item(42, i).Value > 0 And DataGridView1.Item(43, i).Value > 0 And DataGridView1.Item(44, i).Value > 0 Then


                        ' A new reference is added only when the source id differs from the
                        ' previous referencing row's id, so only consecutive repeats are merged.
                        ' Example: source ids 7, 7, 9, 7 produce references for 7, 9 and 7.
                        If DataGridView1.Item(42, i).Value <> numero_doc_generale Then

                            'qua carico il tipo documento ddt 
                            Dim tabella As New tabella_riferimenti_ddt

                            'qua aggiorno le informazioni del ddt 
                            With tabella

                                .id_ddt = DataGridView1.Item(42, i).Value
                                .anno_ddt = DataGridView1.Item(44, i).Value
                                .id_fattura = info_testata.id_testata
                                .anno_fattura = info_testata.anno

                                ' The document number gets "/" plus the letter when a letter is
                                ' set. Example: number 15 with letter B becomes "15/B", so the
                                ' description reads as the type description, " N. 15/B del " and
                                ' the document date.
                                Dim numero_documento As String = info_testata.numero_documento

                                If info_testata.lettera <> "" Then
                                    numero_documento = numero_documento & "/" & info_testata.lettera
                                End If

                                'una volta conosco il numero di riferimento del primo ddt allora lo aggiorno  
                                .descrizione = info_testata.descrizione_tipodoc & " N. " & numero_documento & " del " & info_testata.data_documento


                            End With

                            lista_ddt_evasi.Add(tabella)

                        End If

                        ' Updated for every referencing row, including those that were not added,
                        ' so the comparison above is always against the row just before.
                        numero_doc_generale = DataGridView1.Item(42, i).Value

                    End If
                Next

                If lista_ddt_evasi.Count > 0 Then

                    ' The manager receives the references together with this document's id and
                    ' year.
                    If manager.esegui_transazione_aggiorna_riferimenti_ddt(lista_ddt_evasi, info_testata.id_testata, info_testata.anno) = False Then

                        manager.annulla_transazione()

                        manager.chiudi_connessione()

                        messaggio()

                        anomalie = True

                        Exit Sub

                    End If

                End If

                lista_ddt_evasi = Nothing

            End If


            'qua inserisco e riprendo i documenti della griglia rigo x Rigo
            'qua continua il discorso della griglia
            Dim NUMERO_OPERAZIONE As Integer = 0


            'inizio ad eseguire le transazioni per l'inserimanto ed aggiornamanto
            Dim flag_primo As Boolean = False

            'AGGIORNO TUTTI I RIGHI MAGAZZINO E QUESTE DUE TABELLE 
            For i = 0 To Me.DataGridView1.RowCount - 1


                'controllo che alcuni campi non ci vengano nulli
                If IsNumeric(DataGridView1.Item(0, i).Value) = False Then
                    DataGridView1.Item(0, i).Value = 0
                End If


                If IsNumeric(DataGridView1.Item(19, i).Value) = False Then
                    DataGridView1.Item(19, i).Value = 0
                End If

                If IsNumeric(DataGridView1.Item(20, i).Value) = False Then
                    DataGridView1.Item(20, i).Value = 0
                End If

                If IsNumeric(DataGridView1.Item(22, i).Value) = False Then
                    DataGridView1.Item(22, i).Value = 0
                End If

                If IsNumeric(DataGridView1.Item(25, i).Value) = False Then
                    DataGridView1.Item(25, i).Value = 0
                End If

                If IsNumeric(DataGridView1.Item(11, i).Value) = False Then
                    DataGridView1.Item(11, i).Value = 0
                End If
                If IsNumeric(DataGridView1.Item(17, i).Value) = False Then
                    DataGridView1.Item(17, i).Value = 0
                End If


                If IsNumeric(DataGridView1.Item(6, i).Value) = False Then
                    DataGridView1.Item(6, i).Value = 0
                End If


                If IsNumeric(DataGridView1.Item(16, i).Value) = False Then
                    DataGridView1.Item(16, i).Value = 0
                End If

                If IsNumeric(DataGridView1.Item(18, i).Value) = False Then
                    DataGridView1.Item(18, i).Value = 0
                End If

                If IsNumeric(DataGridView1.Item(24, i).Value) = False Then
                    DataGridView1.Item(24, i).Value = 0
                End If

                If IsNumeric(DataGridView1.Item(27, i).Value) = False Then
                    DataGridView1.Item(27, i).Value = 0
                End If

                If IsNumeric(DataGridView1.Item(8, i).Value) = False Then
                    DataGridView1.Item(8, i).Value = 0
                End If


                If IsNumeric(DataGridView1.Item(12, i).Value) = False Then
                    DataGridView1.Item(12, i).Value = 0
                End If

                If IsNumeric(DataGridView1.Item(30, i).Value) = False Then
                    DataGridView1.Item(30, i).Value = 0
                End If


                If IsNumeric(DataGridView1.Item(4, i).Value) = False Then
                    DataGridView1.Item(4, i).Value = 0
                End If

                If IsNumeric(DataGridView1.Item(14, i).Value) = False Then
                    DataGridView1.Item(14, i).Value = 0
                End If

                If IsNumeric(DataGridView1.Item(15, i).Value) = False Then
                    DataGridView1.Item(15, i).Value = 0
                End If

                If IsNumeric(DataGridView1.Item(32, i).Value) = False Then
                    DataGridView1.Item(32, i).Value = 0
                End If

                If IsNumeric(DataGridView1.Item(34, i).Value) = False Then
                    DataGridView1.Item(34, i).Value = 0
                End If
                If IsNumeric(DataGridView1.Item(33, i).Value) = False Then
                    DataGridView1.Item(33, i).Value = 0
                End If
                If IsNumeric(DataGridView1.Item(35, i).Value) = False Then
                    DataGridView1.Item(35, i).Value = 0
                End If
                If IsNumeric(DataGridView1.Item(37, i).Value) = False Then
                    DataGridView1.Item(37, i).Value = 0
                End If

                If IsNumeric(DataGridView1.Item(38, i).Value) = False Then
                    DataGridView1.Item(38, i).Value = 0
                End If

                If IsNumeric(DataGridView1.Item(39, i).Value) = False Then
                    DataGridView1.Item(39, i).Value = 0
                End If


                If IsNumeric(DataGridView1.Item(43, i).Value) = False Then
                    DataGridView1.Item(43, i).Value = 0
                End If


                If IsNumeric(DataGridView1.Item(42, i).Value) = False Then
                    DataGridView1.Item(42, i).Value = 0
                End If

                If IsNumeric(DataGridView1.Item(44, i).Value) = False Then
                    DataGridView1.Item(44, i).Value = 0
                End If

                If IsNumeric(DataGridView1.Item(47, i).Value) = False Then
                    DataGridView1.Item(47, i).Value = 0
                End If

                If IsNumeric(DataGridView1.Item(52, i).Value) = False Then
                    DataGridView1.Item(52, i).Value = 0
                End If


                ' Reset for every row so that an earlier new row does not make this row look new.
                flag_nuoevo_rigo_rigo_documento = False


                'qui verifico se il rigo è nuovo oppure no 

                tabella_riga = New tabella_righe_documenti
                tabella_riga.id_riga = DataGridView1.Item(0, i).Value

                ' A row id of 0 marks a row that is not yet stored; it gets an id from
                ' contatore_record for the document year.
                If tabella_riga.id_riga = 0 Then

                    manager_tabella_riga = New Ixtelio.manager_tabella_righe_documenti(stringa_di_connesione)
                    tabella_riga.id_riga = manager_tabella_riga.contatore_record(info_testata.anno)

                    manager_tabella_riga = Nothing
                    ' The new id is written back into the grid, so the cell and tabella_riga agree
                    ' and the .id_riga assignment below reads the same value.
                    DataGridView1.Item(0, i).Value = tabella_riga.id_riga
                    flag_nuoevo_rigo_rigo_documento = True
                End If

                'carico gli altri valori di questa tabella vincolati per tutte e due le tabelle 
                With tabella_riga

                    .id_riga = DataGridView1.Item(0, i).Value
                    .fk_testata = info_testata.id_testata
                    .anno = info_testata.anno
                    .codice_articolo = DataGridView1.Item(1, i).Value
                    .barcode = DataGridView1.Item(2, i).Value
                    .codice_lotto = DataGridView1.Item(3, i).Value
                    .fk_lotto_confezionato = DataGridView1.Item(4, i).Value
                    .descrizione_imballo = DataGridView1.Item(5, i).Value
                    .fk_imballo = DataGridView1.Item(6, i).Value
                    .descrizione_recipiente = DataGridView1.Item(7, i).Value
                    .fk_recipiente = DataGridView1.Item(8, i).Value
                    .descrizione_articolo = DataGridView1.Item(9, i).Value
                    .um = DataGridView1.Item(10, i).Value
                    .fk_articolo = DataGridView1.Item(11, i).Value
                    .fkregistro = DataGridView1.Item(12, i).Value
                    .annata = DataGridView1.Item(13, i).Value
                    .pedane = DataGridView1.Item(14, i).Value
                    .colli1 = DataGridView1.Item(15, i).Value
                    .colli = DataGridView1.Item(16, i).Value
                    .peso_lordo = DataGridView1.Item(17, i).Value
                    .peso_netto = DataGridView1.Item(18, i).Value
                    .prezzo_netto = DataGridView1.Item(19, i).Value
                    .prezzo_ivato = DataGridView1.Item(20, i).Value
                    .sconto = DataGridView1.Item(21, i).Value
                    .importo_netto = DataGridView1.Item(22, i).Value
                    .codice_iva = DataGridView1.Item(23, i).Value
                    .fk_iva = DataGridView1.Item(24, i).Value
                    .iva = DataGridView1.Item(25, i).Value
                    .descrizione_iva = DataGridView1.Item(26, i).Value
                    .imposta = DataGridView1.Item(27, i).Value
                    .note = DataGridView1.Item(28, i).Value
                    ' The nomenclature code comes from the header's fk_registro, not from the row
                    ' grid.
                    .codice_nomeclatore = info_testata.fk_registro
                    .fk_nomeclatore = DataGridView1.Item(30, i).Value
                    .conteggio_acolli = DataGridView1.Item(31, i).Value
                    .prezzo_acquisto = DataGridView1.Item(32, i).Value
                    .prezzo_ordine = DataGridView1.Item(33, i).Value
                    .utile_rigo = DataGridView1.Item(34, i).Value
                    .utile_percentuale = DataGridView1.Item(35, i).Value
                    .note_rigo = DataGridView1.Item(36, i).Value
                    .importo_netto_acquisto = DataGridView1.Item(37, i).Value
                    .peso_netto_cassetta = DataGridView1.Item(38, i).Value
                    .peso_lordo_cassetta = DataGridView1.Item(39, i).Value

                    ' A position or trailer plate set on the header overrides the per-row value;
                    ' the row cell is used only when the header field is empty.
                    If info_testata.posizione <> "" Then
                        .posizione = info_testata.posizione
                    Else
                        .posizione = DataGridView1.Item(40, i).Value
                    End If

                    If info_testata.targa_rimorchio <> "" Then
                        .targa = info_testata.targa_rimorchio
                    Else

                        .targa = DataGridView1.Item(41, i).Value
                    End If

                    .testata_ddt = DataGridView1.Item(42, i).Value
                    .rigo_ddt = DataGridView1.Item(43, i).Value
                    .anno_ddt = DataGridView1.Item(44, i).Value
                    .id_lotto_recipiente = DataGridView1.Item(45, i).Value
                    .fk_pedana = DataGridView1.Item(47, i).Value
                    .colore = DataGridView1.Item(49, i).Value
                    .taglie = DataGridView1.Item(50, i).Value

                    .confezionato = DataGridView1.Item(51, i).Value
                    .fk_sottoimballo = DataGridView1.Item(52, i).Value
                    .lottorec = DataGridView1.Item(53, i).Value

                End With


                'qua scelgo se inserire o modificare 
                If flag_nuoevo_rigo_rigo_documento = True Then

                    'qua lo inserisco solo in questo caso 
                    If manager.esegui_transazione_inserisci_rigo(tabella_riga) = False Then

                        manager.annulla_transazione()

                        manager.chiudi_connessione()

                        messaggio()

                        anomalie = True

                        ' Exit For leaves the row loop after the rollback has already run; the
                        ' anomalie check after the loop then ends the method.
                        Exit For

                    End If
                Else

                    'in coso contrario lo modifico 
                    If manager.esegui_transazione_aggiorna_rigo(tabella_riga) = False Then


                        manager.annulla_transazione()

                        manager.chiudi_connessione()

                        messaggio()

                        anomalie = True

                        Exit For
                    End If

                End If

                ' A warehouse movement is saved when the type moves stock, the row is not a note,
                ' the header does not block warehouse deletion, and the row has either an article
                ' or a package (fk_imballo) above 0.
                Dim flag_salva_aziona_magazzino As Boolean
                flag_salva_aziona_magazzino = False
                If info_tipodoc.magazzino = True And tabella_riga.fk_articolo > 0 And tabella_riga.note = False And info_testata.blocca_eliminazione_magazzino = False Then
                    flag_salva_aziona_magazzino = True
                End If

                If info_tipodoc.magazzino = True And tabella_riga.fk_imballo > 0 And tabella_riga.note = False And info_testata.blocca_eliminazione_magazzino = False Then
                    flag_salva_aziona_magazzino = True
                End If

                If flag_salva_aziona_magazzino = True Then


                    Dim flag_presenza_note As Boolean
                    flag_presenza_note = DataGridView1.Item(28, i).Value


                    'qua carico la nuova tabella 
                    tabella_movimenti_magazzino_rigo_articolo = New tabella_movimenti_magazzino

                    ' id_magazzino starts at 0 and is replaced with a counter value only on the
                    ' insert path; the update path sends 0 together with the row and header keys
                    ' set here.
                    With tabella_movimenti_magazzino_rigo_articolo

                        .id_magazzino = 0
                        .data_documento = info_testata.data_documento
                        .data_operazione = info_testata.data_operazione
                        .anno = info_testata.anno

                        .fk_rigo_documento = tabella_riga.id_riga
                        .fk_testata_documento = info_testata.id_testata
                        .fk_tipodocumento = info_testata.fk_tipodoc
                        .fk_anagrafica = info_testata.fk_anagrafica
                        .fkfondo = info_testata.fk_fondo_provenienza
                        .disattiva_controllo_giacenza_articoli = infazz.disattiva_controllo_giacenze

                        ' numero_documento gets "/" plus the letter when one is set. Example: 15
                        ' and B give "15/B".
                        .numero_documento = info_testata.numero_documento
                        If info_testata.lettera <> "" Then
                            .numero_documento = info_testata.numero_documento & "/" & info_testata.lettera
                        End If

                        .fk_articolo = tabella_riga.fk_articolo
                        .fk_registro = tabella_riga.fkregistro
                        .lottorecipiente = tabella_riga.lottorec
                        .um = tabella_riga.um

                        ' Quantities come from the row's net weight and package count, placed
                        ' under carico or scarico according to the type flags, with the other side
                        ' set to 0. If both flags were true, scarico would win because its block
                        ' runs last.
                        If info_tipodoc.carico = True Then
                            .carico = tabella_riga.peso_netto
                            .colli_carico = tabella_riga.colli
                            .scarico = 0
                            .colli_scarico = 0
                        End If

                        If info_tipodoc.scarico = True Then
                            .scarico = tabella_riga.peso_netto
                            .colli_scarico = tabella_riga.colli

                            .carico = 0
                            .colli_carico = 0
                        End If


                        'qua faccio il flip del carco e scarico 
                        If info_tipodoc.id_tipodocumento = 8 Or info_tipodoc.negativo = True Then
                            If tabella_movimenti_magazzino_rigo_articolo.carico > 0 Then
                                tabella_movimenti_magazzino_rigo_articolo.carico = tabella_movimenti_magazzino_rigo_articolo.carico * -1
                            End If
                            If tabella_movimenti_magazzino_rigo_articolo.scarico > 0 Then
                                tabella_movimenti_magazzino_rigo_articolo.scarico = tabella_movimenti_magazzino_rigo_articolo.scarico * -1
                            End If
                            If tabella_movimenti_magazzino_rigo_articolo.colli_carico > 0 Then
                                tabella_movimenti_magazzino_rigo_articolo.colli_carico = tabella_movimenti_magazzino_rigo_articolo.colli_carico * -1
                            End If
                            If tabella_movimenti_magazzino_rigo_articolo.colli_scarico > 0 Then
                                tabella_movimenti_magazzino_rigo_articolo.colli_scarico = tabella_movimenti_magazzino_rigo_articolo.colli_scarico * -1
                            End If


                        End If


                        .prezzo_netto = tabella_riga.prezzo_netto
                        .iva = tabella_riga.iva

                        Dim numero_doc As String

                        If info_testata.lettera <> "" Then
                            numero_doc = info_testata.numero_documento & "/" & info_testata.lettera
                        Else
                            numero_doc = info_testata.numero_documento
                        End If

                        'qua carico le informazioni
                        .causale_documento = info_tipodoc.descrizione_documento & " N.° " & numero_doc & " del " & info_testata.data_documento

                        .fk_listino = info_testata.fk_listino
                        .fk_magazzino = info_testata.fk_magazzino
                        .codice_lotto = tabella_riga.codice_lotto
                        .fk_recipiente = tabella_riga.fk_recipiente
                        .annata = tabella_riga.annata
                        .fk_nomeclatore = info_testata.fk_registro


                        .fk_lotto_confezionato = tabella_riga.fk_lotto_confezionato
                        ' The invoiced and paid flags of each movement follow the checkboxes on
                        ' the form, not the header fields.
                        .fatturato = chkevaso.Checked
                        .pagato = chkpgm.Checked

                        .fkimballo = tabella_riga.fk_imballo
                        .fk_iva = tabella_riga.fk_iva
                        .pedane = tabella_riga.pedane
                        .colli_totali = tabella_riga.colli
                        'carico qua i campi della testata la destinazione della merce

                        If info_testata.posizione <> "" Then
                            .posizione = info_testata.posizione
                        Else
                            .posizione = tabella_riga.posizione
                        End If

                        If info_testata.targa_rimorchio <> "" Then
                            .targa = info_testata.targa_rimorchio
                        Else

                            .targa = tabella_riga.targa
                        End If

                        .idlottorec = tabella_riga.id_lotto_recipiente

                        ' The destination is stored on the movement only when txtdest has text;
                        ' otherwise annotazioni is cleared, so an earlier destination is not kept.
                        If txtdest.Text <> "" Then
                            .annotazioni = "Destinazione: " & txtdest.Text
                        Else
                            .annotazioni = ""
                        End If
                        .colore = tabella_riga.colore
                        .taglia = tabella_riga.taglie
                        .barcode = tabella_riga.barcode
                        .confezionato = tabella_riga.confezionato
                        .fk_sottoimballo = tabella_riga.fk_sottoimballo

                    End With


                    'qui inserisco o modifico il record del movimento
                    If flag_nuoevo_rigo_rigo_documento = True Then
                        'qui inserisco il nuovo record

                        manager_movimenti_magazzino = New manager_tabella_movimenti_magazzino(stringa_di_connesione)

                        'carico queste informazioni 
                        tabella_movimenti_magazzino_rigo_articolo.id_magazzino = manager_movimenti_magazzino.contatore_record(info_testata.anno)

                        manager_movimenti_magazzino = Nothing

                        'qua devo ricariocare il nuovo numeo 
                        'qua carico l'unmero operazione 
                        If flag_primo = False Then
                            manager_movimenti_magazzino = New manager_tabella_movimenti_magazzino(stringa_di_connesione)

                            NUMERO_OPERAZIONE = manager_movimenti_magazzino.contatore_numero_operazione(tabella_movimenti_magazzino_rigo_articolo.anno)
                            manager_movimenti_magazzino = Nothing
                            flag_primo = True

                        Else
                            NUMERO_OPERAZIONE = NUMERO_OPERAZIONE + 1

                        End If

                        tabella_movimenti_magazzino_rigo_articolo.numero_operazione = NUMERO_OPERAZIONE

                        ' A failure rolls back everything written so far in this save, including
                        ' the header and the earlier rows.
                        If manager.esegui_transazione_inserisci_magazzino(tabella_movimenti_magazzino_rigo_articolo) = False Then


                            manager.annulla_transazione()

                            manager.chiudi_connessione()

                            messaggio()

                            anomalie = True

                            Exit For

                        End If

                    Else
                        'qui invece modifico pure il record

                        If manager.esegui_transazione_aggiorna_magazzino(tabella_movimenti_magazzino_rigo_articolo) = False Then

                            manager.annulla_transazione()

                            manager.chiudi_connessione()

                            messaggio()

                            anomalie = True

                            Exit For

                        End If

                    End If
                End If

            Next


            ' Set by any failed row or movement step; the rollback and close have already
            ' happened, so the method only needs to stop.
            If anomalie = True Then
                Exit Sub
            End If

            ' All payment entries of the document are deleted on every save, even for types
            ' without payments. The schedule is then rebuilt from dtgridpag, so saving again
            ' replaces entries instead of adding duplicates.
            If manager.esegui_transazione_elimina_pagamenti(info_testata) = False Then

                manager.annulla_transazione()

                manager.chiudi_connessione()

                messaggio()

                anomalie = True

                Exit Sub

            End If


            If info_tipodoc.pagamenti = True Then

                'mi salvo l'imballo relativo alla popsizione 
                'qui devo registrarmi il caso ma eseguo il primo rigo documento 
                Dim lista_pagamenti As New List(Of tabella_riepilogo_scadenza_pagamenti_documenti)
                ' Non-empty position cells (column 40) of the row grid are joined with "-" and
                ' stored on every payment entry. Example: cells A, empty, B give "A-B".
                Dim valore_pedana_new As String = ""

                For i As Integer = 0 To DataGridView1.RowCount - 1

                    'qua mi carico la pedana corrente di questo rigo 
                    If DataGridView1.Item(40, i).Value <> "" Then
                        If valore_pedana_new = "" Then
                            valore_pedana_new = DataGridView1.Item(40, i).Value
                        Else

                            valore_pedana_new = valore_pedana_new & "-" & DataGridView1.Item(40, i).Value

                        End If
                    End If

                Next

                'carico tutte le righe 
                For i As Integer = 0 To dtgridpag.RowCount - 1

                    'qua carico tutto le informazioni 
                    Dim tabella_pagamento_riga As New tabella_riepilogo_scadenza_pagamenti_documenti

                    ' Each payment entry gets its own id from a separate counter manager for the
                    ' document year before the list is written.
                    Dim manager_tabella_pagamento_riga As New manager_tabella_riepilogo_scadenza_pagamento_documenti(stringa_di_connesione)

                    'ricarico il  valore corrente dela contone 
                    tabella_pagamento_riga.id_riepilogo_scadenza = manager_tabella_pagamento_riga.contatore_record(info_testata.anno)

                    'LEVO 
                    manager_tabella_pagamento_riga = Nothing

                    'carico le informazione ulteriori 
                    tabella_pagamento_riga.fk_testata = info_testata.id_testata
                    tabella_pagamento_riga.anno = info_testata.anno
                    tabella_pagamento_riga.fk_idtipopagamento = info_testata.fk_pagamento
                    ' CDate requires the due-date cell to hold a date; the date of payment is
                    ' assigned as the cell holds it.
                    tabella_pagamento_riga.scadenza = CDate(dtgridpag.Item(1, i).Value)
                    tabella_pagamento_riga.data_incasso = dtgridpag.Item(2, i).Value

                    ' For load documents the amount is recorded as an outgoing payment (uscite),
                    ' and for all other types as an incoming one (entrate).
                    If info_tipodoc.carico = True Then

                        tabella_pagamento_riga.uscite = dtgridpag.Item(3, i).Value

                    Else
                        tabella_pagamento_riga.entrate = dtgridpag.Item(3, i).Value

                    End If

                    tabella_pagamento_riga.saldata = dtgridpag.Item(4, i).Value
                    tabella_pagamento_riga.modalita_pagamento = dtgridpag.Item(5, i).Value
                    tabella_pagamento_riga.risorsa = dtgridpag.Item(6, i).Value
                    tabella_pagamento_riga.annotazione = dtgridpag.Item(7, i).Value
                    ' A non-numeric resource key is stored as 0.
                    If IsNumeric(dtgridpag.Item(8, i).Value) = False Then
                        tabella_pagamento_riga.fkrisorsa = 0
                    Else
                        tabella_pagamento_riga.fkrisorsa = dtgridpag.Item(8, i).Value
                    End If

                    tabella_pagamento_riga.fk_soggetto = info_testata.fk_anagrafica
                    tabella_pagamento_riga.fkbanca = info_testata.fk_banca

                    ' When no row has a position, the header position text from txtpos is used.
                    If valore_pedana_new <> "" Then
                        tabella_pagamento_riga.posizione = valore_pedana_new
                    Else
                        tabella_pagamento_riga.posizione = txtpos.Text
                    End If

                    lista_pagamenti.Add(tabella_pagamento_riga)

                    tabella_pagamento_riga = Nothing

                Next


                ' An empty payment grid makes no call, so the document is left with no payment
                ' entries after the delete above.
                If lista_pagamenti.Count > 0 Then
                    If manager.esegui_transazione_pagamenti(lista_pagamenti) = False Then

                        manager.annulla_transazione()

                        manager.chiudi_connessione()

                        messaggio()

                        anomalie = True

                        Exit Sub

                    End If
                End If

                'mi restituisce gli elementi

                lista_pagamenti = Nothing


            End If
        End If

        ' Commits only when no step failed. Every failure path has already rolled back and closed
        ' the connection.
        If anomalie = False Then
            manager.conferma_transazione()
            manager.chiudi_connessione()
        End If

        manager = Nothing


        ' The plafon check runs after the commit, reading the document total back from the
        ' database for this id and year.
        If NUOVO_DOCUMENTO = True Then
            If chkdi.Checked = True Then


                Dim LETTURA As manager_tabella_testata_documenti
                Dim TOTALE_IMPOSTA_DESTINO As Double

                'carico il mansger di lettura della tabella
                LETTURA = New manager_tabella_testata_documenti(stringa_di_connesione)
                TOTALE_IMPOSTA_DESTINO = LETTURA.totale_fattura_dichintendo(info_testata.anno, info_testata.id_testata)

                LETTURA = Nothing

                'qui eseguo il controllo con il plafon se supera 
                If TOTALE_IMPOSTA_DESTINO > CONTATORE_PLAFON_DI_DICHIARAZIONE Then

                    MsgBox("Attenzione con questo documento è stato superato il limite della dichiarazione d'intendo.", MsgBoxStyle.Critical, "DrateZo")

                End If


            End If

        End If
        ' Reached only on paths that did not leave through an Exit Sub.
        Me.Cursor = Cursors.Default

    End Sub

#End Region

End Class
