' Opens a stored document header in the detail form and lets the user add rows to it from the
' keyboard. On load it refuses any document whose year differs from the current fiscal year.
' Otherwise it reads the company record and fills the lookup combos, then copies each header field
' into its control. It then loads the document rows, the payment schedule and the totals. Each
' combo loader runs before its combo's Text is set, so the stored description can match an item
' already in the list. Several loaders write defaults or a zero key back into info_testata, so the
' header object can change while the form only loads it.
Imports System.Data.SqlClient
Imports ixtelio
Imports Microsoft.Reporting.WinForms
Imports System.Data.OleDb
Imports System.Math
Partial Public Class view_dettagli_testata_documento
    Inherits Form

    ''' <summary>
    ''' Maps function keys to entry modes. F1 adds a row in plain mode and focuses the grid. F5 adds
    ''' a row with lots checked and focuses the barcode box. F6 only switches to variants mode and
    ''' adds no row. F7, F2, F3 and F4 open the sub-package, package, article and lot loaders, and
    ''' the last three return focus to the grid.
    ''' </summary>
    Private Sub view_dettagli_testata_documento_KeyDown(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.F1 Then
            chklotti.Checked = False
            chkvarianti.Checked = False
            DataGridView1.Rows.Add()
            ' After Rows.Add the last index is Count - 1, so with two existing rows the new row is
            ' index 2, and it is selected and made current at column 1.
            DataGridView1.Rows(DataGridView1.Rows.Count - 1).Selected = True
            DataGridView1.CurrentCell = DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(1)

            ' A fresh row gets False in column 28 so that cell holds a value rather than Nothing.
            DataGridView1(28, DataGridView1.CurrentCell.RowIndex).Value = False
            DataGridView1.Focus()

        End If

        If e.KeyCode = Keys.F7 Then
            carica_Sottoimballo()
        End If

        If e.KeyCode = Keys.F5 Then
            ' Same row setup as F1, but lots mode is on and focus goes to the barcode box, so the
            ' new row is meant to be filled by scanning.
            chklotti.Checked = True
            chkvarianti.Checked = False
            DataGridView1.Rows.Add()
            DataGridView1.Rows(DataGridView1.Rows.Count - 1).Selected = True
            DataGridView1.CurrentCell = DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(1)

            DataGridView1(28, DataGridView1.CurrentCell.RowIndex).Value = False
            txtbarcode.Focus()

        End If

        If e.KeyCode = Keys.F6 Then
            chklotti.Checked = False
            chkvarianti.Checked = True
            txtbarcode.Focus()
        End If

        If e.KeyCode = Keys.F2 Then
            carica_imballi()
            DataGridView1.Focus()
        End If

        If e.KeyCode = Keys.F3 Then
            carica_articoli()
            DataGridView1.Focus()
        End If

        If e.KeyCode = Keys.F4 Then
            carica_lotti()
            DataGridView1.Focus()
        End If
    End Sub

    Private Sub view_dettagli_testata_documento_Load(sender As Object, e As EventArgs)
        ' Dispose followed by Exit Sub means none of the loading below runs for a document from
        ' another year.
        If info_testata.anno <> My.Settings.anno_esercizio_incorso Then
            MsgBox("Attenzione non è possibile entrare nel documento" & vbNewLine &
                   "perchè l'anno di esercizio è diverso da quello in corso.", MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
            Exit Sub
        End If

        ' The company record with id 1 supplies the decimal places, the shipping notice and the
        ' default CMR text used further down.
        infazz.id_azienda = 1
        infazz = mngazz.dettagli_record(infazz)


        carica_codici_iva_cassa()

        Me.Font = New Font(Me.Font.FontFamily, My.Settings.dimensione_font)

        LinkLabel3.Text = My.Settings.dsscdoc

        ' An empty setting is replaced by "Sconto" and saved, so later loads find a value and skip
        ' this branch.
        If LinkLabel3.Text = "" Then
            LinkLabel3.Text = "Sconto"
            My.Settings.dsscdoc = "Sconto"
            My.Settings.Save()
            My.Settings.Reload()
        End If

        ' Columns 17 and 18 take quantity decimals and columns 19, 20, 32, 33 and 34 take price
        ' decimals. With decimali_qta = 3 the format is "N3", so 12.5 shows as 12.500.
        DataGridView1.Columns(17).DefaultCellStyle.Format = "N" & infazz.decimali_qta
        DataGridView1.Columns(18).DefaultCellStyle.Format = "N" & infazz.decimali_qta
        DataGridView1.Columns(19).DefaultCellStyle.Format = "N" & infazz.decimali
        DataGridView1.Columns(20).DefaultCellStyle.Format = "N" & infazz.decimali
        DataGridView1.Columns(32).DefaultCellStyle.Format = "N" & infazz.decimali
        DataGridView1.Columns(33).DefaultCellStyle.Format = "N" & infazz.decimali
        DataGridView1.Columns(34).DefaultCellStyle.Format = "N" & infazz.decimali


        carica_lettera()
        carica_colonne_righe()
        carica_agenti()
        txtanagrafica.Text = info_testata.denominazione
        carica_magazzini()
        carica_listini()
        cmblistino.Text = info_testata.descrizione_listino

        txttipodoc.Text = info_testata.descrizione_tipodoc
        txtdatadocumento.Text = info_testata.data_documento
        txtlettera.Text = info_testata.lettera
        txtnum.Text = info_testata.numero_documento
        Dim numdocddt As String

        ' The company shipping notice prefills the transshipment box. A non-empty trasbordo on the
        ' header overwrites it further down.
        If infazz.notifica_spedizione <> "" Then
            If txtlettera.Text <> "" Then
                numdocddt = txtnum.Text & "/" & txtlettera.Text
            Else
                numdocddt = txtnum.Text
            End If

            txttrasb.Text = infazz.notifica_spedizione

        End If

        cmblistamagazzini.Text = info_testata.descrizione_magazzino

        ' Aspect, reason, port and transport follow the same pattern. A key above 0 shows the
        ' stored description. Otherwise the table's default record is taken and its id and
        ' description are written back into info_testata. If no default exists, the key stays 0.
        carica_aspetto()
        If info_testata.fk_aspetto > 0 Then
            cmbaspetto.Text = info_testata.descrizione_aspetto
        Else
            Dim ta As New tabella_aspetto
            Dim mng As New manager_tabella_aspetto(stringa_di_connesione)
            ta = mng.record_predefinito
            If Not IsNothing(ta) Then
                info_testata.fk_aspetto = ta.id_aspetto
                info_testata.descrizione_aspetto = ta.descrizione_aspetto
                cmbaspetto.Text = info_testata.descrizione_aspetto
            End If

        End If

        carica_causali()
        If info_testata.fk_causale > 0 Then
            cmbcausale.Text = info_testata.denominazione_causale
        Else
            Dim tcau As New tabella_causali
            Dim mng As New manager_tabella_causali(stringa_di_connesione)
            tcau = mng.record_predefinito
            If Not IsNothing(tcau) Then
                info_testata.fk_causale = tcau.id_causale
                info_testata.denominazione_causale = tcau.descrizione_causale
                cmbcausale.Text = info_testata.denominazione_causale
            End If

        End If

        carica_porto()
        If info_testata.fk_porto > 0 Then
            cmbporto.Text = info_testata.descrizione_porto
        Else
            Dim tpor As New tabella_porto
            Dim mng As New manager_tabella_porto(stringa_di_connesione)
            tpor = mng.record_predefinito
            If Not IsNothing(tpor) Then
                info_testata.fk_porto = tpor.id_porto
                info_testata.descrizione_porto = tpor.descrizione_porto
                cmbporto.Text = info_testata.descrizione_porto
            End If

        End If

        carica_trasporto()
        If info_testata.fk_trasporto > 0 Then
            cmbtrasporto.Text = info_testata.descrizione_trasporto
        Else
            Dim tras As New tabella_trasporti
            Dim mng As New manager_tabella_trasporti(stringa_di_connesione)
            tras = mng.record_predefinito
            If Not IsNothing(tras) Then
                info_testata.fk_trasporto = tras.id_trasporto
                info_testata.descrizione_trasporto = tras.descrizione_trasporto
                cmbtrasporto.Text = info_testata.descrizione_trasporto
            End If

        End If
        ' The bank is picked by text only. If the stored name matches no item, the combo shows
        ' just the text.
        carica_banche()
        cmbbanca.Text = info_testata.denominazione_banca
        txtallegato.Text = info_testata.pathallegatofile

        txtcolli.Text = info_testata.totale_colli
        txtpeso.Text = info_testata.totale_peso
        txtdataora.Text = info_testata.data_ora
        txttrasportatore.Text = info_testata.dati_trasportatore
        txtrimorchio.Text = info_testata.targa_rimorchio
        txtmot.Text = info_testata.targa_motrice
        chkpgm.Checked = info_testata.pagato
        chkevaso.Checked = info_testata.allega
        txtpos.Text = info_testata.posizione
        chknoimballi.Checked = info_testata.no_stampa_imballi

        chknolotti.Checked = info_testata.no_stampa_lotti

        txtimpbollo.Text = info_testata.bolli
        chkcescomm.Checked = info_testata.cessione_committente
        txttrasp2.Text = info_testata.trasportatore2
        txtluogopartz.Text = info_testata.luogo_di_partenza
        cmbesigibilita.Text = info_testata.esigibilita_iva

        ' This runs after the company notice, so the document's own transshipment text takes
        ' priority over it.
        If info_testata.trasbordo <> "" Then
            txttrasb.Text = info_testata.trasbordo

        End If

        chkdi.Checked = info_testata.usa_di
        ' Document type 13 forces the paid box on, whatever the stored pagato flag is.
        If info_testata.fk_tipodoc = 13 Then
            chkpgm.Checked = True
        End If

        carica_tipi_pagamenti()
        cmbpagamenti.Text = info_testata.descrizione_tipo_pagamento
        txtannotazionedoc.Text = info_testata.annotazione_documento

        txtannotazioneanagrafica.Text = info_testata.annotazione_anagrafica
        ' The document type record loaded here decides two things: the sign column used for the
        ' payment schedule below, and which price column is visible at the end.
        info_tipodoc.id_tipodocumento = info_testata.fk_tipodoc
        info_tipodoc = mng_tipodoc.dettagli_record(info_tipodoc)

        txtagente.Text = info_testata.denominazione_agente


        txtdenominazione.Text = info_testata.denominazione
        txtindirizzo.Text = info_testata.indirizzo
        txtcap.Text = info_testata.cap
        txtcitta.Text = info_testata.citta
        txtprov.Text = info_testata.prov
        txtpiva.Text = info_testata.partita_iva
        txtcodfisc.Text = info_testata.codice_fiscale
        txtdendest.Text = info_testata.denominazione_dest
        txtinddest.Text = info_testata.indirizzo_dest
        txtcapdest.Text = info_testata.cap_dest
        txtcittadest.Text = info_testata.citta_dest
        txtprovdest.Text = info_testata.prov_dest
        txtpedanedate.Text = info_testata.pedane_date
        txtpedanerese.Text = info_testata.pedane_rese
        txtdsfondo.Text = info_testata.descrizione_fondo

        ' Rows are loaded only after the header controls are filled. carica_righe clears the grid
        ' first, so calling it again does not duplicate rows.
        carica_righe()
        txtdataprot.Text = info_testata.data_protocollo
        txtnumprot.Text = info_testata.id_protocollo


        Dim tscad As New tabella_riepilogo_scadenza_pagamenti_documenti
        Dim listascad As New List(Of tabella_riepilogo_scadenza_pagamenti_documenti)

        Dim mng_tscad As New manager_tabella_riepilogo_scadenza_pagamento_documenti(stringa_di_connesione)
        tscad.fk_testata = info_testata.id_testata
        tscad.anno = info_testata.anno



        ' The schedule is filtered by header id and year, the same pair used for the rows.
        listascad = mng_tscad.elenco_record(Nothing, Nothing, tscad, manager_tabella_riepilogo_scadenza_pagamento_documenti.voci.fatture, False)


        If Not IsNothing(listascad) Then

            ' tot is declared outside the loop and only reassigned when the document type has
            ' scarico or carico. If the type has neither, each row shows the previous row's
            ' amount, or 0 on the first row. If it has both, uscite wins because it is assigned
            ' second.
            Dim tot As Double
            For t = 0 To listascad.Count - 1
                If info_tipodoc.scarico Then
                    tot = listascad(t).entrate
                End If

                If info_tipodoc.carico Then
                    tot = listascad(t).uscite
                End If


                ' The values are passed by position, so their order must match the payment grid's
                ' column order.
                dtgridpag.Rows.Add(listascad(t).id_riepilogo_scadenza, listascad(t).scadenza, listascad(t).data_incasso, tot, listascad(t).saldata, listascad(t).modalita_pagamento, listascad(t).risorsa, listascad(t).annotazione, listascad(t).fkrisorsa)

            Next


        End If

        txttotimponibile.Text = info_testata.totale_imponibile.ToString("N2")

        ' The invoice discount box always starts at 0 instead of a stored value.
        txtsconto_fattura.Text = 0
        txttotale_iva.Text = info_testata.totale_iva.ToString("N2")

        txttotale.Text = info_testata.totale.ToString("N2")
        txttotacq.Text = info_testata.totale_acquisto.ToString("N2")
        ' abbuono may hold non-numeric text. "12.5" is reformatted to 12.50, while other text is
        ' shown as it is.
        If IsNumeric(info_testata.abbuono) Then
            txtabbuono.Text = CDbl(info_testata.abbuono).ToString("N2")
        Else
            txtabbuono.Text = info_testata.abbuono.ToString
        End If

        chkscimp.Checked = info_testata.sconto_importo
        txtritacc.Text = info_testata.ritenuta_acconto
        txtritena.Text = info_testata.ritenuta_enasarco.ToString("N2")

        txttotale_documento.Text = info_testata.totale_documento.ToString("N2")

        ' The operation date keeps only day, month, year, hour and minute.
        txtdtop.Text = info_testata.data_operazione.ToString("dd/MM/yyyy HH:mm")


        txttotsc.Text = info_testata.totale_sconto.ToString("N2")
        txttotrtacc.Text = info_testata.totale_ritenuta_acconto.ToString("N2")

        txtutile.Text = info_testata.utile.ToString("N2")
        txtutileperc.Text = info_testata.utile_in_percentuale.ToString("N2")
        ' The document type's usa_prezzo_ivato setting fills this box. The box then decides at the
        ' end whether column 19 or column 20 is visible.
        chkpziv.Checked = info_tipodoc.usa_prezzo_ivato
        txtdest.Text = info_testata.nazione_destinazione
        Label49.Visible = True
        txtritacc.Visible = True
        Label50.Visible = True
        txtritena.Visible = True
        ToolStriptxtriford.Text = info_testata.rifordine

        totacqlistino.Text = info_testata.totale_acquisto_listino.ToString("N2")
        txtutilelist.Text = info_testata.utile_listino.ToString("N2")
        txtutileperclist.Text = info_testata.utile_percentuale_listino.ToString("N2")


        carica_articoli_manacanti()

        carica_destinazioni()

        txtannotazionecontratto.Text = info_testata.annotazione_per_contratto
        chkstampariferimenti.Checked = info_testata.stampa_riferimenti_ddt


        ' An existing document shows its own CMR text, while a new one starts from the company
        ' default.
        If nuovo1 = False Then
            txtcmr.Text = info_testata.descrizione_cmr
        Else
            txtcmr.Text = infazz.descrizione_cmr
        End If
        cmbtiporitenuta.Text = info_testata.tipo_ritenuta
        txtpercimprit.Text = info_testata.percentuale_calcolo_aliquota_ritenuta
        txtpercritsuimp.Text = info_testata.percentuale_imponibile_ritenuta
        cmbcauspagrit.Text = info_testata.codice_causale_pagamento_ritenuta

        cmbtipocassa.Text = info_testata.tipo_cassa
        txtpercaliqcassa.Text = info_testata.percentuale_cassa
        txtfkivacassa.Text = info_testata.fk_ivacassa
        txtcodiceivacassa.Text = info_testata.codiva_cassa

        txtrifamministrativo.Text = info_testata.rif_normativo_cassa
        ' The second check overrides the first. Code "X" with reference "R" shows "X - R", and
        ' code "X" with no reference shows "X".
        If info_testata.codiva_cassa <> "" Then
            cmbaliquotacassa.Text = info_testata.codiva_cassa
        End If

        If info_testata.rif_normativo_cassa <> "" Then
            cmbaliquotacassa.Text = info_testata.codiva_cassa & " - " & info_testata.rif_normativo_cassa
        End If


        txtivacassa.Text = info_testata.percentuale_iva_cassa
        txtpercenasarco.Text = info_testata.percentuale_enasarco

        txttotaleenasarco.Text = info_testata.totale_enasarco.ToString("N2")
        txtcontatti.Text = info_testata.contatti_telefonici
        txtfilefe.Text = info_testata.pathallegatofilefe

        ' CDate parses the text just set from data_documento, and throws if that text is not a
        ' valid date.
        carica_opportunita(CDate(txtdatadocumento.Text))

        ' Only one price column is shown: the VAT-inclusive price (20) when the box is checked,
        ' otherwise the net price (19).
        If chkpziv.Checked = True Then
            DataGridView1.Columns(19).Visible = False
            DataGridView1.Columns(20).Visible = True
        Else
            DataGridView1.Columns(20).Visible = False
            DataGridView1.Columns(19).Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the rows grid from the stored rows of the current header, matched by year and
    ''' header id. It then runs the colour and delivery-note loaders, which work on the rows already
    ''' in the grid.
    ''' </summary>
    Private Sub carica_righe()

        DataGridView1.Rows.Clear()
        Dim tr As tabella_righe_documenti
        Dim listarighe As New List(Of tabella_righe_documenti)
        Dim mng As New manager_tabella_righe_documenti(stringa_di_connesione)
        tr = New tabella_righe_documenti


        tr.anno = info_testata.anno
        tr.fk_testata = info_testata.id_testata

        listarighe = mng.elenco_record(tr)
        If Not IsNothing(listarighe) Then

            For i = 0 To listarighe.Count - 1
                ' Values are positional and must follow the grid's column order. For example,
                ' index 19 is prezzo_netto and 20 is prezzo_ivato, which Load formats and toggles.
                ' Index 46 always receives an empty string.
                DataGridView1.Rows.Add(listarighe(i).id_riga, listarighe(i).codice_articolo, listarighe(i).barcode, listarighe(i).codice_lotto, listarighe(i).fk_lotto_confezionato, listarighe(i).descrizione_imballo, listarighe(i).fk_imballo, listarighe(i).descrizione_recipiente, listarighe(i).fk_recipiente, listarighe(i).descrizione_articolo, listarighe(i).um, listarighe(i).fk_articolo, listarighe(i).fkregistro, listarighe(i).annata, listarighe(i).pedane, listarighe(i).colli1, listarighe(i).colli, listarighe(i).peso_lordo, listarighe(i).peso_netto, listarighe(i).prezzo_netto, listarighe(i).prezzo_ivato, listarighe(i).sconto, listarighe(i).importo_netto, listarighe(i).codice_iva, listarighe(i).fk_iva, listarighe(i).iva, listarighe(i).descrizione_iva, listarighe(i).imposta, listarighe(i).note, listarighe(i).codice_nomeclatore, listarighe(i).fk_nomeclatore, listarighe(i).conteggio_acolli, listarighe(i).prezzo_acquisto, listarighe(i).prezzo_ordine, listarighe(i).utile_rigo, listarighe(i).utile_percentuale, listarighe(i).note_rigo, listarighe(i).importo_netto_acquisto, listarighe(i).peso_netto_cassetta, listarighe(i).peso_lordo_cassetta, listarighe(i).posizione, listarighe(i).targa, listarighe(i).testata_ddt, listarighe(i).rigo_ddt, listarighe(i).anno_ddt, listarighe(i).id_lotto_recipiente, "", listarighe(i).fk_pedana, listarighe(i).descrizione_pedana, listarighe(i).colore, listarighe(i).taglie, listarighe(i).confezionato, listarighe(i).fk_sottoimballo, listarighe(i).lottorec)

            Next

        End If

        ' These two calls follow the fill on purpose: both run only after every stored row is in
        ' the grid.
        ricarica_per_colore()

        carica_ddt()

    End Sub

    ''' <summary>
    ''' Fills the payment combo. A failure clears the items and also resets the header's payment
    ''' key.
    ''' </summary>
    Private Sub carica_tipi_pagamenti()
        Try

            cmbpagamenti.Items.Clear()
            Dim Mngpagamenti As New manager_tabella_tipi_pagamenti(stringa_di_connesione)
            Dim elencopagamenti As New List(Of tabella_tipi_pagamenti)
            elencopagamenti = Mngpagamenti.elenco_record
            If Not IsNothing(elencopagamenti) Then
                ' DisplayMember is resolved by property name on the anonymous items, so the name
                ' here must match the property in New With exactly.
                cmbpagamenti.DisplayMember = "descrizione_pagamento"
                ' The blank item with value 0 comes first, so the list always offers a "no
                ' payment" choice. For example, three payment types give four items.
                cmbpagamenti.Items.Add(New With {.descrizione_pagamento = "", .value = 0})
                For i = 0 To elencopagamenti.Count - 1
                    cmbpagamenti.Items.Add(New With {.descrizione_pagamento = elencopagamenti(i).descrizione_pagamento, .value = elencopagamenti(i).id_pagamento})
                Next
            Else
                ' A null list leaves the combo empty and sets the payment key to 0, so the header
                ' does not keep a key the combo cannot show.
                info_testata.fk_pagamento = 0
            End If

        Catch ex As Exception
            ' The bank loader clears its list silently; the other loaders show the error.
            MsgBox(ex.Message)
            cmbpagamenti.Items.Clear()
            info_testata.fk_pagamento = 0

        End Try

    End Sub

    ''' <summary>
    ''' Fills the bank combo with a blank item of value 0 followed by one item per bank, holding its
    ''' description and id.
    ''' </summary>
    Private Sub carica_banche()
        Try
            cmbbanca.Items.Clear()
            Dim Mngbanca As New manager_tabella_banca(stringa_di_connesione)
            Dim elencobanca As New List(Of tabella_banche)
            If Not IsNothing(Mngbanca) Then
                elencobanca = Mngbanca.elenco_record
                cmbbanca.DisplayMember = "descrizione_banca"
                cmbbanca.Items.Add(New With {.descrizione_banca = "", .value = 0})

                ' elenco_record's result is used without a null check. Any exception it raises
                ' goes to the Catch below, which clears the combo and zeroes the bank key.
                For i = 0 To elencobanca.Count - 1
                    cmbbanca.Items.Add(New With {.descrizione_banca = elencobanca(i).descrizione_banca, .value = elencobanca(i).id_banca})

                Next
            Else
                info_testata.fk_banca = 0
            End If

        Catch ex As Exception
            cmbbanca.Items.Clear()
            info_testata.fk_banca = 0
        End Try

    End Sub

    ''' <summary>
    ''' Fills the price list combo; a missing list leaves the document with price list
    ''' key 0.
    ''' </summary>
    Private Sub carica_listini()
        ' Same shape as the payment loader, but on an exception it only clears the combo and
        ' leaves fk_listino as it was.
        Try

            cmblistino.Items.Clear()
            Dim Mnglistvendite As New manager_tabella_listinovendite(stringa_di_connesione)
            Dim elencolist As New List(Of tabella_listino_vendite)
            elencolist = Mnglistvendite.elenco_record
            If Not IsNothing(elencolist) Then
                cmblistino.DisplayMember = "descrizione_listino"
                ' As in the other loaders, the blank entry at index 0 has value 0, so each stored
                ' id lines up with a list entry shifted by one position.
                cmblistino.Items.Add(New With {.descrizione_listino = "", .value = 0})
                For i = 0 To elencolist.Count - 1
                    cmblistino.Items.Add(New With {.descrizione_listino = elencolist(i).descrizione_listino, .value = elencolist(i).id_listino})
                Next
            Else
                info_testata.fk_listino = 0
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            cmblistino.Items.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Fills the reason combo with a blank item of value 0 first; a missing list resets the reason key
    ''' to 0.
    ''' </summary>
    Private Sub carica_causali()
        ' Here an exception clears the combo but leaves fk_causale unchanged. When no key is
        ' stored, Load then falls back to the default reason record.
        Try
            cmbcausale.Items.Clear()
            Dim mng As New manager_tabella_causali(stringa_di_connesione)
            Dim lstcausali As New List(Of tabella_causali)
            lstcausali = mng.elenco_record
            If Not IsNothing(lstcausali) Then

                cmbcausale.DisplayMember = "descrizione_causale"
                cmbcausale.Items.Add(New With {.descrizione_causale = "", .value = 0})
                For i = 0 To lstcausali.Count - 1
                    cmbcausale.Items.Add(New With {.descrizione_causale = lstcausali(i).descrizione_causale, .value = lstcausali(i).id_causale})
                Next
            Else
                info_testata.fk_causale = 0
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            cmbcausale.Items.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Fills the port combo with a blank item of value 0 first; a missing list resets the port key to 0.
    ''' </summary>
    Private Sub carica_porto()
        ' Here an exception shows the message and clears the combo, but fk_porto keeps its value.
        ' Only a null list sets it to 0.
        Try
            cmbporto.Items.Clear()
            Dim mng As New manager_tabella_porto(stringa_di_connesione)
            Dim lstporto As New List(Of tabella_porto)
            lstporto = mng.elenco_record
            If Not IsNothing(lstporto) Then

                cmbporto.DisplayMember = "descrizione_porto"
                cmbporto.Items.Add(New With {.descrizione_porto = "", .value = 0})
                ' Each item carries the port's description for display and its id as value, read
                ' from the same record.
                For i = 0 To lstporto.Count - 1
                    cmbporto.Items.Add(New With {.descrizione_porto = lstporto(i).descrizione_porto, .value = lstporto(i).id_porto})
                Next
            Else

                info_testata.fk_porto = 0

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            cmbporto.Items.Clear()
        End Try
    End Sub
End Class
