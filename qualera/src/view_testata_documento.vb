' Collects the header of a new document (document type, stock register entry, customer,
' destination address, agent, order reference and pallet weight), saves it, then opens the detail
' form for that document. Load fills the type, register and agent combos and sets the default
' warehouse and agent. Selection handlers and lookup dialogs then write foreign keys into the
' shared infotestata record, while text boxes hold the descriptive fields. Saving copies the text
' boxes into infotestata, assigns the next header id and, unless numbering is off for the type,
' the next document number. It then inserts the record and writes the advanced counter back to the
' type table. Combo items are anonymous objects whose Value member carries the record id read back
' on selection.
Imports ixtelio
Public Class view_testata_documento
    ''' <summary>
    ''' Header record built up across handlers: each selection writes a foreign key here, and
    ''' btnsalva_Click fills the remaining fields and inserts it.
    ''' </summary>
    Dim infotestata As New tabella_testata_documenti
    ''' <summary>
    ''' Document type last chosen in cmbtipodoc. Its attiva and passiva flags are copied into the
    ''' header on save, so they keep the values of a new tabella_tipo_documenti until a type is
    ''' selected in the combo.
    ''' </summary>
    Dim infotipodoc As New tabella_tipo_documenti
    ''' <summary>
    ''' Backing field for id_causale_magazzino, which Load reads as the initial register key.
    ''' </summary>
    Dim pidcaaus As Integer
    ''' <summary>
    ''' Set by the caller before the form loads; Load shows it in txtnom.
    ''' </summary>
    Public Property descrizione_causale As String
        Get
            Return pdscaus
        End Get
        Set(value As String)
            pdscaus = value
        End Set
    End Property
    Dim pdscaus As String
    ''' <summary>
    ''' Must be set before Load, which copies it into infotestata.fk_registro. A later type choice,
    ''' nomenclature pick or register selection can overwrite that key.
    ''' </summary>
    Public Property id_causale_magazzino As Integer
        Get
            Return pidcaaus
        End Get
        Set(value As Integer)
            pidcaaus = value
        End Set
    End Property

    ''' <summary>
    ''' Refills the agent combo with a blank first entry (Value 0) followed by every agent, so
    ''' choosing the blank item sets fk_agente to 0 in cmbagente_SelectionChangeCommitted. Any
    ''' exception empties the combo and clears the agent name and key in the header.
    ''' </summary>
    Private Sub carica_agenti()
        Try
            cmbagente.Items.Clear()
            Dim tb_agenti As New manager_tabella_agenti(stringa_di_connesione)
            Dim lista_agenti As New List(Of tabella_agenti)
            If Not IsNothing(lista_agenti) Then
                lista_agenti = tb_agenti.elenco_record
                cmbagente.DisplayMember = "denominazione_agente"
                cmbagente.Items.Add(New With {.denominazione_agente = "", .Value = 0})
                For x = 0 To lista_agenti.Count - 1
                    cmbagente.Items.Add(New With {.denominazione_agente = lista_agenti(x).denominazione_agente,
                                                  .Value = lista_agenti(x).id_gente})
                Next
            Else
                infotestata.denominazione_agente = ""
                infotestata.fk_agente = 0
            End If
        Catch ex As Exception
            cmbagente.Items.Clear()
            infotestata.denominazione_agente = ""
            infotestata.fk_agente = 0
        End Try
    End Sub

    ''' <summary>
    ''' Order matters: the combos are filled before carica_agente_predefinito sets cmbagente.Text.
    ''' fk_registro is taken from id_causale_magazzino only after carica_registro_movimenti, whose
    ''' failure path resets it to 0.
    ''' </summary>
    Private Sub view_testata_documento_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Font size comes from the user settings, so every control inheriting the form font scales
        ' with it.
        Font = New Font(Font.FontFamily, My.Settings.dimensione_font)
        carica_tipo_documenti()
        carica_registro_movimenti()
        carica_magazzino_predefinito()
        carica_agenti()
        Dim infoaziende As New tabella_azienda
        Dim tbaziende As New manager_tabella_azienda(stringa_di_connesione)
        ' Reads the company record with id 1; its pallet weight becomes the default in txtpspd,
        ' which btnsalva_Click later parses.
        infoaziende.id_azienda = 1
        infoaziende = tbaziende.dettagli_record(infoaziende)
        txtpspd.Text = infoaziende.peso_pedane
        txtnom.Text = descrizione_causale
        infotestata.fk_registro = id_causale_magazzino
        ' Runs last so the default agent replaces whatever the combo shows. A customer picked
        ' later can still replace it when that customer has an agent.
        carica_agente_predefinito()
    End Sub

    ''' <summary>
    ''' When no default agent is found, the header keeps its current fk_agente and the combo text is
    ''' left as it is.
    ''' </summary>
    Private Sub carica_agente_predefinito()
        Dim info As New tabella_agenti
        Dim tb As New manager_tabella_agenti(stringa_di_connesione)
        info = tb.record_predefinito
        If Not IsNothing(info) Then
            cmbagente.Text = info.denominazione_agente
            infotestata.fk_agente = info.id_gente
        End If
    End Sub

    ''' <summary>
    ''' Clears the customer key and every customer and destination text box. It leaves cmbindagg's
    ''' item list and the agent untouched, so callers that switch customer rebuild the address list
    ''' themselves.
    ''' </summary>
    Private Sub azzera_campi_anagrafica()
        infotestata.fk_anagrafica = 0
        txtcodice.Text = ""
        txtdenominazione.Text = ""
        txtindirizzo.Text = ""
        txtcap.Text = ""
        txtcitta.Text = ""
        txtprov.Text = ""
        txtpiva.Text = ""
        txtcodfisc.Text = ""
        cmbindagg.Text = ""
        txtdendest.Text = ""
        txtinddest.Text = ""
        txtcapdest.Text = ""
        txtcittadest.Text = ""
        txtprovdest.Text = ""
    End Sub

    ''' <summary>
    ''' No blank entry is added here. A type is required at save time, where an empty
    ''' cmbtipodoc.Text stops the save.
    ''' </summary>
    Private Sub carica_tipo_documenti()
        Try
            cmbtipodoc.Items.Clear()
            Dim tbdoc As New manager_tabella_tipo_documenti(stringa_di_connesione)
            Dim listadoc As New List(Of tabella_tipo_documenti)
            listadoc = tbdoc.elenco_record
            If Not IsNothing(listadoc) Then
                cmbtipodoc.DisplayMember = "descrizione_documento"
                For x = 0 To listadoc.Count - 1
                    ' The id is read back late-bound as SelectedItem.value in
                    ' cmbtipodoc_SelectionChangeCommitted.
                    cmbtipodoc.Items.Add(New With {.descrizione_documento = listadoc(x).descrizione_documento, .value = listadoc(x).id_tipodocumento})
                Next
            Else
                infotestata.fk_tipodoc = 0
            End If
        Catch ex As Exception
            cmbtipodoc.Items.Clear()
            infotestata.fk_tipodoc = 0
        End Try
    End Sub

    ''' <summary>
    ''' Fills cmbreg with every movement register. fk_registro is also set by the document type
    ''' choice, Button1_Click, Button2_Click and Load, so the last of these actions decides the
    ''' saved key.
    ''' </summary>
    Private Sub carica_registro_movimenti()
        Try
            cmbreg.Items.Clear()
            Dim tbreg As New manager_tabella_registro_movimenti(stringa_di_connesione)
            Dim listareg As New List(Of tabella_registro_movimenti)
            listareg = tbreg.elenco_record
            If Not IsNothing(listareg) Then
                cmbreg.DisplayMember = "descrizione"
                For x = 0 To listareg.Count - 1
                    cmbreg.Items.Add(New With {.descrizione = listareg(x).descrizione,
                                               .Value = listareg(x).id_registro})
                Next
            Else
                infotestata.fk_registro = 0
            End If
        Catch ex As Exception
            cmbreg.Items.Clear()
            infotestata.fk_registro = 0
        End Try
    End Sub


    ''' <summary>
    ''' Loads the chosen additional address by id and copies it into the destination boxes; picking
    ''' the blank first item (Value 0) goes through the same lookup. Any exception during lookup or
    ''' copy clears the five destination boxes but leaves the header's phone contacts unchanged.
    ''' </summary>
    Private Sub cmbindagg_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbindagg.SelectionChangeCommitted
        Try
            Dim infotbin As New tabella_indirizzi_aggiuntivi
            Dim tbindagg As New manager_tabella_indirizzi_aggiuntivi(stringa_di_connesione)
            infotbin.id_indirizzo_aggiuntivo = cmbindagg.SelectedItem.value
            infotbin = tbindagg.dettagli_record(infotbin)
            txtdendest.Text = infotbin.denominazione
            txtinddest.Text = infotbin.indirizzo
            txtcapdest.Text = infotbin.cap
            txtcittadest.Text = infotbin.citta
            txtprovdest.Text = infotbin.prov
            If infotbin.telefono = "" Then
                infotestata.contatti_telefonici = infotbin.telefono
            Else
                infotestata.contatti_telefonici = infotestata.contatti_telefonici & vbCrLf & infotbin.telefono
            End If
            infotbin = Nothing
            tbindagg = Nothing
        Catch ex As Exception
            txtdendest.Text = ""
            txtinddest.Text = ""
            txtcapdest.Text = ""
            txtcittadest.Text = ""
            txtprovdest.Text = ""
        End Try
    End Sub

    ''' <summary>
    ''' Opens the customer list pre-filtered by the current code. On OK, the chosen customer's
    ''' record for the current fiscal year supplies the header's price list, payment, bank, notes
    ''' and contacts, plus the visible customer boxes. It then decides the declaration-of-intent
    ''' flag and rebuilds the additional-address combo, preselecting the customer's default address.
    ''' </summary>
    Private Sub btnlista_listino_Click(sender As Object, e As EventArgs) Handles btnlista_listino.Click
        Try
            Dim form_anag As New view_lista_anagrafica
            Dim info_anag As New tabella_anagrafica
            Dim tb_anag As New manager_tabella_anagrafica(stringa_di_connesione)
            form_anag.txtcerca.Text = txtcodice.Text
            If form_anag.ShowDialog() = DialogResult.OK Then
                azzera_campi_anagrafica()
                ' Column 0 of the grid's current row holds the customer id. Without a current cell
                ' this line fails and the catch shows the message.
                info_anag.id_anagrafica = form_anag.dtgrid.Item(0, form_anag.dtgrid.CurrentCell.RowIndex).Value
                info_anag.anno = My.Settings.anno_esercizio_incorso
                info_anag = tb_anag.dettagli_record(info_anag)
                infotestata.fk_anagrafica = info_anag.id_anagrafica
                infotestata.fk_listino = info_anag.fk_listino
                infotestata.fk_pagamento = info_anag.fk_pagamento
                infotestata.fk_banca = info_anag.fk_banca
                infotestata.nazione_destinazione = info_anag.annotazione
                infotestata.contatti_telefonici = info_anag.telefono
                infotestata.annotazione_per_contratto = info_anag.annotazione_contratto
                txtcodice.Text = info_anag.codice
                txtdenominazione.Text = info_anag.denominazione
                txtindirizzo.Text = info_anag.indirizzo
                txtcap.Text = info_anag.cap
                txtcitta.Text = info_anag.citta
                txtprov.Text = info_anag.prov
                txtpiva.Text = info_anag.partita_iva
                txtcodfisc.Text = info_anag.codice_fiscale
                ' A customer with no agent (fk_agente 0) keeps the default or previously chosen
                ' agent. Button4_Click, by contrast, overwrites it every time.
                If info_anag.fk_agente > 0 Then
                    cmbagente.Text = info_anag.denominazione_agente
                    infotestata.fk_agente = info_anag.fk_agente
                End If
                ' The plafond check runs only for document type ids 2, 3, 4, 5, 8, 9 and 12, using
                ' the type chosen before the customer. For any other type, usa_di keeps its
                ' previous value.
                If infotestata.fk_tipodoc = 2 Or infotestata.fk_tipodoc = 3 Or infotestata.fk_tipodoc = 4 Or infotestata.fk_tipodoc = 5 Or infotestata.fk_tipodoc = 8 Or infotestata.fk_tipodoc = 9 Or infotestata.fk_tipodoc = 12 Then
                    ' Example: with plafon 1000 and plafon_disponobile 0 or below, the warning
                    ' appears and the user decides usa_di. With 250 still available, usa_di
                    ' becomes True without asking. With plafon 0 the customer has none and usa_di
                    ' is False.
                    If info_anag.plafon > 0 Then
                        If info_anag.plafon_disponobile < 0 Or info_anag.plafon_disponobile = 0 Then
                            MsgBox("Limite plafon raggiunto", MsgBoxStyle.Exclamation, "Errore")
                            Dim risposta As Integer = MsgBox("Vuoi confermare comunque la dichiarazione d'intendo",
                                                             MsgBoxStyle.YesNo,
                                                             "Dichiarazione d'intendo")
                            ' Yes and No are the only buttons offered, so exactly one of these two
                            ' lines assigns usa_di.
                            If risposta = vbNo Then infotestata.usa_di = False
                            If risposta = vbYes Then infotestata.usa_di = True
                        Else
                            infotestata.usa_di = True
                        End If
                    Else
                        infotestata.usa_di = False
                    End If
                End If

                ' Copied for every document type, even when the plafond block above is skipped.
                infotestata.annotazione_anagrafica = info_anag.descrizione_dichiarazione_intendo
                Dim lista_indagg As New List(Of tabella_indirizzi_aggiuntivi)
                Dim tbindagg As New manager_tabella_indirizzi_aggiuntivi(stringa_di_connesione)
                Dim infoindagg As New tabella_indirizzi_aggiuntivi
                infoindagg.fk_anagrafica = info_anag.id_anagrafica
                ' Cleared before loading so addresses of a previous customer never stay
                ' selectable.
                cmbindagg.Items.Clear()
                lista_indagg = tbindagg.elenco_record(infoindagg)
                If Not IsNothing(lista_indagg) Then
                    cmbindagg.DisplayMember = "denominazione"
                    ' Blank first item with Value 0 lets the user drop the destination through
                    ' cmbindagg_SelectionChangeCommitted.
                    cmbindagg.Items.Add(New With {.denominazione = "", .Value = 0})
                    For x = 0 To lista_indagg.Count - 1
                        cmbindagg.Items.Add(New With {.denominazione = lista_indagg(x).descrizione_tipoindirizzo,
                                                      .Value = lista_indagg(x).id_indirizzo_aggiuntivo})
                    Next
                    ' infoindagg still carries the customer's fk_anagrafica and is reused as the
                    ' key for the default address. The combo text and destination boxes follow
                    ' that address, or are blanked when there is none.
                    infoindagg = tbindagg.record_predefinito(infoindagg)
                    If Not IsNothing(infoindagg) Then
                        cmbindagg.Text = infoindagg.descrizione_tipoindirizzo
                        txtdendest.Text = infoindagg.denominazione
                        txtinddest.Text = infoindagg.indirizzo
                        txtcapdest.Text = infoindagg.cap
                        txtcittadest.Text = infoindagg.citta
                        txtprovdest.Text = infoindagg.prov
                    Else
                        cmbindagg.Text = ""
                        txtdendest.Text = ""
                        txtinddest.Text = ""
                        txtcapdest.Text = ""
                        txtcittadest.Text = ""
                        txtprovdest.Text = ""
                    End If
                Else
                    cmbindagg.Text = ""
                End If
            End If
            ' Reached on both OK and cancel. An exception earlier in the block skips it and shows
            ' the message instead.
            form_anag.Close()
            form_anag = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub


    ''' <summary>
    ''' Validates, completes and inserts the header, advances the document number, then opens the
    ''' detail form for the new document and disposes this form. The steps run in this order: demo
    ''' limit, type and customer checks, company data, header fields, number assignment, duplicate
    ''' check, insert, counter write-back.
    ''' </summary>
    Private Sub btnsalva_Click(sender As Object, e As EventArgs) Handles btnsalva.Click
        ' In demo mode the save stops once the stored document count is above 10. Example: with 10
        ' stored documents the save proceeds; with 11 it stops.
        If demo_licenza = "SI" Then
            Dim tbt_doc As New manager_tabella_testata_documenti(stringa_di_connesione)
            Dim conta As Integer
            conta = tbt_doc.conta_documenti
            If conta > 10 Then
                MsgBox("Attenzione sei in modalità demo non puoi eseguire più di dieci ooperazioni",
                       MsgBoxStyle.Exclamation,
                       "DrateZo")
                Exit Sub
            End If
        End If
        ' Both a document type (non-empty combo text) and a customer (fk_anagrafica above 0) are
        ' required; each missing one shows a message and nothing is saved.
        If cmbtipodoc.Text <> "" Then
            If infotestata.fk_anagrafica = 0 Then
                MsgBox("Specificare il soggetto", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub
            End If
            ' Company record 1 supplies utile_cedi for the header.
            Dim infoaziende As New tabella_azienda
            infoaziende.id_azienda = 1
            Dim tbaziende = New manager_tabella_azienda(stringa_di_connesione)
            infoaziende = tbaziende.dettagli_record(infoaziende)
            tbaziende = Nothing
            Dim tbt_doc As New manager_tabella_testata_documenti(stringa_di_connesione)
            With infotestata
                ' Next header id for the current fiscal year. Together with anno it identifies the
                ' document handed to the detail form.
                .id_testata = tbt_doc.contatore_record(My.Settings.anno_esercizio_incorso)
                .codice = txtcodice.Text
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
                .anno = My.Settings.anno_esercizio_incorso
                ' data_operazione is stored as a day/month/year hour:minute string, while
                ' data_documento is today's date without time.
                .data_operazione = Date.Now.ToString("dd/MM/yyyy HH:mm")
                .data_documento = Date.Today
                .rifordine = txtord.Text
                .utile_cedi = infoaziende.utile_cedi
                ' These flags come from the infotipodoc field filled when the type was chosen in
                ' the combo, not from the fresh lookup below.
                .solo_attive = Me.infotipodoc.attiva
                .solo_passive = Me.infotipodoc.passiva
                infoaziende = Nothing
            End With
            ' Re-reads the type by fk_tipodoc so the numbering fields are current at save time.
            Dim infoTipoDoc As New tabella_tipo_documenti
            Dim tbtipodoc As New manager_tabella_tipo_documenti(stringa_di_connesione)
            infoTipoDoc.id_tipodocumento = infotestata.fk_tipodoc
            infoTipoDoc = tbtipodoc.dettagli_record(infoTipoDoc)
            ' With contatore_documento_numero 0 the type uses its own counter; otherwise that
            ' value is the id of another type whose counter is shared. Example: an own counter at
            ' 41 gives document 42, and a type pointing to type 7 whose counter is 41 also gives
            ' 42. Either way the incremented value stays in infoTipoDoc.numero_documento for the
            ' write-back after insert.
            If Not infoTipoDoc.disattiva_numerazione Then


                If infoTipoDoc.contatore_documento_numero = 0 Then
                    infotestata.lettera = infoTipoDoc.lettera
                    infoTipoDoc.numero_documento += 1
                    infotestata.numero_documento = infoTipoDoc.numero_documento
                    infotestata.annotazione_documento = infoTipoDoc.annotazione_documento
                Else
                    Dim info As New tabella_tipo_documenti
                    info.id_tipodocumento = infoTipoDoc.contatore_documento_numero
                    info = tbtipodoc.dettagli_record(info)
                    If Not info.disattiva_numerazione Then
                        ' The letter comes from the counter type, while the annotation still comes
                        ' from the document's own type.
                        infotestata.lettera = info.lettera
                        infoTipoDoc.numero_documento = info.numero_documento
                        infoTipoDoc.numero_documento += 1
                        infotestata.numero_documento = infoTipoDoc.numero_documento
                        infotestata.annotazione_documento = infoTipoDoc.annotazione_documento
                    End If
                    info = Nothing
                End If
                ' When the assigned number already exists, the user may cancel. No counter has
                ' been written yet, so cancelling consumes no number.
                If tbt_doc.numero_fattura_gia_inserito(infotestata) Then
                    Dim mb As Integer = MsgBox("Voui proseguire?", MsgBoxStyle.YesNo, "DrateZo")
                    If mb = vbNo Then Exit Sub
                End If
            Else

                ' With numbering off, the header gets no letter and no number from this block. The
                ' zeroed infoTipoDoc.numero_documento is never written back, because the
                ' write-back below also checks disattiva_numerazione.
                infotestata.lettera = ""
                infoTipoDoc.numero_documento = 0
                infotestata.annotazione_documento = infoTipoDoc.annotazione_documento
            End If
            ' A non-numeric pallet weight, including an empty box, is stored as 0.
            If IsNumeric(txtpspd.Text) Then infotestata.peso_pedana = txtpspd.Text Else infotestata.peso_pedana = 0
            ' The counter is written back only after a successful insert, so a failed insert
            ' consumes no number. For a shared counter, the counter type is re-read and only its
            ' numero_documento is replaced before the update.
            If tbt_doc.inserimento_record(infotestata) Then
                tbt_doc.blocca_documento_da_utente(infotestata)
                If Not infoTipoDoc.disattiva_numerazione Then
                    If infoTipoDoc.contatore_documento_numero > 0 Then
                        Dim infotb As New tabella_tipo_documenti
                        infotb.id_tipodocumento = infoTipoDoc.contatore_documento_numero
                        infotb = tbtipodoc.dettagli_record(infotb)
                        infotb.numero_documento = infoTipoDoc.numero_documento
                        tbtipodoc.aggiornamento_record(infotb)
                    Else
                        tbtipodoc.aggiornamento_record(infoTipoDoc)
                    End If
                End If
                ' Opens the detail form modally for the new id and year with the plafond check on.
                ' Once it closes, this header form disposes itself, so each instance produces a
                ' single document.
                Dim fdoc As New view_dettagli_testata_documento(infotestata.id_testata,
                                                                infotestata.anno,
                                                                True)
                fdoc.Name = "frmdocumenti"
                fdoc.attiva_controllo_plafon = True
                fdoc.NUOVO_DOCUMENTO = True
                fdoc.ShowDialog()
                fdoc.Dispose()
                Dispose()
            End If
        Else
            MsgBox("Specificare il tipo di documento", MsgBoxStyle.Exclamation, "DrateZo")
        End If
    End Sub


    ''' <summary>
    ''' The default warehouse becomes fk_magazzino, or 0 when there is none; this form shows it
    ''' nowhere.
    ''' </summary>
    Private Sub carica_magazzino_predefinito()
        Dim info As New tabella_magazzini
        Dim tb As New manager_tabella_magazzini(stringa_di_connesione)
        info = tb.record_predefinito
        If Not IsNothing(info) Then
            infotestata.fk_magazzino = info.id_magazzino
        Else
            infotestata.fk_magazzino = 0
        End If
    End Sub

    ''' <summary>
    ''' Loads the chosen type into the infotipodoc field and sets fk_tipodoc. It replaces
    ''' fk_registro with the type's nomenclature key and shows that description in txtnom,
    ''' overriding the value from id_causale_magazzino.
    ''' </summary>
    Private Sub cmbtipodoc_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbtipodoc.SelectionChangeCommitted
        Try
            Dim tbtipodoc As New manager_tabella_tipo_documenti(stringa_di_connesione)

            infotipodoc.id_tipodocumento = cmbtipodoc.SelectedItem.value
            infotipodoc = tbtipodoc.dettagli_record(infotipodoc)
            infotestata.fk_tipodoc = cmbtipodoc.SelectedItem.value
            infotestata.fk_registro = infotipodoc.fknomeclatoremag
            txtnom.Text = infotipodoc.descrizione_nomeclatore
        Catch ex As Exception
            ' Only fk_tipodoc is reset here; infotipodoc may already hold the newly requested id.
            infotestata.fk_tipodoc = 0
        End Try
    End Sub

    Private Sub btncerca_Click(sender As Object, e As EventArgs) Handles btncerca.Click

        ' Opened without ShowDialog, so this form stays usable while the list is open.
        fdoc = New view_lista_documenti
        fdoc.Show()
    End Sub

    ''' <summary>
    ''' When the type list dialog returns OK, the combo is reloaded and the chosen type is cleared,
    ''' since the list may have changed. Exceptions are ignored.
    ''' </summary>
    Private Sub btntipodoc_Click(sender As Object, e As EventArgs) Handles btntipodoc.Click
        Try
            Dim frm As New view_lista_tipo_doc
            If frm.ShowDialog = DialogResult.OK Then
                carica_tipo_documenti()
                infotestata.fk_tipodoc = 0
                cmbtipodoc.Text = ""
            End If
            frm.Close()
            frm = Nothing
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmbtipodoc_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbtipodoc.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' When the customer edit dialog returns OK, the current customer is cleared, so one must be
    ''' picked again before saving. The address combo is emptied as well.
    ''' </summary>
    Private Sub btnagganag_Click(sender As Object, e As EventArgs) Handles btnagganag.Click
        Try
            Dim form_anag As New view_anagrafica
            If form_anag.ShowDialog() = DialogResult.OK Then
                azzera_campi_anagrafica()
                infotestata.fk_anagrafica = 0
                txtcodice.Text = ""
                txtdenominazione.Text = ""
                txtindirizzo.Text = ""
                txtcap.Text = ""
                txtcitta.Text = ""
                txtprov.Text = ""
                txtpiva.Text = ""
                txtprov.Text = ""
                cmbindagg.Items.Clear()
                cmbindagg.Text = ""
                txtdendest.Text = ""
                txtinddest.Text = ""
                txtcapdest.Text = ""
                txtcittadest.Text = ""
                txtprovdest.Text = ""
            End If
            form_anag.Close()
            form_anag = Nothing
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmbindagg_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbindagg.SelectedIndexChanged
    End Sub

    Private Sub cmbreg_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbreg.SelectedIndexChanged
    End Sub

    Private Sub cmbreg_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbreg.SelectionChangeCommitted
        ' Writes the register id to fk_registro, the key that the document type and nomenclature
        ' pickers also set.
        infotestata.fk_registro = cmbreg.SelectedItem.value
    End Sub

    ''' <summary>
    ''' Column 0 of the chosen row is the nomenclature id. Its record supplies the description for
    ''' txtnom, and that id becomes fk_registro.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim fnom As New view_lista_nomeclatore_sian
        If fnom.ShowDialog = DialogResult.OK Then
            Dim info As New tabella_nomeclatore_magazzino
            info.id_nomeclatore = 0
            info.codice = ""
            Dim tb As New manager_tabella_nomeclatore_magazzino(stringa_di_connesione)
            info.id_nomeclatore = fnom.dtgrid.Item(0, fnom.dtgrid.CurrentCell.RowIndex).Value
            info = tb.dettagli_record(info)
            txtnom.Text = info.descrizione
            infotestata.fk_registro = info.id_nomeclatore
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Clears the register key together with its description.
        infotestata.fk_registro = 0
        txtnom.Text = ""
    End Sub

    ''' <summary>
    ''' When the agent list dialog returns OK, the combo is reloaded and the agent is cleared in
    ''' both the combo and the header, since the list may have changed.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Try
            Dim fagente As New view_lista_agente
            If fagente.ShowDialog = DialogResult.OK Then
                carica_agenti()
                cmbagente.Text = ""
                infotestata.fk_agente = 0
                infotestata.denominazione_agente = ""
            End If
            fagente.Close()
            fagente = Nothing
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmbagente_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbagente.SelectionChangeCommitted
        ' The blank first item carries Value 0, so choosing it removes the agent.
        infotestata.fk_agente = cmbagente.SelectedItem.value
    End Sub

    ''' <summary>
    ''' Imports the customer from a portal order: column 3 of the chosen row is split into pieces
    ''' and column 2 fills txtord. Every piece that matches a customer refills the header, so with
    ''' several matches the last one processed stays.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim frord As New view_lista_ordini_portale
        Try

            If frord.ShowDialog = DialogResult.OK Then
                Dim vostro_ord As String = frord.dtgrid.Item(3, frord.dtgrid.CurrentCell.RowIndex).Value
                vostro_ord = Replace(vostro_ord, "-", "/")
                txtord.Text = frord.dtgrid.Item(2, frord.dtgrid.CurrentCell.RowIndex).Value
                ' Dashes become slashes before splitting, so both separators work. Each numeric
                ' piece is looked up as a VAT number; a piece that is no customer's VAT number is
                ' skipped. Example: "ABC-123-45" gives "123" then "45", and when only "123" is a
                ' VAT number its customer is the result.
                Dim splitvostro_ord() As String = Split(vostro_ord, "/")
                For x = 0 To splitvostro_ord.Count - 1
                    If IsNumeric(splitvostro_ord(x)) Then
                        Dim info As New tabella_anagrafica
                        Dim tb As New manager_tabella_anagrafica(stringa_di_connesione)
                        info.partita_iva = splitvostro_ord(x)
                        ' The VAT lookup uses the current fiscal year, as on the customer list
                        ' path.
                        info.anno = My.Settings.anno_esercizio_incorso
                        info = tb.dettagli_record(info)
                        If IsNothing(info) Then Continue For
                        ' As on the customer list path, the previous customer's fields are cleared
                        ' and the customer's own terms are set. The declaration of intent is left
                        ' off (the user can tick it in the document), and the agent is always
                        ' replaced, even with 0.
                        azzera_campi_anagrafica()
                        infotestata.fk_anagrafica = info.id_anagrafica
                        infotestata.fk_listino = info.fk_listino
                        infotestata.fk_pagamento = info.fk_pagamento
                        infotestata.fk_banca = info.fk_banca
                        infotestata.nazione_destinazione = info.annotazione
                        infotestata.contatti_telefonici = info.telefono
                        infotestata.annotazione_per_contratto = info.annotazione_contratto
                        infotestata.annotazione_anagrafica = info.descrizione_dichiarazione_intendo
                        infotestata.usa_di = False
                        txtcodice.Text = info.codice
                        txtdenominazione.Text = info.denominazione
                        txtindirizzo.Text = info.indirizzo
                        txtcap.Text = info.cap
                        txtcitta.Text = info.citta
                        txtprov.Text = info.prov
                        txtpiva.Text = info.partita_iva
                        txtcodfisc.Text = info.codice_fiscale
                        cmbagente.Text = info.denominazione_agente
                        infotestata.fk_agente = info.fk_agente
                        Dim lista_indagg As New List(Of tabella_indirizzi_aggiuntivi)
                        Dim tbindagg As New manager_tabella_indirizzi_aggiuntivi(stringa_di_connesione)
                        Dim infoindagg As New tabella_indirizzi_aggiuntivi
                        infoindagg.fk_anagrafica = info.id_anagrafica
                        ' Same address-combo rebuild as btnlista_listino_Click, keyed by the
                        ' matched customer.
                        cmbindagg.Items.Clear()
                        lista_indagg = tbindagg.elenco_record(infoindagg)
                        If Not IsNothing(lista_indagg) Then
                            cmbindagg.DisplayMember = "denominazione"
                            cmbindagg.Items.Add(New With {.denominazione = "", .Value = 0})
                            For y = 0 To lista_indagg.Count - 1
                                cmbindagg.Items.Add(New With {.denominazione = lista_indagg(y).descrizione_tipoindirizzo,
                                                              .Value = lista_indagg(y).id_indirizzo_aggiuntivo})
                            Next
                            infoindagg = tbindagg.record_predefinito(infoindagg)
                            If Not IsNothing(infoindagg) Then
                                cmbindagg.Text = infoindagg.descrizione_tipoindirizzo
                                txtdendest.Text = infoindagg.denominazione
                                txtinddest.Text = infoindagg.indirizzo
                                txtcapdest.Text = infoindagg.cap
                                txtcittadest.Text = infoindagg.citta
                                txtprovdest.Text = infoindagg.prov
                            Else
                                cmbindagg.Text = ""
                                txtdendest.Text = ""
                                txtinddest.Text = ""
                                txtcapdest.Text = ""
                                txtcittadest.Text = ""
                                txtprovdest.Text = ""
                            End If
                        Else
                            cmbindagg.Text = ""
                        End If
                    End If
                Next
            End If
            ' The dialog is closed on both paths; on any exception the message is shown after
            ' closing.
            frord.Close()
            frord = Nothing
        Catch ex As Exception
            frord.Close()
            frord = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore anagrafica")
        End Try
    End Sub
End Class
