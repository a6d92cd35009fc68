Imports ixtelio
''' <summary>
''' Company settings (toolbar "Azienda", File ▸ Azienda): edits the azienda row with id 1 through
''' manager_tabella_azienda. The whole row is read into info and written back with
''' aggiornamento_record, so the fields not shown here keep their stored values. The VAT number is
''' only shown: it is written by the activation (codice_attivazione), not here.
''' </summary>
Public Class view_azienda

    ''' <summary>
    ''' Holds the whole company row from the last carica until Salva writes it back; it is Nothing
    ''' when the row was not found, and the Salva and logo handlers test for that before touching
    ''' it.
    ''' </summary>
    Dim info As tabella_azienda
    ''' <summary>
    ''' The manager is built once with the form and serves both the read in carica and the write in
    ''' tlssalva_Click.
    ''' </summary>
    Dim mng As New manager_tabella_azienda(stringa_di_connesione)

    Private Sub view_azienda_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The form's font keeps its family and takes the size from user settings, converted to
        ' Single because Font needs a Single size.
        Me.Font = New Font(Me.Font.FontFamily, CSng((My.Settings.dimensione_font)))
        cmbproviderordine.Items.Clear()
        ' The two values view_dettagli_testata_documento and view_lista_ordini_portale recognise.
        cmbproviderordine.Items.Add("mdb")
        cmbproviderordine.Items.Add("accdb")
        ' carica runs after the provider items are added, so the stored provider_ordine is set on
        ' a combo that already holds both choices.
        carica()
    End Sub

    Private Sub view_azienda_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' The picture box holds a copied Bitmap that the form owns, so it is disposed here to free
        ' its GDI resources.
        If Not IsNothing(piclogo.Image) Then piclogo.Image.Dispose()
    End Sub

    Private Sub carica()
        Try
            ' Only id_azienda is set on the probe object; dettagli_record uses it to find the row
            ' and returns a filled object, or Nothing when there is no match.
            info = New tabella_azienda
            info.id_azienda = 1
            info = mng.dettagli_record(info)
            If IsNothing(info) Then
                MsgBox("Attenzione dati azienda non trovati", MsgBoxStyle.Exclamation, "DrateZo")
                ' The close is posted to the message loop rather than called directly, so the form
                ' closes once Load has finished.
                BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                Exit Sub
            End If
            ' A new logo file is only sent to the database when chosen in this session.
            info.path_immagine = ""

            With info
                txtdenominazione.Text = .denominazione
                txtsottointestazione.Text = .sottointestazione
                txtindirizzo.Text = .indirizzo
                txtcap.Text = .cap
                txtcitta.Text = .citta
                txtprov.Text = .prov
                txtpartitaiva.Text = .partita_iva
                txtcodicefiscale.Text = .codice_fiscale
                txttelefono.Text = .telefono
                txtfax.Text = .fax
                txtcellulare.Text = .cellulare
                txtemail.Text = .email
                txtsitoweb.Text = .sito_web
                txtrea.Text = .rea
                txtcciaa.Text = .CCIAA
                txtlegalerappresentante.Text = .legalerappresentante
                chksolologo.Checked = .usa_solo_logo
                chkcartaintestata.Checked = .carta_intestasta
                chkfrantoiano.Checked = .frantoiano
                chkconfezionatore.Checked = .confezionatore
                chkcommerciante.Checked = .commerciante

                ' A NumericUpDown throws if Value is set outside Minimum..Maximum, so the stored
                ' count is clamped first. For example, if Maximum were 6, a stored 9 would show as
                ' 6, and on Salva the 6 would be written back.
                txtdecimali.Value = Math.Max(txtdecimali.Minimum, Math.Min(txtdecimali.Maximum, .decimali))
                txtdecimaliqta.Value = Math.Max(txtdecimaliqta.Minimum, Math.Min(txtdecimaliqta.Maximum, .decimali_qta))
                txtformatocodice.Text = .formato_codice
                txtbndo.Text = .bndo
                txtregimefiscale.Text = .regime_fiscale
                txtluogopartenza.Text = .luogo_di_partenza
                txtdescrizionecmr.Text = .descrizione_cmr
                txtpesopedane.Text = .peso_pedane
                txtnotificaspedizione.Text = .notifica_spedizione
                txttiporitenuta.Text = .tipo_ritenuta
                txtcausaleritenuta.Text = .causale_pagamento_ritenuta
                txtletteradocumenti.Text = .lettera_documenti
                chkprezzoivato.Checked = .usa_prezzo_ivato
                chkdisattivagiacenze.Checked = .disattiva_controllo_giacenze
                chkbarcodelotti.Checked = .visualizza_barcode_lotti
                chkattivaorario.Checked = .attiva_orario

                txtusersian.Text = .usersian
                txtpasswordsian.Text = .passwordsian
                txtpathsian.Text = .pathsian
                txtpathesportasian.Text = .path_esporta_sian
                txtannatalavorazione.Text = .annata_lavorazione
                txtnumerocontatoresian.Text = .numero_contatore_sian
                txtcostomolitura.Text = .costomolitura
                chkcontatoresian.Checked = .contatore_sian
                chklavoralottirecipiente.Checked = .lavora_lotti_recipiente

                txtuserfe.Text = .user_fattura_elettronica
                txtpasswordfe.Text = .password_fattura_elettronica
                ' Negative stored numbers show as 0, and values above the control's Maximum show
                ' as Maximum.
                txtnumerazionefe.Value = Math.Max(0, Math.Min(txtnumerazionefe.Maximum, .numerazione_fattura_elettronica))
                txtletterafe.Text = .lettera_numero_fattura_elettronica
                txtmiocodiceunivoco.Text = .mio_codice_univoco
                txtpecfe.Text = .pec_fattura_eletronica
                txtpivafe.Text = .partita_iva_fattura_elettronica
                txtcffe.Text = .codice_fiscale_fattura_elettronica
                txtdenfe.Text = .den_fattura_elettronica
                txtindfe.Text = .ind_fattura_elettronica
                txtcapfe.Text = .cap_fattura_elettronica
                txtcitfe.Text = .cit_fattura_elettronica
                txtprovfe.Text = .prov_fattura_elettronica

                txtpathordini.Text = .path_ordini
                cmbproviderordine.Text = .provider_ordine
                txtpatharticoli.Text = .patharticoli
                txtutilecedi.Text = .utile_cedi
            End With
            ' Called after path_immagine has been cleared, so the logo shown comes from the stored
            ' name.
            mostra_logo()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    ''' <summary>
    ''' dettagli_record writes the stored logo to C:\dratezo_basedati\logo\&lt;nome_immagine&gt;, the
    ''' file the reports use; a newly chosen file is shown from where it was picked.
    ''' </summary>
    Private Sub mostra_logo()
        ' The previous image is released before any new one is loaded, so repeated reloads or logo
        ' changes do not pile up bitmaps.
        If Not IsNothing(piclogo.Image) Then
            piclogo.Image.Dispose()
            piclogo.Image = Nothing
        End If
        Dim percorso As String = ""
        ' A file picked in this session takes priority over the stored name. After btnlogo picks
        ' D:\img\a.png, that file is shown; after a save, carica clears the path and the stored
        ' name is used.
        If info.path_immagine <> "" Then
            percorso = info.path_immagine
        ElseIf info.nome_immagine <> "" Then
            percorso = "C:\dratezo_basedati\logo\" & info.nome_immagine
        End If
        ' When the file is missing, the box stays empty instead of Image.FromFile throwing.
        If percorso <> "" AndAlso IO.File.Exists(percorso) Then
            ' Read through a copy so the file is not kept locked while shown.
            Using img As Image = Image.FromFile(percorso)
                piclogo.Image = New Bitmap(img)
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Numeric text in the current culture, or 0 when blank or not a number.
    ''' </summary>
    Private Function numero(ByVal testo As String) As Double
        ' Both IsNumeric and CDbl use the current culture. With a comma decimal separator, "2,5"
        ' gives 2.5, while "" or "abc" gives 0.
        If IsNumeric(testo) Then
            Return CDbl(testo)
        Else
            Return 0
        End If
    End Function

    Private Sub tlssalva_Click(sender As System.Object, e As System.EventArgs) Handles tlssalva.Click
        ' When the load failed there is no row to update.
        If IsNothing(info) Then Exit Sub
        ' Validate commits the focused control's pending edit, such as a number typed into a
        ' NumericUpDown but not yet accepted, before the values are read.
        Me.Validate()
        If txtdenominazione.Text = "" Then
            MsgBox("Campo denominazione obbligatorio", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If

        With info
            .denominazione = txtdenominazione.Text
            .sottointestazione = txtsottointestazione.Text
            .indirizzo = txtindirizzo.Text
            .cap = txtcap.Text
            .citta = txtcitta.Text
            .prov = txtprov.Text
            .codice_fiscale = txtcodicefiscale.Text
            .telefono = txttelefono.Text
            .fax = txtfax.Text
            .cellulare = txtcellulare.Text
            .email = txtemail.Text
            .sito_web = txtsitoweb.Text
            .rea = txtrea.Text
            .CCIAA = txtcciaa.Text
            .legalerappresentante = txtlegalerappresentante.Text
            .usa_solo_logo = chksolologo.Checked
            .carta_intestasta = chkcartaintestata.Checked
            .frantoiano = chkfrantoiano.Checked
            .confezionatore = chkconfezionatore.Checked
            .commerciante = chkcommerciante.Checked

            ' These are the clamped values from carica, or the user's edits, converted from the
            ' control's Decimal.
            .decimali = txtdecimali.Value
            .decimali_qta = txtdecimaliqta.Value
            .formato_codice = txtformatocodice.Text
            .bndo = txtbndo.Text
            .regime_fiscale = txtregimefiscale.Text
            .luogo_di_partenza = txtluogopartenza.Text
            .descrizione_cmr = txtdescrizionecmr.Text
            ' A blank or non-numeric weight is saved as 0, not rejected.
            .peso_pedane = numero(txtpesopedane.Text)
            .notifica_spedizione = txtnotificaspedizione.Text
            .tipo_ritenuta = txttiporitenuta.Text
            .causale_pagamento_ritenuta = txtcausaleritenuta.Text
            .lettera_documenti = txtletteradocumenti.Text
            .usa_prezzo_ivato = chkprezzoivato.Checked
            .disattiva_controllo_giacenze = chkdisattivagiacenze.Checked
            .visualizza_barcode_lotti = chkbarcodelotti.Checked
            .attiva_orario = chkattivaorario.Checked

            .usersian = txtusersian.Text
            .passwordsian = txtpasswordsian.Text
            .pathsian = txtpathsian.Text
            .path_esporta_sian = txtpathesportasian.Text
            .annata_lavorazione = txtannatalavorazione.Text
            .numero_contatore_sian = txtnumerocontatoresian.Text
            .costomolitura = numero(txtcostomolitura.Text)
            .contatore_sian = chkcontatoresian.Checked
            .lavora_lotti_recipiente = chklavoralottirecipiente.Checked

            .user_fattura_elettronica = txtuserfe.Text
            .password_fattura_elettronica = txtpasswordfe.Text
            .numerazione_fattura_elettronica = txtnumerazionefe.Value
            .lettera_numero_fattura_elettronica = txtletterafe.Text
            .mio_codice_univoco = txtmiocodiceunivoco.Text
            .pec_fattura_eletronica = txtpecfe.Text
            .partita_iva_fattura_elettronica = txtpivafe.Text
            .codice_fiscale_fattura_elettronica = txtcffe.Text
            .den_fattura_elettronica = txtdenfe.Text
            .ind_fattura_elettronica = txtindfe.Text
            .cap_fattura_elettronica = txtcapfe.Text
            .cit_fattura_elettronica = txtcitfe.Text
            .prov_fattura_elettronica = txtprovfe.Text

            .path_ordini = txtpathordini.Text
            .provider_ordine = cmbproviderordine.Text
            .patharticoli = txtpatharticoli.Text
            .utile_cedi = numero(txtutilecedi.Text)
        End With

        ' When the update returns False, no message is shown and the edits stay both on screen and
        ' in info, so Salva can be pressed again.
        If mng.aggiornamento_record(info) Then
            MsgBox("Aggiornamento avvenuto con successo", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Messaggio")
            ' Reload so the logo written to the logo folder is the one shown.
            carica()
        End If
    End Sub

    ''' <summary>
    ''' Discards unsaved edits and an unsaved logo choice by reading the row again.
    ''' </summary>
    Private Sub tlsricarica_Click(sender As System.Object, e As System.EventArgs) Handles tlsricarica.Click
        carica()
    End Sub

    Private Sub btnlogo_Click(sender As System.Object, e As System.EventArgs) Handles btnlogo.Click
        If IsNothing(info) Then Exit Sub
        Dim ofd As New OpenFileDialog
        ' The second filter entry allows any file, so a non-image file can be chosen; mostra_logo
        ' then fails on it through Image.FromFile.
        ofd.Filter = "Immagini|*.jpg;*.jpeg;*.png;*.bmp;*.gif|Tutti i file|*.*"
        If ofd.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Saved on Salva: aggiornamento_record reads the file into the immagine column.
            info.path_immagine = ofd.FileName
            ' The file name alone becomes nome_immagine. Only the name is stored with the picture,
            ' not the folder it came from.
            info.nome_immagine = IO.Path.GetFileName(ofd.FileName)
            mostra_logo()
        End If
        ' The dialog is disposed whether or not a file was chosen.
        ofd.Dispose()
    End Sub

    Private Sub btnrimuovilogo_Click(sender As System.Object, e As System.EventArgs) Handles btnrimuovilogo.Click
        If IsNothing(info) Then Exit Sub
        ' With no name the reports print no logo and dettagli_record writes no file.
        info.path_immagine = ""
        info.nome_immagine = ""
        ' With both fields empty, mostra_logo finds no path and leaves the box blank.
        mostra_logo()
    End Sub

    ''' <summary>
    ''' Returns the passed path unchanged when the dialog is cancelled, so the text box keeps its
    ''' old value. The dialog opens on the current path when that path exists.
    ''' </summary>
    Private Function scegli_cartella(ByVal attuale As String) As String
        Dim fbd As New FolderBrowserDialog
        fbd.SelectedPath = attuale
        If fbd.ShowDialog = Windows.Forms.DialogResult.OK Then
            attuale = fbd.SelectedPath
        End If
        fbd.Dispose()
        Return attuale
    End Function

    Private Sub btnpathsian_Click(sender As System.Object, e As System.EventArgs) Handles btnpathsian.Click
        txtpathsian.Text = scegli_cartella(txtpathsian.Text)
    End Sub

    Private Sub btnpathesportasian_Click(sender As System.Object, e As System.EventArgs) Handles btnpathesportasian.Click
        txtpathesportasian.Text = scegli_cartella(txtpathesportasian.Text)
    End Sub

    Private Sub btnpatharticoli_Click(sender As System.Object, e As System.EventArgs) Handles btnpatharticoli.Click
        txtpatharticoli.Text = scegli_cartella(txtpatharticoli.Text)
    End Sub

    Private Sub btnpathordini_Click(sender As System.Object, e As System.EventArgs) Handles btnpathordini.Click
        ' No info check is needed here: only the text box and combo change, and Salva copies them
        ' into info.
        Dim ofd As New OpenFileDialog
        ofd.Filter = "Archivio ordini|*.mdb;*.accdb"
        If ofd.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtpathordini.Text = ofd.FileName
            ' The provider follows the file's extension.
            cmbproviderordine.Text = IO.Path.GetExtension(ofd.FileName).TrimStart("."c).ToLower
        End If
        ofd.Dispose()
    End Sub
End Class
