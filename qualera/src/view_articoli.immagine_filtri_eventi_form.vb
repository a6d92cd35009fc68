' Backs the article form: it loads or clears the PNG picture, keeps the search-mode radio buttons
' in user settings, runs the filter dialog, and routes toolbar, link, grid and key events to the
' class's routines such as carica, inserisci and aggiorna. On Load, the saved search options are
' restored before any initial search, and on FormClosed they are written back. The connection in
' mng stays open for the form's lifetime and is closed at FormClosed. When attivadoppoclick is
' set, a double-click or Enter on Custom_grid1 sets DialogResult to OK, which closes the form when
' it was opened with ShowDialog and lets the caller read the selected row.
Imports ixtelio
Imports System.IO


Partial Public Class view_articoli
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One manager per form instance. FormClosed closes its connection and sets the field to
    ''' Nothing, so nothing may use it after the form has closed.
    ''' </summary>
    Private mng As manager_bancadati = New manager_bancadati
    ''' <summary>
    ''' Supplies the decimali count that sets the price column format, and is released by
    ''' distruggi_oggetto_info_azienda when the form closes.
    ''' </summary>
    Private info_azienda As model_azienda = New model_azienda
    
    ''''''''''''''''''''''''''''''''''''''
    '       CORPO DELLE FUNZIONI         '
    ''''''''''''''''''''''''''''''''''''''

    Private Sub carica_immagine()
        Try

            ' A new image is refused while one is shown, so the user must first run
            ' elimina_immagine, which clears both the picture and the stored path.
            If (Not IsNothing(PictureBox1.Image)) Then

                MsgBox("Attenzione rimuovere prima la vecchia immagine", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub
            End If


            Dim openFileDialog1 As OpenFileDialog = New OpenFileDialog

            ' Only .png files are offered in the dialog.
            openFileDialog1.Filter = "png |*.png"

            Dim iImage As Image

            If openFileDialog1.ShowDialog(Me) = DialogResult.OK Then
                txtpathimmagine.Text = openFileDialog1.FileName

                ' The path is checked before loading, so a missing file leaves the picture empty
                ' instead of raising an error. The picture itself is loaded through
                ' caricaImmagine.
                If (txtpathimmagine.Text <> "") Then
                    If (File.Exists(txtpathimmagine.Text)) Then
                        iImage = caricaImmagine(txtpathimmagine.Text)
                    Else
                        iImage = Nothing
                    End If
                Else
                    iImage = Nothing
                End If

                ' This assignment runs only after an OK in the dialog. Cancelling keeps the
                ' current picture and path unchanged.
                PictureBox1.Image = iImage

            End If

        Catch ex As Exception
            ' Any exception shows its message and then disposes the whole form, not just the
            ' current action. Most handlers in this class follow the same pattern.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    Private Sub elimina_immagine()
        Try
            ' Both the picture and the path are cleared, so the guard in carica_immagine lets the
            ' next load through.
            PictureBox1.Image = Nothing
            txtpathimmagine.Text = ""

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    Private Sub imposta_decimali_colonno_prezzo()
        ' Column 3 is hard-wired as the price column, the same index that txtcell_keypress checks.
        ' The format is "N" followed by the decimal count, so decimali = 3 gives "N3": three
        ' decimals with group separators, both following the current culture.
        dtgrid.Columns(3).DefaultCellStyle.Format = "N" & info_azienda.decimali
    End Sub

    Private Sub salva_paramteri_di_ricerca()
        Try
            ' Every radio button state is copied into user settings, mirroring
            ' setta_parametri_di_ricerca, so the next session opens with the same search field and
            ' match mode.
            My.Settings.cerca_articolo_per_codice = rbcodice.Checked
            My.Settings.cerca_articolo_per_descrizione = rbdescrizione.Checked
            My.Settings.cerca_articolo_per_barcode = rbbarcode.Checked

            My.Settings.voci_articolo_che_iniziano = rbinizia.Checked
            My.Settings.voci_articolo_che_contengono = rbcontengono.Checked
            My.Settings.voci_articolo_finiscono = rbfiniscono.Checked


            ' Save persists the values to the user's settings store, and Reload then re-reads what
            ' was stored.
            My.Settings.Save()
            My.Settings.Reload()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Restores the last search mode. Unlike most handlers here, its catch block does not dispose
    ''' the form, so Load can still finish if a setting cannot be read.
    ''' </summary>
    Private Sub setta_parametri_di_ricerca()
        Try
            rbcodice.Checked = My.Settings.cerca_articolo_per_codice
            rbdescrizione.Checked = My.Settings.cerca_articolo_per_descrizione
            rbbarcode.Checked = My.Settings.cerca_articolo_per_barcode

            rbinizia.Checked = My.Settings.voci_articolo_che_iniziano
            rbcontengono.Checked = My.Settings.voci_articolo_che_contengono
            rbfiniscono.Checked = My.Settings.voci_articolo_finiscono

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")

        End Try
    End Sub

    ''' <summary>
    ''' Opens the filter dialog modally. On OK, the chosen foreign keys and flags are copied into
    ''' info and carica runs. The info objects are released and the dialog is disposed whether the
    ''' user confirms or cancels.
    ''' </summary>
    Private Sub carica_filtri()
        Try
            ''''''chiamo il form 
            Dim form_filtri As view_filtri_articoli

            form_filtri = New qualera.view_filtri_articoli()


            ' info is created when absent so the assignments below always have a target object.
            If (IsNothing(info)) Then
                info = New model_articoli
            End If

            'visualizzo il filtro e preparo per una nuova ricerca
            If form_filtri.ShowDialog() = DialogResult.OK Then


                ' The "lavorazione" flag comes from the dialog's chkattivaricerca checkbox, not
                ' from its info object.
                info.lavorazione = form_filtri.chkattivaricerca.Checked

                ' The key fields are read from the dialog's own info object, which the dialog
                ' fills while the user picks values.
                info.fkregistro = form_filtri.info.fkregistro

                info.fk_categoria_sian = form_filtri.info.fk_categoria_sian
                info.fk_origine_sian = form_filtri.info.fk_origine_sian
                info.fk_cultivar = form_filtri.info.fk_cultivar

                info.fk_idanagrafica = form_filtri.info.fk_idanagrafica


                ' These five boolean flags are taken directly from the dialog's checkboxes.
                info.estratto_a_freddo = form_filtri.chkef.Checked
                info.prima_spremitura = form_filtri.chkps.Checked
                info.biologico = form_filtri.chkbio.Checked
                info.conto_terzi = form_filtri.chkct.Checked
                info.in_conversione = form_filtri.chkinconv.Checked

                carica()
            End If

            ' This cleanup runs on both the OK and cancel paths, after carica when there was one.
            ' A form shown with ShowDialog is not disposed when it closes, hence the explicit
            ' Dispose.
            distruggi_oggetto_info()
            form_filtri.distruggi_oggetto_info()
            form_filtri.Close()
            form_filtri.Dispose()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try


    End Sub

    ''''''''''''''''''''''''''''''''''''''''''
    '       EVENTI SUL FORM "ARTICOLI"     '
    ''''''''''''''''''''''''''''''''''''''''''

    Private Sub view_articoli_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' The info objects are released and the search options saved before the connection is
        ' closed and mng is cleared.
        distruggi_oggetto_info()
        distruggi_oggetto_info_azienda()
        salva_paramteri_di_ricerca()

        mng.chiudi_connessione()
        mng = Nothing

    End Sub

    ''' <summary>
    ''' setta_parametri_di_ricerca runs before the optional search below, so the restored radio
    ''' buttons are already set when carica runs.
    ''' </summary>
    Private Sub view_articoli_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ''setto alcuni parametri utili 
        setta_parametri_di_avvio()
        ''imposto il numero di decimali in griglia
        imposta_decimali_colonno_prezzo()
        ''visualizzo il form principale
        imposta_form()
        ''visualizzo la griglia vuota
        visualizza_form_griglia()
        ''setto l'ultima ricerca per codice,descrizione
        setta_parametri_di_ricerca()
        ''nascondo il pannello principale
        nascondi_form_dettagli()

        ' stringadacercare is preset before the form opens. When it is non-empty, the search box
        ' is filled and the search runs at once, so the form opens with results.
        If stringadacercare <> "" Then
            txtcerca.Text = stringadacercare
            carica()
        End If

        ''porto il focus sul campo di ricerca
        txtcerca.Select()

    End Sub

    ''''''''''''''''''''''''''''''''''''''''''
    '       EVENTI SULLA TOOL BAR          '
    ''''''''''''''''''''''''''''''''''''''''''
    Private Sub tlsinserisci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsinserisci.Click
        ' Each toolbar button hands off to a single routine of the class.
        inserisci()
    End Sub

    Private Sub tlsmodifica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsmodifica.Click
        aggiorna()
    End Sub
    Private Sub tlsdettagli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsdettagli.Click
        dettagli()
    End Sub
    Private Sub tlsnuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsnuovo.Click
        aggiungi()
    End Sub
    Private Sub tlselimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlselimina.Click
        elimina()
    End Sub
    Private Sub tlsricarica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsricarica.Click
        carica()
    End Sub
    ''' <summary>
    ''' The Back button discards the current info object and returns from the detail panel to the
    ''' grid.
    ''' </summary>
    Private Sub tlsindietro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsindietro.Click

        distruggi_oggetto_info()
        visualizza_form_griglia()
        nascondi_form_dettagli()
    End Sub


    ''''''''''''''''''''''''''''''''''''''''''
    '       EVENTI SULLA GRIDVIEW          '
    ''''''''''''''''''''''''''''''''''''''''''

    Private Sub Custom_grid1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Custom_grid1.CellContentClick

    End Sub

    ''' <summary>
    ''' Acts only when the grid has rows and attivadoppoclick is set, that is, when the form is used
    ''' as a picker. Setting DialogResult closes a form shown with ShowDialog and returns OK to the
    ''' caller.
    ''' </summary>
    Private Sub Custom_grid1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Custom_grid1.CellDoubleClick

        If Custom_grid1.RowCount > 0 Then
            If attivadoppoclick = True Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If

        End If
    End Sub

    Private Sub Custom_grid1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Custom_grid1.KeyDown

        If Custom_grid1.RowCount > 0 Then

            If attivadoppoclick = True Then
                If e.KeyCode = Keys.Enter Then
                    ' The key is marked as handled before the form closes with OK, so it is not
                    ' processed further as a normal Enter on the grid.
                    e.Handled = True

                    Me.DialogResult = Windows.Forms.DialogResult.OK
                End If
            End If

        End If
    End Sub


    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '       EVENTI SUI COLLEGAMENTI DEL PANNNELLO          '
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub lnkregistro_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkregistro.LinkClicked
        ' Each link in the detail panel hands off to its matching carica_ lookup routine.
        carica_registro()
    End Sub

    Private Sub lnkcategoria_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkcategoria.LinkClicked
        carica_categorie()
    End Sub

    Private Sub lnkorigine_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkorigine.LinkClicked
        carica_origine()
    End Sub
    Private Sub lnkoriginespecifica_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkoriginespecifica.LinkClicked
        carica_origine_specifica()

    End Sub

    Private Sub lnktipologia_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnktipologia.LinkClicked
        carica_tipologia()
    End Sub

    Private Sub tnkum_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles tnkum.LinkClicked
        carica_um()
    End Sub
   
    Private Sub lnksoggetto_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnksoggetto.LinkClicked
        carica_anagrafica()
    End Sub


    Private Sub lnkaliquote_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkaliquote.LinkClicked
        carica_aliquotaiva()
    End Sub
    ''' <summary>
    ''' Loading and removing the picture go through carica_immagine and elimina_immagine, which keep
    ''' the picture and the txtpathimmagine path in step.
    ''' </summary>
    Private Sub lnkcaricaimmagine_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkcaricaimmagine.LinkClicked

        carica_immagine()
    End Sub

    Private Sub lnkeliminaimmagine_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkeliminaimmagine.LinkClicked
        elimina_immagine()
    End Sub

    Private Sub lnkgeneraprezzi_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkgeneraprezzi.LinkClicked
        genera_prezzi_vendita()
    End Sub

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '       EVENTI SUL CONTROLLO UTENTE                    '
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub txtpzacq_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtpzacq.KeyPress
       

        
        ' "" & "." is simply ".". A typed period is replaced with a comma, so 12.5 typed in this
        ' field appears as 12,5. The same swap is repeated for the net sale price, minimum stock
        ' and reorder fields.
        If e.KeyChar = "" & "." Then
            e.KeyChar = ","
        End If
    End Sub

    Private Sub txtpzvendnet_ImeModeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtpzvendnet.ImeModeChanged
       
    End Sub

    Private Sub txtpzvendnet_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtpzvendnet.KeyPress
     

        If e.KeyChar = "" & "." Then
            e.KeyChar = ","
        End If

    End Sub

    Private Sub txtscortamin_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtscortamin.KeyPress
        
        If e.KeyChar = "" & "." Then
            e.KeyChar = ","
        End If
    End Sub

    Private Sub txtriord_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtriord.KeyPress
       
        If e.KeyChar = "" & "." Then
            e.KeyChar = ","
        End If
    End Sub
    ''' <summary>
    ''' The grid reuses its editing TextBox across cells, so the handler is removed before it is
    ''' added again. This keeps exactly one subscription however many times editing starts.
    ''' </summary>
    Private Sub dtgrid_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dtgrid.EditingControlShowing


        Try

            'column 3 (prezzo vendita extra)
            Dim tb As TextBox = CType(e.Control, TextBox)

            If tb IsNot Nothing Then
                RemoveHandler tb.KeyPress, AddressOf txtcell_keypress
                AddHandler tb.KeyPress, AddressOf txtcell_keypress

            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub


    Private Sub txtcell_keypress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' The handler is attached to the editing control for every column, so the column is
        ' checked here. Only column 3, the price column formatted in
        ' imposta_decimali_colonno_prezzo, gets the period-to-comma swap.
        If dtgrid.CurrentCell.ColumnIndex = 3 Then
            If e.KeyChar = "."c Then
                e.KeyChar = ","c
            End If
        End If

    End Sub

   ''' <summary>
   ''' The field initialisers for mng and info_azienda run before this body, so each form instance
   ''' gets its own manager and company model.
   ''' </summary>
   Public Sub New()

        ' Chiamata richiesta dalla finestra di progettazione
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().

    End Sub

    Private Sub txtcerca_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcerca.KeyDown
        ' Enter in the search box starts the same search as the reload button.
        If e.KeyCode = Keys.Enter Then
            carica()
        End If
    End Sub


    Private Sub txtpzvendnet_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtpzvendnet.TextChanged

    End Sub

    Private Sub dtgrid_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub

    Private Sub tlsfiltri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsfiltri.Click
        ' Opens the filter dialog, which applies its criteria through carica.
        carica_filtri()

    End Sub

    Private Sub lnkscalarino_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkscalarino.LinkClicked
        carica_scalarino()
    End Sub


    Private Sub txtcategoria_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcategoria.KeyDown
        ' Pressing Delete in each lookup box calls its own azzera_campo_ routine. The same pattern
        ' repeats for origine, tipologia, um, fornitore, aliquota and scalarino.
        If e.KeyCode = Keys.Delete Then
            azzera_campo_categorie()
        End If

    End Sub

    Private Sub txtorigine_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtorigine.KeyDown
        If e.KeyCode = Keys.Delete Then
            azzera_campo_origine()
        End If
    End Sub

    Private Sub txttipologia_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txttipologia.KeyDown
        If e.KeyCode = Keys.Delete Then
            azzera_campo_tipologia()
        End If
    End Sub

    Private Sub txtum_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtum.KeyDown
        If e.KeyCode = Keys.Delete Then
            azzera_campo_um()
        End If
    End Sub

    Private Sub txtfornitore_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtfornitore.KeyDown
        If e.KeyCode = Keys.Delete Then
            azzera_campo_anagrafica()
        End If
    End Sub

    Private Sub txtaliquota_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtaliquota.KeyDown
        If e.KeyCode = Keys.Delete Then
            azzera_campo_aliquota()
        End If
    End Sub

    Private Sub txtscalarino_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtscalarino.KeyDown
        If e.KeyCode = Keys.Delete Then
            azzera_campo_scalarino()
        End If
    End Sub


    Private Sub tlsvarianti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsvarianti.Click
        ' Opens the barcode, size and colour variants through carica_barcode_taglie_colori.
        carica_barcode_taglie_colori()
    End Sub

    Private Sub tlspulisci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlspulisci.Click
        ' Only the rows of Custom_grid1 are cleared. The info object and the detail panel are left
        ' as they are.
        Custom_grid1.Rows.Clear()
    End Sub

    Private Sub txtregistro_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtregistro.TextChanged

    End Sub

    Private Sub txtcategoria_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcategoria.TextChanged

    End Sub

    Private Sub dtgriorspsian_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgriorspsian.CellContentClick

    End Sub

End Class
