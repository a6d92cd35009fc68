' Resets the product form and its shared info_articoli record to a blank state for a new article,
' and asks for confirmation before closing with unsaved edits. azzera_campi clears every control,
' releases the picture and empties both grids, then proposes a new code through suggerisci_codice
' and reloads the purchase price lists. azzera_variabile zeroes the record and then applies the
' default VAT rate, which updates both the record and cmbaliquota. On closing, the eseguiop and
' tastiera flags decide whether the user is asked to confirm.
Imports ixtelio
Partial Public Class view_prodotti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the company record with id 1 to get its code format, then asks the article manager for
    ''' a new numeric code. When a format is set, it is used as a .NET numeric format string, so
    ''' code 42 with format "00000" shows as "00042".
    ''' </summary>
    Private Sub suggerisci_codice()

        Dim info_ditta As New tabella_azienda
        Dim info_ditta_manager As New manager_tabella_azienda(stringa_di_connesione)
        info_ditta.id_azienda = 1
        'carico info dell'azienda
        info_ditta = info_ditta_manager.dettagli_record(info_ditta)

        Dim articoli_manager As New manager_tabella_articoli(stringa_di_connesione)
        Dim codice_prodotto As Integer

        codice_prodotto = articoli_manager.crea_codice()
        If info_ditta.formato_codice <> "" Then
            txtcodice.Text = codice_prodotto.ToString(info_ditta.formato_codice)

        Else
            ' With no format set, the integer is shown with its plain digits through VB's implicit
            ' conversion.
            txtcodice.Text = codice_prodotto

        End If

    End Sub
    ''' <summary>
    ''' Applies the default VAT rate to both the record and the combo. When no default exists, the
    ''' id is set to 0 and the combo is cleared so no earlier rate stays behind.
    ''' </summary>
    Private Sub carica_aliquote_predefinito()
        Dim aliquota_iva As New tabella_aliquote_iva
        Dim manager_iva As New manager_tabella_aliquoteiva(stringa_di_connesione)


        aliquota_iva = manager_iva.record_predefinito()

        If Not IsNothing(aliquota_iva) Then

            info_articoli.fk_idiva = aliquota_iva.id_iva
            cmbaliquota.Text = aliquota_iva.descrizione_iva
        Else
            info_articoli.fk_idiva = 0
            cmbaliquota.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Checkbox and radio states are set through the numeric 0, which VB converts to False.
    ''' </summary>
    Private Sub azzera_campi()
        txtcodice.Text = ""
        txtdescrzizione.Text = ""
        cmbcategoria.Text = ""
        cmbsottocategoria.Text = ""
        cnbum.Text = ""
        txtpzacq.Text = ""
        cmbaliquota.Text = ""
        cmbfornitore.Text = ""
        txtscortamin.Text = ""
        txtriord.Text = ""
        txtbarcode.Text = ""
        txtannotazioni.Text = ""
        chkblocca.Checked = 0
        txtpzvendnet.Text = ""

        cmborsian.Text = ""
        cmbcatsian.Text = ""
        chkbio.Checked = 0
        chkef.Checked = 0
        chkprimasprem.Checked = 0
        cmbcultivar.Text = ""
        cmbregistro.Text = ""
        txtcodlotto.Text = ""
        chkct.Checked = 0
        chkinconv.Checked = 0

        chksian.Checked = 0
        ' Turns the registry combo and its button back on, so a new article starts with registry
        ' selection available.
        cmbregistro.Enabled = True
        btnreg.Enabled = True
        txtdscmr.Text = ""
        txtnom.Text = ""
        rbacqua.Checked = 0
        rbdop.Checked = 0
        rbbio.Checked = 0
        txttiplist.Text = ""
        ' Disposes the current image before dropping the reference, releasing its resources
        ' instead of waiting for garbage collection.
        If Not (IsNothing(PictureBox1.Image)) Then
            PictureBox1.Image.Dispose()
            PictureBox1.Image = Nothing
        End If

        rbf2.Checked = 0
        rbf3.Checked = 0
        rbf4.Checked = 0
        rbf5.Checked = 0

        dtgriorspsian.Rows.Clear()
        dtgrid.Rows.Clear()
        ' Runs after txtcodice has been blanked, so the suggested code replaces the empty value.
        suggerisci_codice()
        carica_listini_acquisto()
    End Sub
    ''' <summary>
    ''' Resets every field of the record shared with the rest of the form to zero or an empty
    ''' string.
    ''' </summary>
    Private Sub azzera_variabile()
        info_articoli.id_prodotto = 0
        info_articoli.codice = ""
        info_articoli.nomeclatura = ""
        info_articoli.descrizione = ""
        info_articoli.fk_idcategoria = 0
        info_articoli.descrizione_categoria = ""
        info_articoli.fk_idsottocategoria = 0
        info_articoli.descrizione_sottocategoria = ""
        info_articoli.fk_idum = 0
        info_articoli.descrizione_um = ""
        info_articoli.prezzo_acquistonetto = 0
        info_articoli.prezzo_acquistoivato = 0
        info_articoli.fk_idiva = 0
        info_articoli.cod_iva = ""
        info_articoli.fk_idanagrafica = 0
        info_articoli.denominazione_anagrafica = ""
        info_articoli.scorta_minima = 0
        info_articoli.riordino = 0
        info_articoli.barcode = ""
        info_articoli.annotazione = ""
        info_articoli.blocca_prezzo = 0
        info_articoli.prezzo_vendita_netto = 0
        info_articoli.fk_categoria_sian = 0
        info_articoli.descrizione_categoria_sian = ""
        info_articoli.fk_origine_sian = 0
        info_articoli.descrizione_origine_sian = ""
        info_articoli.descrizione_origine_specifica_sian = ""
        info_articoli.estratto_a_freddo = 0
        info_articoli.prima_spremitura = 0
        info_articoli.biologico = 0
        info_articoli.fk_cultivar = 0
        info_articoli.descrizione_cultivar = ""
        info_articoli.fkregistro = 0
        info_articoli.descrizione_registro = ""
        info_articoli.codice_lotto = ""
        info_articoli.conto_terzi = 0
        info_articoli.in_conversione = 0
        info_articoli.descrizione_cmr = ""
        info_articoli.pred_acqua = 0
        info_articoli.pred_dop = 0
        info_articoli.pred_bio = 0
        info_articoli.path_articolo = ""
        info_articoli.f2 = 0
        info_articoli.f3 = 0
        info_articoli.f4 = 0
        info_articoli.f5 = 0
        ' Runs last because it overwrites the fk_idiva just zeroed above with the default rate
        ' when one exists.
        carica_aliquote_predefinito()

    End Sub

    Private Sub view_prodotti_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Every close reports OK to the caller, whether or not anything was saved.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub view_prodotti_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim msgresult As Integer
        ' Prompts only when keyboard edits were made and the operation was not carried out;
        ' otherwise the form closes without asking.
        If eseguiop = False And tastiera = True Then
            MsgBox("Attenzione non è stato salvata l'operazione", MsgBoxStyle.Exclamation, "DrateZo")
            ' A No answer cancels the close and keeps the form open, and Yes lets it close unsaved.
            msgresult = MsgBox("Vuoi chiudere lo stesso senza salvare?", MsgBoxStyle.YesNo, "DrateZo")
            If msgresult = MsgBoxResult.No Then
                e.Cancel = True
            End If
        End If
    End Sub
End Class
