' Handles the lot, packaging and variant parts of the warehouse movement form, for both the load
' (carico) side and the unload (scarico) side. The handlers share the form's info_magazzino_carico
' and info_magazzino_scarico objects: those objects hold the keys, and the text boxes next to them
' show the matching descriptions, so each handler updates both together. Lots are looked up,
' created or deleted through manager_tabella_lotti. Packagings come from a view_lista_imballi
' dialog, and variants come from a colour/size grid in view_lista_varianti. Several checks depend
' on whether info_nomeclatore.carico and info_nomeclatore.scarico are both set, and on which side
' panel (piccarico or picscarico) is visible.
Imports ixtelio
Partial Public Class view_dettagli_movimenti_magazzino
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Either links the load side to an existing lot whose code the user types, or creates a new
    ''' lot with that code and inserts it. An article must already be on the load side. When the
    ''' nomenclature is both load and unload, the supplier-association flag must be cleared first,
    ''' because new lots in that case are saved without a supplier.
    ''' </summary>
    Private Sub SalvaNuovoLottoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvaNuovoLottoToolStripMenuItem.Click
        If info_magazzino_carico.fk_articolo = 0 Then
            MsgBox("Attenzione caricare prima un articolo", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
        If info_nomeclatore.carico = True And info_nomeclatore.scarico = True Then
            If chksucampo.Checked = True Then
                MsgBox("Attenzione rimuovere il flag associa fornitore", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub
            End If
        End If
        Dim tmp_record As New tabella_lotti
        Dim manager As New manager_tabella_lotti(stringa_di_connesione)
        Dim risposta As String

        ' dataorop stays empty unless txtrecscarico holds text and txtdtop parses as a date. In
        ' that case the user enters a number of months and the expiry is the operation date plus
        ' that many months. DateAdd clamps to month end, so the 31st plus one month gives the 28th
        ' or 29th of February. A non-numeric answer or Cancel leaves the expiry empty.
        Dim dataorop As String = ""
        If txtrecscarico.Text <> "" Then
            If IsDate(txtdtop.Text) Then
                Dim numero As String
                numero = InputBox("N°. Mesi", "DrateZo")
                If IsNumeric(numero) Then
                    Dim mesi As Integer
                    Dim data As Date
                    ' IsNumeric accepts decimals, and the implicit conversion to Integer rounds
                    ' half to even. An entry of 2.5 becomes 2 months, and 3.5 becomes 4.
                    mesi = numero
                    data = txtdtop.Text
                    dataorop = DateAdd(DateInterval.Month, mesi, data)
                End If
            End If

        End If

        ' InputBox returns an empty string both on Cancel and on empty input, so either one ends
        ' the handler without touching the form or the lot table.
        risposta = InputBox("Assegna nuovo lotto", "DrateZo")
        If risposta <> "" Then
            Dim rs As New tabella_lotti
            ' A non-Nothing result means a lot with this code already exists, and that decides
            ' between the link-existing branch and the create-new branch.
            rs = manager.dettagli_record_per_codice_lotto(risposta)
            If Not IsNothing(rs) Then
                ' When both load and unload are set, reusing an existing code is rejected and any
                ' lot already linked on the load side is cleared, so the form is left with no lot.
                If info_nomeclatore.carico = True And info_nomeclatore.scarico = True Then
                    MsgBox("Attenzione questo lotto è gia stato creato", MsgBoxStyle.Exclamation, "DrateZo")
                    Me.info_magazzino_carico.fk_lotto_confezionato = 0
                    Me.txtlottocar.Text = ""
                    Exit Sub
                End If
                If rs.fk_fornitore > 0 Then
                    MsgBox("Attenzione il lotto che stai inserendo è già associato ad un fornitore che verra inserito nell'operazione", MsgBoxStyle.Exclamation, "DrateZo")
                End If
                ' The existing lot's supplier and fund overwrite whatever supplier and fund were
                ' chosen on the form, and the warning above tells the user this will happen.
                If rs.fk_fornitore > 0 Then
                    Me.info_magazzino_carico.fk_anagrafica = rs.fk_fornitore
                    Me.txtcercaanagrafica.Text = rs.denominazione_fornitore
                    Me.info_magazzino_carico.fkfondo = rs.fkfondo_1
                    Me.txtdsfd.Text = rs.descrizione_fondo
                End If
                ' The existing lot's article, cultivar and vintage replace the load side's values.
                ' The packaging is reset to 0 and its text cleared, so a packaging must be chosen
                ' again after linking.
                Me.info_magazzino_carico.fk_lotto_confezionato = rs.id_lotto_indice
                Me.info_magazzino_carico.fk_articolo = rs.fk_articolo
                Me.info_magazzino_carico.fk_cultivar = rs.fk_cultivar
                info_magazzino_carico.fkimballo = 0
                Me.info_magazzino_carico.annata = rs.annata
                Me.cmbartcarico.Text = rs.descrizione_articolo
                Me.txtvarietacarico.Text = rs.descrizione_cultivar
                Me.txtannatacarico.Text = rs.annata
                Me.txtimbcar.Text = ""
                Me.txtlottocar.Text = risposta

                MsgBox("Attenzione l'operazione verrà assegnata su di un lotto già presente", MsgBoxStyle.Exclamation, "DrateZo")
                ' No record is written on this path; only the load-side state and text boxes
                ' change.
                Exit Sub
            Else
                With tmp_record
                    ' The new id comes from a per-year counter keyed on the fiscal year in
                    ' settings. id_lotto_indice is that id with the year's digits appended as
                    ' text, and it is converted implicitly when assigned to the numeric link
                    ' fields.
                    .id_lotto = manager.contatore_record(My.Settings.anno_esercizio_incorso)
                    .id_lotto_indice = .id_lotto & My.Settings.anno_esercizio_incorso
                    .anno = My.Settings.anno_esercizio_incorso
                    ' The link is set before the insert is attempted. If the insert fails it is
                    ' reset to 0 further down, so the form never keeps pointing at an unsaved lot.
                    Me.info_magazzino_carico.fk_lotto_confezionato = .id_lotto_indice
                    .fk_imballo = info_magazzino_carico.fkimballo
                    .codice_lotto = risposta
                    Me.txtlottocar.Text = risposta
                    ' The creation date is the raw operation-date text, while the expiry is the
                    ' value computed above, which may be empty.
                    .data_creazione = txtdtop.Text
                    .data_scadenza = dataorop
                    .um = ""
                    ' Supplier, fund and document date and number are copied from the form only
                    ' when the associate-supplier flag is checked; otherwise they keep the new
                    ' record's defaults.
                    If chksucampo.Checked = True Then
                        .fk_fornitore = info_magazzino_carico.fk_anagrafica
                        .fkfondo_1 = info_magazzino_carico.fkfondo
                        .data_documento = txtdatadocumento.Text
                        .numero_documento = txtnum.Text
                    End If
                    .fk_articolo = info_magazzino_carico.fk_articolo
                    .annata = info_magazzino_carico.annata
                    ' The container key is read from the unload side, while the article, vintage,
                    ' warehouse and packaging come from the load side.
                    .fk_recipiente = Me.info_magazzino_scarico.fk_recipiente
                    .fk_magazzino = Me.info_magazzino_carico.fk_magazzino

                End With
                ' When both load and unload are set, this guarantees the saved lot carries no
                ' supplier or fund, whatever was copied above.
                If info_nomeclatore.carico = True And info_nomeclatore.scarico = True Then
                    tmp_record.fk_fornitore = 0
                    tmp_record.fkfondo_1 = 0
                End If
                ' The operation number is drawn from a counter keyed on the operation-date text,
                ' just before the insert.
                tmp_record.numero_operazione = manager.contatore_numero_operazione(txtdtop.Text)
                ' inserimento_record reports success as True. On failure both the lot code text
                ' and the load-side link are cleared.
                If manager.inserimento_record(tmp_record) = True Then
                    MsgBox("Inserimento avvenuto con successo", MsgBoxStyle.Information, "DrateZo")
                    Me.info_magazzino_carico.fk_lotto_confezionato = tmp_record.id_lotto_indice
                Else
                    Me.txtlottocar.Text = ""
                    Me.info_magazzino_carico.fk_lotto_confezionato = 0
                End If
            End If
        Else
        End If
    End Sub

    ''' <summary>
    ''' Menu entry for lot search; all of its behaviour lives in cercalottoconf_caricoF10.
    ''' </summary>
    Private Sub CercaLottoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CercaLottoToolStripMenuItem.Click

        cercalottoconf_caricoF10()

    End Sub

    ''' <summary>
    ''' Reloads the lot whose index is held in ultimo_id_lotto onto the load side. It acts only when
    ''' the load panel is visible, an index is stored, and the lot is not blocked.
    ''' </summary>
    Private Sub ultimolottoinserito_Click(sender As Object, e As EventArgs) Handles ultimolottoinserito.Click
        If piccarico.Visible = True Then
            Dim fRM As New view_lista_lotti
            If ultimo_id_lotto <> "" Then
                Dim tmp_record As New tabella_lotti
                tmp_record.id_lotto_indice = ultimo_id_lotto
                Dim manager As New ixtelio.manager_tabella_lotti(stringa_di_connesione)
                ' dettagli_record fills the full lot record from the id_lotto_indice set just
                ' above.
                tmp_record = manager.dettagli_record(tmp_record)
                If tmp_record.blocca = False Then
                    With info_magazzino_carico
                        .fk_lotto_confezionato = tmp_record.id_lotto_indice
                        txtlottocar.Text = tmp_record.codice_lotto
                        ' The article is replaced only when the lot has one; a lot with article 0
                        ' keeps the article already on the form.
                        If tmp_record.fk_articolo > 0 Then
                            .fk_articolo = tmp_record.fk_articolo
                        End If
                        ' An empty vintage on the lot clears the vintage text but leaves
                        ' info_magazzino_carico.annata unchanged.
                        If tmp_record.annata <> "" Then
                            .annata = tmp_record.annata
                            Me.txtannatacarico.Text = tmp_record.annata
                        Else
                            Me.txtannatacarico.Text = ""
                        End If
                        ' For packaging (confezionamento) operations the load vintage text is
                        ' overwritten with the unload side's text. The .annata field is not
                        ' changed by this step.
                        If info_nomeclatore.confezionamento = True Then
                            Me.txtannatacarico.Text = txtannatascarico.Text
                        End If
                    End With

                    ' When the lot has an article, focus moves to the load quantity. The full
                    ' article record is then read so that the SIAN classification, organic and
                    ' conversion flags, cultivar and register are copied onto the load side, along
                    ' with the article, variety and unit texts.
                    If tmp_record.fk_articolo > 0 Then
                        Me.txtqtacarico.Focus()
                        Dim manager_articolo_tmp As New manager_tabella_articoli(stringa_di_connesione)
                        Dim tmp_record_articolo As New tabella_articoli
                        tmp_record_articolo.id_prodotto = tmp_record.fk_articolo
                        tmp_record_articolo = manager_articolo_tmp.dettagli_record(tmp_record_articolo)
                        With info_magazzino_carico
                            .fk_articolo = tmp_record_articolo.id_prodotto
                            .descrizione_articolo = tmp_record_articolo.descrizione
                            .fk_categoria_sian = tmp_record_articolo.fk_categoria_sian
                            .fk_origine_sian = tmp_record_articolo.fk_origine_sian
                            .descrizione_origine_specifica_sian = tmp_record_articolo.descrizione_origine_specifica_sian
                            .prima_spremitura = tmp_record_articolo.prima_spremitura
                            .estratto_freddo = tmp_record_articolo.estratto_a_freddo
                            .biologico = tmp_record_articolo.biologico
                            .fk_cultivar = tmp_record_articolo.fk_cultivar
                            .conto_terzi = tmp_record_articolo.conto_terzi
                            .in_conversione = tmp_record_articolo.in_conversione
                            .fk_registro = tmp_record_articolo.fkregistro
                        End With
                        Me.cmbartcarico.Text = tmp_record_articolo.descrizione
                        Me.txtvarietacarico.Text = tmp_record_articolo.descrizione_cultivar
                        Me.cmbumcarico.Text = tmp_record_articolo.descrizione_um

                    End If
                End If
            End If
        End If

    End Sub

    Private Sub annullalotto_Click(sender As Object, e As EventArgs) Handles annullalotto.Click
        info_magazzino_carico.fk_lotto_confezionato = 0
        Me.txtlottocar.Text = ""
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        scarica_imballo()
    End Sub
    ''' <summary>
    ''' Opens the packaging picker for the unload side, and only while the unload panel is visible.
    ''' The first column of the selected grid row is taken as the packaging id. The dialog's
    ''' chkgiacvend box decides the confezionato flag. Any exception, such as a grid with no current
    ''' cell, is shown as a message, and focus returns to the packaging box on every outcome.
    ''' </summary>
    Private Sub scarica_imballo()

        If picscarico.Visible = True Then
            Try
                Dim lista As New view_lista_imballi(False)
                If lista.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                    Dim manager As New manager_tabella_imballi(stringa_di_connesione)
                    Dim record As New tabella_imballi
                    ' If no row is selected, CurrentCell is Nothing; the resulting exception is
                    ' caught below and no field changes.
                    record.id_imballo = lista.dtgrid.Item(0, lista.dtgrid.CurrentCell.RowIndex).Value
                    record = manager.dettagli_record(record)
                    info_magazzino_scarico.fkimballo = record.id_imballo
                    info_magazzino_scarico.descrizione_imballo = record.descrizione_imballo
                    Me.txtimballoscar.Text = record.descrizione_imballo
                    If lista.chkgiacvend.Checked = True Then
                        info_magazzino_scarico.confezionato = True
                    Else
                        info_magazzino_scarico.confezionato = False
                    End If
                    lista.Close()
                    lista = Nothing
                End If
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            End Try
            Me.txtimballoscar.Focus()
        End If

    End Sub


    ''' <summary>
    ''' Clears the unload packaging key, its text and the unload package count; the unload
    ''' confezionato flag and packaging description field are not reset here.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        info_magazzino_scarico.fkimballo = 0
        Me.txtimballoscar.Text = ""
        Me.txtcolliscarico.Text = ""
    End Sub

    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        carica_imballo()
    End Sub
    ''' <summary>
    ''' Load-side counterpart of scarica_imballo. It writes into info_magazzino_carico and
    ''' txtimbcar, and is gated on the load panel being visible.
    ''' </summary>
    Private Sub carica_imballo()
        If piccarico.Visible = True Then
            Try
                Dim lista As New qualera.view_lista_imballi(False)
                If lista.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                    Dim manager As New ixtelio.manager_tabella_imballi(stringa_di_connesione)
                    Dim record As New ixtelio.tabella_imballi
                    record.id_imballo = lista.dtgrid.Item(0, lista.dtgrid.CurrentCell.RowIndex).Value
                    record = manager.dettagli_record(record)
                    info_magazzino_carico.fkimballo = record.id_imballo
                    info_magazzino_carico.descrizione_imballo = record.descrizione_imballo
                    Me.txtimbcar.Text = record.descrizione_imballo
                    If lista.chkgiacvend.Checked = True Then
                        info_magazzino_carico.confezionato = True
                    Else
                        info_magazzino_carico.confezionato = False
                    End If
                    lista.Close()
                    lista = Nothing
                End If
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            End Try
            Me.txtimbcar.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Clears the load packaging, its confezionato flag, its text and the load package count.
    ''' </summary>
    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click

        info_magazzino_carico.fkimballo = 0
        info_magazzino_carico.confezionato = False
        Me.txtimbcar.Text = ""
        Me.txtcollicarico.Text = ""
    End Sub

    ''' <summary>
    ''' Focused fields are painted Bisque, and the matching LostFocus handler restores WhiteSmoke.
    ''' </summary>
    Private Sub txtimballoscar_GotFocus(sender As Object, e As EventArgs) Handles txtimballoscar.GotFocus
        Me.txtimballoscar.BackColor = Color.Bisque
    End Sub

    ''' <summary>
    ''' Enter moves on to the unload article combo, and F1 opens the same packaging picker as the
    ''' button.
    ''' </summary>
    Private Sub txtimballoscar_KeyDown(sender As Object, e As KeyEventArgs) Handles txtimballoscar.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.cmbartscarico.Focus()
        End If
        If e.KeyCode = Keys.F1 Then
            scarica_imballo()
        End If
    End Sub

    Private Sub txtimballoscar_LostFocus(sender As Object, e As EventArgs) Handles txtimballoscar.LostFocus
        Me.txtimballoscar.BackColor = Color.WhiteSmoke
    End Sub

    Private Sub txtimballoscar_TextChanged(sender As Object, e As EventArgs) Handles txtimballoscar.TextChanged

    End Sub

    Private Sub txtimbcar_GotFocus(sender As Object, e As EventArgs) Handles txtimbcar.GotFocus
        Me.txtimbcar.BackColor = Color.Bisque
    End Sub

    ''' <summary>
    ''' Enter moves on to the load article combo, and F1 opens the load packaging picker.
    ''' </summary>
    Private Sub txtimbcar_KeyDown(sender As Object, e As KeyEventArgs) Handles txtimbcar.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.cmbartcarico.Focus()
        End If
        If e.KeyCode = Keys.F1 Then
            carica_imballo()
        End If
    End Sub

    Private Sub txtimbcar_LostFocus(sender As Object, e As EventArgs) Handles txtimbcar.LostFocus
        Me.txtimbcar.BackColor = Color.WhiteSmoke
    End Sub

    Private Sub txtimbcar_TextChanged(sender As Object, e As EventArgs) Handles txtimbcar.TextChanged

    End Sub

    ''' <summary>
    ''' Clears the supplier and fund on both sides, with their texts, and unchecks CHKAUTFT,
    ''' chkricvpag and chkfattura.
    ''' </summary>
    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click

        info_magazzino_carico.fk_anagrafica = 0
        info_magazzino_scarico.fk_anagrafica = 0
        info_magazzino_carico.fkfondo = 0
        info_magazzino_scarico.fkfondo = 0
        txtdsfd.Text = ""
        txtcercaanagrafica.Text = ""
        CHKAUTFT.Checked = False
        chkricvpag.Checked = False
        chkfattura.Checked = False

    End Sub

    ''' <summary>
    ''' Opens view_lotti modally with three zero arguments; nothing from it is read back into this
    ''' form.
    ''' </summary>
    Private Sub tlscrealotto_Click(sender As Object, e As EventArgs) Handles tlscrealotto.Click
        Dim flm As New view_lotti(0, 0, 0)
        flm.ShowDialog()
    End Sub

    ''' <summary>
    ''' This box returns to White on leave rather than WhiteSmoke.
    ''' </summary>
    Private Sub txtnopcaus_GotFocus(sender As Object, e As EventArgs) Handles txtnopcaus.GotFocus
        Me.txtnopcaus.BackColor = Color.Bisque
    End Sub

    ''' <summary>
    ''' Enter moves on to the operation date.
    ''' </summary>
    Private Sub txtnopcaus_KeyDown(sender As Object, e As KeyEventArgs) Handles txtnopcaus.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtdtop.Focus()
        End If
    End Sub

    Private Sub txtnopcaus_LostFocus(sender As Object, e As EventArgs) Handles txtnopcaus.LostFocus
        Me.txtnopcaus.BackColor = Color.White
    End Sub

    Private Sub txtnopcaus_TextChanged(sender As Object, e As EventArgs) Handles txtnopcaus.TextChanged

    End Sub

    ''' <summary>
    ''' Deletes the lot currently linked on the load side. Nothing happens when the link is 0. The
    ''' link and code text are cleared only if elimina_record reports success, so a failed delete
    ''' leaves the form unchanged.
    ''' </summary>
    Private Sub tlseliminalotto_Click(sender As Object, e As EventArgs) Handles tlseliminalotto.Click
        Dim tmp_record_lotto As New tabella_lotti
        tmp_record_lotto.id_lotto_indice = info_magazzino_carico.fk_lotto_confezionato
        Dim manager As New manager_tabella_lotti(stringa_di_connesione)

        If tmp_record_lotto.id_lotto_indice > 0 Then
            If manager.elimina_record(tmp_record_lotto) = True Then
                Me.txtlottocar.Text = ""
                info_magazzino_carico.fk_lotto_confezionato = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Selecting the whole text on focus lets typing replace the previous time instead of inserting
    ''' into the mask.
    ''' </summary>
    Private Sub txtorario_GotFocus(sender As Object, e As EventArgs) Handles txtorario.GotFocus
        Me.txtorario.SelectionStart = 0
        Me.txtorario.SelectionLength = txtorario.TextLength
        Me.txtorario.BackColor = Color.Bisque
    End Sub

    ''' <summary>
    ''' Enter moves on to the document date.
    ''' </summary>
    Private Sub txtorario_KeyDown(sender As Object, e As KeyEventArgs) Handles txtorario.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.txtdatadocumento.Focus()
        End If
    End Sub

    Private Sub txtorario_LostFocus(sender As Object, e As EventArgs) Handles txtorario.LostFocus
        Me.txtorario.BackColor = Color.White
    End Sub

    Private Sub txtorario_MaskInputRejected(sender As Object, e As MaskInputRejectedEventArgs) Handles txtorario.MaskInputRejected

    End Sub


    ''' <summary>
    ''' Sets the load quantity to the unload quantity divided by 0.916, stored as an Integer with
    ''' round-half-to-even. For example, 100 / 0.916 ≈ 109.17 gives 109. Non-numeric or non-positive
    ''' input leaves the load quantity unchanged.
    ''' </summary>
    Private Sub LinkLabel10_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel10.LinkClicked
        If IsNumeric(Me.txtqtascarico.Text) Then
            If CDbl(Me.txtqtascarico.Text) > 0 Then
                Dim qta As Integer = CDbl(Me.txtqtascarico.Text) / 0.916
                Me.txtqtacarico.Text = qta
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets the load quantity to the unload quantity multiplied by 0.916, as an Integer, and only
    ''' while the unload panel is visible. For example, 100 × 0.916 = 91.6 rounds to 92.
    ''' </summary>
    Private Sub LinkLabel9_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel9.LinkClicked
        If Me.picscarico.Visible = True Then
            If IsNumeric(Me.txtqtascarico.Text) Then
                If CDbl(Me.txtqtascarico.Text) > 0 Then
                    Dim qta As Integer = CDbl(Me.txtqtascarico.Text) * 0.916
                    Me.txtqtacarico.Text = qta
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the lot list modelessly, so the movement form stays usable while it is open.
    ''' </summary>
    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        Dim lista As New view_lista_lotti
        lista.Show()
    End Sub


    ''' <summary>
    ''' Chooses a variant for the load side from a grid in which column 0 holds the colour, each
    ''' later column name is a size, and cells hold quantities. Every cell with a positive quantity
    ''' becomes a record, with its barcode taken from the article's stored variant that matches
    ''' colour and size. Only the first record is applied: a row "Red" with S=0, M=3, L=2 sets "Red
    ''' - M" with quantity 3, and L is collected but ignored.
    ''' </summary>
    Private Sub btnvariantecarico_Click(sender As Object, e As EventArgs) Handles btnvariantecarico.Click
        If info_magazzino_carico.fk_articolo = 0 Then
            MsgBox("Specificare l'articolo", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
        Dim lista_varianti As New view_lista_varianti(info_magazzino_carico.fk_articolo)
        If lista_varianti.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            lista_varianti.Validate()
            Dim lista As New List(Of ixtelio.tabella_taglie_colori)
            Dim manager As New manager_tabella_taglie_colori(stringa_di_connesione)
            Dim lista_varianti_per_barcode As New List(Of ixtelio.tabella_taglie_colori)
            ' The stored variants are fetched once before the loops; a Nothing result is tolerated
            ' below and simply leaves barcodes unset.
            lista_varianti_per_barcode = manager.elenco_record(info_magazzino_carico.fk_articolo)
            manager = Nothing
            For R As Integer = 0 To lista_varianti.dtgri1.Rows.Count - 1
                For C As Integer = 0 To lista_varianti.dtgri1.ColumnCount - 1
                    If C > 0 Then ''SKIP THIS COLUMN
                        Dim record As New ixtelio.tabella_taglie_colori
                        record.fk_articolo = info_magazzino_carico.fk_articolo
                        record.taglia = lista_varianti.dtgri1.Columns(C).Name
                        record.colore = lista_varianti.dtgri1.Item(0, R).Value
                        ' Empty or non-numeric cells count as zero, so the positive-quantity
                        ' filter below drops them.
                        If IsNumeric(lista_varianti.dtgri1.Item(C, R).Value) Then
                            record.qta = lista_varianti.dtgri1.Item(C, R).Value
                        Else
                            record.qta = 0.0
                        End If
                        If Not IsNothing(lista_varianti_per_barcode) Then
                            For X As Integer = 0 To lista_varianti_per_barcode.Count - 1
                                ' The first stored variant matching both colour and size supplies
                                ' the barcode; later duplicates are never consulted.
                                If lista_varianti_per_barcode(X).colore = record.colore And lista_varianti_per_barcode(X).taglia = record.taglia Then
                                    record.barcode = lista_varianti_per_barcode(X).barcode
                                    Exit For
                                End If
                            Next
                        End If
                        If record.qta > 0 Then lista.Add(record)
                        record = Nothing
                    End If
                Next
            Next
            ' With no positive cell the load-side variant, quantity and barcode stay as they were.
            If lista.Count > 0 Then
                Me.txtvariantecarico.Text = lista(0).colore & " - " & lista(0).taglia
                Me.txtqtacarico.Text = lista(0).qta
                Me.info_magazzino_carico.barcode = lista(0).barcode
                Me.info_magazzino_carico.colore = lista(0).colore
                Me.info_magazzino_carico.taglia = lista(0).taglia
            End If

        End If
    End Sub

    ''' <summary>
    ''' Unload-side counterpart of the load variant picker. It writes the first positive cell's
    ''' colour, size, quantity and barcode into info_magazzino_scarico and the unload text boxes.
    ''' </summary>
    Private Sub btnvariantescarico_Click(sender As Object, e As EventArgs) Handles btnvariantescarico.Click
        If info_magazzino_scarico.fk_articolo = 0 Then
            MsgBox("Specificare l'articolo", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
        Dim lista_varianti As New view_lista_varianti(info_magazzino_scarico.fk_articolo)
        If lista_varianti.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            lista_varianti.Validate()
            Dim lista As New List(Of ixtelio.tabella_taglie_colori)
            Dim manager As New manager_tabella_taglie_colori(stringa_di_connesione)
            Dim lista_varianti_per_barcode As New List(Of ixtelio.tabella_taglie_colori)
            ' Same single fetch of stored variants, keyed on the unload article.
            lista_varianti_per_barcode = manager.elenco_record(info_magazzino_scarico.fk_articolo)
            manager = Nothing
            For R As Integer = 0 To lista_varianti.dtgri1.Rows.Count - 1
                For C As Integer = 0 To lista_varianti.dtgri1.ColumnCount - 1
                    If C > 0 Then ''SKIP THIS COLUMN
                        Dim record As New ixtelio.tabella_taglie_colori
                        record.fk_articolo = info_magazzino_scarico.fk_articolo
                        record.taglia = lista_varianti.dtgri1.Columns(C).Name
                        record.colore = lista_varianti.dtgri1.Item(0, R).Value
                        If IsNumeric(lista_varianti.dtgri1.Item(C, R).Value) Then
                            record.qta = lista_varianti.dtgri1.Item(C, R).Value
                        Else
                            record.qta = 0.0
                        End If
                        If Not IsNothing(lista_varianti_per_barcode) Then
                            For X As Integer = 0 To lista_varianti_per_barcode.Count - 1
                                If lista_varianti_per_barcode(X).colore = record.colore And lista_varianti_per_barcode(X).taglia = record.taglia Then
                                    record.barcode = lista_varianti_per_barcode(X).barcode
                                    Exit For
                                End If
                            Next
                        End If

                        If record.qta > 0 Then lista.Add(record)
                        record = Nothing
                    End If
                Next
            Next
            ' With no positive cell the unload-side variant fields keep their previous values.
            If lista.Count > 0 Then
                Me.txtvariantescarico.Text = lista(0).colore & " - " & lista(0).taglia
                Me.txtqtascarico.Text = lista(0).qta
                Me.info_magazzino_scarico.barcode = lista(0).barcode
                Me.info_magazzino_scarico.colore = lista(0).colore
                Me.info_magazzino_scarico.taglia = lista(0).taglia
            End If

        End If
    End Sub

    ''' <summary>
    ''' Clears the unload colour, size and text; the unload barcode set by the picker is not reset
    ''' here.
    ''' </summary>
    Private Sub btnannullavariantescarico_Click(sender As Object, e As EventArgs) Handles btnannullavariantescarico.Click
        Me.info_magazzino_scarico.colore = ""
        Me.info_magazzino_scarico.taglia = ""
        Me.txtvariantescarico.Text = ""
    End Sub

    ''' <summary>
    ''' Clears the load colour, size and text; the load barcode is left as set.
    ''' </summary>
    Private Sub btnallullavariantecarico_Click(sender As Object, e As EventArgs) Handles btnallullavariantecarico.Click
        Me.info_magazzino_carico.colore = ""
        Me.info_magazzino_carico.taglia = ""
        Me.txtvariantecarico.Text = ""
    End Sub

    Private Sub txtvariantecarico_GotFocus(sender As Object, e As EventArgs) Handles txtvariantecarico.GotFocus
        Me.txtvariantecarico.BackColor = Color.Bisque
    End Sub


    Private Sub txtvariantecarico_LostFocus(sender As Object, e As EventArgs) Handles txtvariantecarico.LostFocus
        Me.txtvariantecarico.BackColor = Color.WhiteSmoke
    End Sub

    Private Sub txtvariantecarico_TextChanged(sender As Object, e As EventArgs) Handles txtvariantecarico.TextChanged

    End Sub

    Private Sub txtvariantescarico_GotFocus(sender As Object, e As EventArgs) Handles txtvariantescarico.GotFocus
        Me.txtvariantescarico.BackColor = Color.Bisque
    End Sub

    Private Sub txtvariantescarico_LostFocus(sender As Object, e As EventArgs) Handles txtvariantescarico.LostFocus
        Me.txtvariantescarico.BackColor = Color.WhiteSmoke
    End Sub

    Private Sub txtvariantescarico_TextChanged(sender As Object, e As EventArgs) Handles txtvariantescarico.TextChanged

    End Sub

    Private Sub txtvarietacarico_TextChanged(sender As Object, e As EventArgs) Handles txtvarietacarico.TextChanged

    End Sub

    Private Sub txtcolliscarico_GotFocus(sender As Object, e As EventArgs) Handles txtcolliscarico.GotFocus
        Me.txtcolliscarico.BackColor = Color.Bisque
    End Sub


    Private Sub txtcolliscarico_LostFocus(sender As Object, e As EventArgs) Handles txtcolliscarico.LostFocus
        Me.txtcolliscarico.BackColor = Color.WhiteSmoke
    End Sub

    Private Sub txtcolliscarico_TextChanged(sender As Object, e As EventArgs) Handles txtcolliscarico.TextChanged

    End Sub

    Private Sub txtcollicarico_GotFocus(sender As Object, e As EventArgs) Handles txtcollicarico.GotFocus
        Me.txtcollicarico.BackColor = Color.Bisque
    End Sub

    Private Sub txtcollicarico_LostFocus(sender As Object, e As EventArgs) Handles txtcollicarico.LostFocus
        Me.txtcollicarico.BackColor = Color.WhiteSmoke
    End Sub

    Private Sub txtcollicarico_TextChanged(sender As Object, e As EventArgs) Handles txtcollicarico.TextChanged

    End Sub

    ''' <summary>
    ''' Requires the operation to have been saved, meaning at least one side has a warehouse id.
    ''' Only the load-side info is passed to view_lista_lotto_per_imballi, which opens modally.
    ''' </summary>
    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        If info_magazzino_carico.id_magazzino = 0 And info_magazzino_scarico.id_magazzino = 0 Then
            MsgBox("Salvare prima l'operazione", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
        Dim view_lista_lotto_imballo1 As New view_lista_lotto_per_imballi(Me.info_magazzino_carico)
        view_lista_lotto_imballo1.ShowDialog()
    End Sub

    ''' <summary>
    ''' Reports the load packaging's confezionato flag, which is set by the picker's chkgiacvend box
    ''' and cleared by Button11.
    ''' </summary>
    Private Sub tlsinfoimballocarico_Click(sender As Object, e As EventArgs) Handles tlsinfoimballocarico.Click
        If info_magazzino_carico.confezionato = True Then
            MsgBox("Imballo confezionato")
        Else
            MsgBox("Imballo non confezionato")
        End If
    End Sub
End Class
