' Event handlers for a document-header form that store user choices on the shared info_testata
' record, save small edits back to related database records, and turn two persisted grid options
' on and off. The settings toggles save My.Settings and then call carica_colonne_righe so that the
' row grid is rebuilt with the new option. The numeric text boxes and the cassa rate combo all end
' with Me.Validate() followed by conteggio_iva(False). Each lookup creates a manager from
' Module1.stringa_di_connesione, reads the record with dettagli_record, and acts only when the
' result is not Nothing.
Imports ixtelio

Partial Public Class view_dettagli_testata_documento
    Inherits System.Windows.Forms.Form

    Private Sub NoteRigoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NoteRigoToolStripMenuItem.Click
        ' Flips nsclntrg. Save writes the new value and Reload reads the persisted values back
        ' before carica_colonne_righe rebuilds the row columns. The menu check mark is kept in
        ' step with the setting in both branches.
        If Not My.Settings.nsclntrg = True Then
            My.Settings.nsclntrg = True
            NoteRigoToolStripMenuItem.Checked = True
            My.Settings.Save()
            My.Settings.Reload()
            carica_colonne_righe()

        ElseIf My.Settings.nsclntrg = True Then
            My.Settings.nsclntrg = False
            NoteRigoToolStripMenuItem.Checked = False
            My.Settings.Save()
            My.Settings.Reload()
            carica_colonne_righe()
        End If
    End Sub

    Private Sub chkpgm_CheckedChanged(sender As Object, e As EventArgs) Handles chkpgm.CheckedChanged

    End Sub

    Private Sub txtagente_SelectedIndexChanged(sender As Object, e As EventArgs) Handles txtagente.SelectedIndexChanged

    End Sub

    Private Sub txtagente_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles txtagente.SelectionChangeCommitted
        ' SelectionChangeCommitted fires only when the user picks an item, so setting the combo
        ' from code does not overwrite fk_agente. The value is read late-bound from the selected
        ' item.
        info_testata.fk_agente = txtagente.SelectedItem.value

    End Sub

    Private Sub btnaggironacmr_Click(sender As Object, e As EventArgs) Handles btnaggironacmr.Click
        ' Reads the company record with id 1, replaces only its CMR description with the text box
        ' content and writes the whole record back. The success message appears only when
        ' aggiornamento_record returns True.
        Dim info_azienda As New tabella_azienda
        info_azienda.id_azienda = 1
        Dim manager_azienda As New manager_tabella_azienda(Module1.stringa_di_connesione)
        info_azienda = manager_azienda.dettagli_record(info_azienda)
        info_azienda.descrizione_cmr = txtcmr.Text
        If manager_azienda.aggiornamento_record(info_azienda) = True Then
            MsgBox("Aggiornamento avvenuto con successo", vbInformation + vbOKOnly, "Aggiornamento")
        End If
    End Sub

    Private Sub cmbaliquotacassa_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbaliquotacassa.SelectionChangeCommitted
        Dim iva As New tabella_aliquote_iva
        Dim manager_iva As New manager_tabella_aliquoteiva(Module1.stringa_di_connesione)
        ' The selected item's value is the VAT id used for the lookup.
        iva.id_iva = cmbaliquotacassa.SelectedItem.value
        iva = manager_iva.dettagli_record(iva)
        If Not IsNothing(iva) Then
            txtfkivacassa.Text = iva.id_iva
            txtrifamministrativo.Text = iva.descrizione_iva
            txtcodiceivacassa.Text = iva.codice_iva
            txtivacassa.Text = iva.iva
            ' Validate runs the focused control's validation before conteggio_iva(False) is
            ' called, so that call follows any edit just made.
            Me.Validate()
            conteggio_iva(False)
        Else
            ' When no VAT record is found, every cassa field is reset to 0 or empty, including the
            ' cassa percentage and txtritena, which the found branch leaves unchanged.
            txtfkivacassa.Text = 0
            txtrifamministrativo.Text = ""
            txtcodiceivacassa.Text = ""
            txtivacassa.Text = 0
            txtpercaliqcassa.Text = 0
            txtritena.Text = 0
            Me.Validate()
            conteggio_iva(False)
        End If
        iva = Nothing
        manager_iva = Nothing
    End Sub

    Private Sub txtpercritsuimp_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtpercritsuimp.KeyPress
        ' Turns a typed point into a comma, so entering 4.5 produces 4,5 for comma-decimal number
        ' parsing. The same swap is repeated for the other percentage and total boxes below.
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
    End Sub

    ''' <summary>
    ''' Leaving the field triggers the same validate-then-conteggio_iva(False) sequence as the cassa
    ''' combo.
    ''' </summary>
    Private Sub txtpercritsuimp_LostFocus(sender As Object, e As EventArgs) Handles txtpercritsuimp.LostFocus
        Me.Validate()
        conteggio_iva(False)
    End Sub

    Private Sub txtpercritsuimp_TextChanged(sender As Object, e As EventArgs) Handles txtpercritsuimp.TextChanged

    End Sub

    Private Sub txtpercaliqcassa_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtpercaliqcassa.KeyPress
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
    End Sub

    Private Sub txtpercaliqcassa_LostFocus(sender As Object, e As EventArgs) Handles txtpercaliqcassa.LostFocus
        Me.Validate()
        conteggio_iva(False)
    End Sub

    Private Sub txtpercaliqcassa_TextChanged(sender As Object, e As EventArgs) Handles txtpercaliqcassa.TextChanged

    End Sub

    Private Sub txtpercenasarco_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtpercenasarco.KeyPress
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
    End Sub

    Private Sub txtpercenasarco_LostFocus(sender As Object, e As EventArgs) Handles txtpercenasarco.LostFocus
        Me.Validate()
        conteggio_iva(False)
    End Sub

    Private Sub txtpercenasarco_TextChanged(sender As Object, e As EventArgs) Handles txtpercenasarco.TextChanged

    End Sub

    Private Sub txttotaleenasarco_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txttotaleenasarco.KeyPress
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If

    End Sub

    Private Sub txttotaleenasarco_LostFocus(sender As Object, e As EventArgs) Handles txttotaleenasarco.LostFocus
        Me.Validate()
        conteggio_iva(False)
    End Sub

    Private Sub txttotaleenasarco_TextChanged(sender As Object, e As EventArgs) Handles txttotaleenasarco.TextChanged

    End Sub

    Private Sub txtcolli_TextChanged(sender As Object, e As EventArgs) Handles txtcolli.TextChanged

    End Sub

    Private Sub dtgridpag_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles dtgridpag.EditingControlShowing
        ' DataGridView can reuse one editing control across cells, so the handler is always
        ' detached first. Otherwise it would stack up or stay active in other columns. It is then
        ' attached only when the current column index is 2, the third column.
        RemoveHandler e.Control.KeyPress, AddressOf Me.ap
        If dtgridpag.CurrentCellAddress.X = 2 Then
            AddHandler e.Control.KeyPress, AddressOf Me.ap
        End If
    End Sub

    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        Try
            ' Non-numeric text in either pallet box becomes 0 before it is copied, so only numeric
            ' text reaches the carrier record's pedane_date and pedane_rese.
            If Not IsNumeric(txtpedanedate.Text) = True Then
                txtpedanedate.Text = 0
            End If
            If Not IsNumeric(txtpedanerese.Text) = True Then
                txtpedanerese.Text = 0
            End If
            ' A carrier id of 0 or less skips the save entirely.
            If info_testata.fk_trasportatore > 0 Then
                'se è associato solo se c'è un fornitore
                Dim anagrafica As New tabella_anagrafica
                anagrafica.id_anagrafica = info_testata.fk_trasportatore
                Dim manager_anagrafica As New manager_tabella_anagrafica(Module1.stringa_di_connesione)
                anagrafica = manager_anagrafica.dettagli_record(anagrafica)
                If Not IsNothing(anagrafica) Then
                    anagrafica.pedane_date = txtpedanedate.Text
                    anagrafica.pedane_rese = txtpedanerese.Text
                    If manager_anagrafica.aggiornamento_record(anagrafica) = True Then
                    End If
                End If
                manager_anagrafica = Nothing
                anagrafica = Nothing
            End If

        Catch ex As Exception
            ' Any exception during the lookup or the update is shown in a message box instead of
            ' being raised.
            MsgBox(ex.Message, vbCritical + vbOKOnly, "DrateZo")
        End Try
    End Sub

    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        Try
            ' Using disposes the address dialog after it closes. The dialog is opened for the
            ' document's customer.
            Using view_indirizzi_aggiuntivi As New view_lista_indirizzi_aggiuntivi(info_testata.fk_anagrafica)
            If view_indirizzi_aggiuntivi.ShowDialog() = Windows.Forms.DialogResult.OK Then

                Dim indirizzo_aggiuntivo As New tabella_indirizzi_aggiuntivi
                ' The address id comes from column 0 of the dialog grid's current row. If no cell
                ' is current, CurrentCell is Nothing, and the resulting exception is shown by the
                ' Catch block.
                indirizzo_aggiuntivo.id_indirizzo_aggiuntivo = view_indirizzi_aggiuntivi.dtgrid.Item(0, view_indirizzi_aggiuntivi.dtgrid.CurrentCell.RowIndex).Value
                Dim manager_indirizzoaggiuntivo As New manager_tabella_indirizzi_aggiuntivi(Module1.stringa_di_connesione)
                indirizzo_aggiuntivo = manager_indirizzoaggiuntivo.dettagli_record(indirizzo_aggiuntivo)
                If Not IsNothing(indirizzo_aggiuntivo) Then
                    ' Only the address name is copied into the destination box; info_testata is
                    ' not changed here.
                    txtdest.Text = indirizzo_aggiuntivo.denominazione
                End If
                indirizzo_aggiuntivo = Nothing
                manager_indirizzoaggiuntivo = Nothing
            End If
            view_indirizzi_aggiuntivi.Close()
            End Using
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical + vbOKOnly, "DrateZo")
        End Try
    End Sub

    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        Try
            Using view As New view_fondi(info_testata.fk_anagrafica)
            If view.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim manager As manager_tabella_fondi = New manager_tabella_fondi(Module1.stringa_di_connesione)
                Dim fondo As tabella_fondi = New tabella_fondi
                ' The land id from column 0 of the chosen row is paired with the document's
                ' customer id for the lookup.
                fondo.id_terreno = view.dtgrid.Item(0, view.dtgrid.CurrentCell.RowIndex).Value
                fondo.fkanagrafica = info_testata.fk_anagrafica
                fondo = manager.dettagli_record(fondo)
                If Not IsNothing(fondo) = True Then
                    ' Stores both the id and the description on info_testata; Button13 later
                    ' clears these same two fields.
                    info_testata.fk_fondo_provenienza = fondo.id_terreno
                    info_testata.descrizione_fondo = fondo.descrizione_fondo
                    txtdsfondo.Text = fondo.descrizione_fondo
                    ' Adds a second line only when a particella is set. For example, particella 12
                    ' displays as the description followed by a line reading Particella n12.
                    If fondo.particella <> "" Then
                        txtdsfondo.Text &= vbCrLf & "Particella n" & fondo.particella
                    End If
                End If
            End If
            view.Close()
            End Using
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical + vbOKOnly, "DrateZo")
        End Try
    End Sub

    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click
        ' Returns the header to the no-fondo state: id 0 and an empty description, both on the
        ' record and in the text box.
        info_testata.fk_fondo_provenienza = 0
        info_testata.descrizione_fondo = ""
        txtdsfondo.Text = ""
    End Sub

    Private Sub PosizioniToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PosizioniToolStripMenuItem.Click
        ' Same save, reload and rebuild sequence as the row notes toggle, here applied to the
        ' nsclposz setting.
        If My.Settings.nsclposz = False Then
            My.Settings.nsclposz = True
            PosizioniToolStripMenuItem.Checked = True
            My.Settings.Save()
            My.Settings.Reload()
            carica_colonne_righe()

        ElseIf My.Settings.nsclposz = True Then
            My.Settings.nsclposz = False
            PosizioniToolStripMenuItem.Checked = False
            My.Settings.Save()
            My.Settings.Reload()
            carica_colonne_righe()
        End If
    End Sub

End Class
