' Extends the document-detail form with an import of grouped rows and a set of header, display and
' totals handlers. importa_righe_raggruppate lets the user tick other documents of the same
' anagrafica in a dialog and saves their allega and pagato flags. It builds reference text from
' their numbers and merges their lines into one grid row per article, net price and VAT key,
' placing these under a description row. Most other handlers copy a control's value into the
' shared info_testata header object, or flip a saved My.Settings flag and rebuild the grid columns
' through carica_colonne_righe. Handlers that affect totals call Me.Validate before
' conteggio_iva(False), so pending edits are committed first.
Imports ixtelio
Partial Public Class view_dettagli_testata_documento
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the ticked rows of the document-list dialog, which can come from several documents.
    ''' Each one is reloaded, its flags are saved, and its reference text is appended to two
    ''' accumulators. Its lines are merged into lista_ddt_appogio. The method then adds one
    ''' description row plus one row per merged group to DataGridView1 and calls the recount and VAT
    ''' routines. If the dialog is not confirmed with OK, nothing changes except the cursor.
    ''' </summary>
    Private Sub importa_righe_raggruppate()
        ' The wait cursor stays until the last line, whether or not the dialog was confirmed.
        Me.Cursor = Cursors.WaitCursor

        Dim info_azi As New tabella_azienda
        Dim mng_azi As New manager_tabella_azienda(stringa_di_connesione)
        info_azi.id_azienda = 1
        info_azi = mng_azi.dettagli_record(info_azi)


        ' The dialog is opened with the current header's anagrafica id, denomination, header id
        ' and year.
        Dim v1 As New view_lista_documenti_allegati(info_testata.fk_anagrafica, info_testata.denominazione, info_testata.id_testata, info_testata.anno)
        If v1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Validating the dialog first commits any pending cell edit, so the checkbox and flag
            ' values read below are the latest ones.
            v1.Validate()


            ' note_allegate builds a compact number/date list. note_allegate_documenti builds the
            ' readable description that heads the grouped rows.
            Dim note_allegate As String
            Dim note_allegate_documenti As String
            note_allegate = ""
            note_allegate_documenti = ""
            ' One filter object, reused for every selected document. Each pass overwrites its anno
            ' and fk_testata before the lines are listed.
            Dim info_rigo As New tabella_righe_documenti


            ' Accumulates the merged lines across all selected documents. Its order is the order
            ' in which each article/price/VAT combination first appears.
            Dim lista_ddt_appogio As New List(Of tabella_righe_documenti)
            Dim mng_righe As New manager_tabella_righe_documenti(stringa_di_connesione)
            ' Column layout of the dialog grid as used here: 0 is the header id, 7 the year, 8
            ' allega, 9 pagato, and 10 the selection tick.
            For ciclo As Integer = 0 To v1.dtgrid.RowCount - 1
                If v1.dtgrid.Item(10, ciclo).Value = True Then

                    Dim info_testata_doc As New tabella_testata_documenti
                    info_testata_doc.id_testata = v1.dtgrid.Item(0, ciclo).Value
                    info_testata_doc.anno = v1.dtgrid.Item(7, ciclo).Value
                    ' Reloads the full header from id and year, so the number, letter, date and
                    ' type codes below come from the stored record rather than from the grid.
                    info_testata_doc = mng.dettagli_record(info_testata_doc)

                    ' The allega and pagato values edited in the dialog replace the stored ones.
                    ' They are written back by aggiornamento_record further down.
                    info_testata_doc.allega = v1.dtgrid.Item(8, ciclo).Value
                    info_testata_doc.pagato = v1.dtgrid.Item(9, ciclo).Value
                    Dim num_numeree As String
                    num_numeree = ""
                    ' A Nothing letter compares equal to "" in VB, so it also gives the bare
                    ' number. Otherwise the result is number/letter, for example 12 and "A" give
                    ' "12/A".
                    If info_testata_doc.lettera = "" Then
                        num_numeree = info_testata_doc.numero_documento
                    Else
                        num_numeree = info_testata_doc.numero_documento & "/" & info_testata_doc.lettera
                    End If
                    Dim descrizione_fattura As String
                    ' The prefix is chosen from two different sources. TD02 is tested on the
                    ' selected document, and TD04 on the current form's info_tipodoc. Any other
                    ' case gives "Rif.", for example "Rif. <tipo> N. 12/A del <data>".
                    If info_testata_doc.codice_fattura_elettronica = "TD02" Then
                        descrizione_fattura = "Detrazione " & info_testata_doc.descrizione_tipodoc & " N. " & num_numeree & " del " & info_testata_doc.data_documento
                    Else
                        If info_tipodoc.tipo_doc_fattura_elettronica = "TD04" Then
                            descrizione_fattura = "Storno " & info_testata_doc.descrizione_tipodoc & " N. " & num_numeree & " del " & info_testata_doc.data_documento
                        Else
                            descrizione_fattura = "Rif. " & info_testata_doc.descrizione_tipodoc & " N. " & num_numeree & " del " & info_testata_doc.data_documento
                        End If
                    End If
                    ' Descriptions are joined with "-", so two documents give "Rif. … N. 12/A del
                    ' …-Rif. … N. 15 del …".
                    If note_allegate_documenti = "" Then
                        note_allegate_documenti = descrizione_fattura
                    Else
                        note_allegate_documenti = note_allegate_documenti & "-" & descrizione_fattura
                    End If

                    Dim elemento_allegato As String
                    elemento_allegato = ""
                    ' Compact format: number[/letter]]date, with "}" between documents. Document
                    ' 12/A then document 15 give "12/A]d1}15]d2", where d1 and d2 are their dates.
                    If note_allegate = "" Then
                        elemento_allegato = info_testata_doc.numero_documento
                        If info_testata_doc.lettera <> "" Then
                            elemento_allegato = elemento_allegato & "/" & info_testata_doc.lettera
                        End If
                        note_allegate = elemento_allegato & "]" & info_testata_doc.data_documento
                    Else
                        elemento_allegato = info_testata_doc.numero_documento
                        If info_testata_doc.lettera <> "" Then
                            elemento_allegato = elemento_allegato & "/" & info_testata_doc.lettera
                        End If
                        note_allegate = note_allegate & "}" & elemento_allegato & "]" & info_testata_doc.data_documento
                    End If
                    ' Persists the allega and pagato values taken from the dialog, before the
                    ' lines of this document are read.
                    mng.aggiornamento_record(info_testata_doc, Nothing)
                    ' Reassigned on every ticked row, so after the loop note_ddt holds the whole
                    ' accumulated list. It is blank if the last ticked document is TD02, or if the
                    ' current type code is TD02, TD04, TD05 or TD06.
                    info_testata.note_ddt = note_allegate
                    If info_testata_doc.codice_fattura_elettronica = "TD02" Then
                        info_testata.note_ddt = ""
                    End If

                    If info_tipodoc.tipo_doc_fattura_elettronica = "TD04" Then
                        info_testata.note_ddt = ""
                    End If

                    If info_tipodoc.tipo_doc_fattura_elettronica = "TD05" Then
                        info_testata.note_ddt = ""
                    End If


                    If info_tipodoc.tipo_doc_fattura_elettronica = "TD06" Then
                        info_testata.note_ddt = ""
                    End If

                    If info_tipodoc.tipo_doc_fattura_elettronica = "TD02" Then
                        info_testata.note_ddt = ""
                    End If


                    'raggruppo qui
                    info_rigo.anno = v1.dtgrid.Item(7, ciclo).Value
                    info_rigo.fk_testata = v1.dtgrid.Item(0, ciclo).Value
                    Dim lista_righe_doc As New List(Of tabella_righe_documenti)
                    ' Lists the lines that match the filter just set, meaning the lines of the
                    ' selected document for that year.
                    lista_righe_doc = mng_righe.elenco_record(info_rigo)
                    Dim aggiunto As Boolean
                    ' aggiunto records whether the current line was merged into an existing group.
                    ' When it stays False, the line is appended as a new group.
                    aggiunto = False
                    For ciclo_rig_doc As Integer = 0 To lista_righe_doc.Count - 1
                        Dim info_rigo_doc As New tabella_righe_documenti
                        info_rigo_doc = lista_righe_doc.Item(ciclo_rig_doc)

                        ' Negation happens before matching, so these lines group by their negative
                        ' price. Lines whose price is already negative or zero are left unchanged.
                        If info_testata_doc.codice_fattura_elettronica = "TD02" Then 'nota di detrazione
                            If info_rigo_doc.prezzo_netto > 0 Then
                                info_rigo_doc.prezzo_netto = info_rigo_doc.prezzo_netto * -1
                            End If

                        End If
                        ' With no groups yet, the first line always starts a new group.
                        If lista_ddt_appogio.Count = 0 Then
                            aggiunto = False
                        Else
                            For ciclo2 As Integer = 0 To lista_ddt_appogio.Count - 1
                                ' Grouping key: fk_articolo, prezzo_netto and fk_iva must all be
                                ' equal. For example, two lines for article 5 at price 2.00 with
                                ' VAT key 3, weighing 10 and 15, become one group of weight 25.
                                If info_rigo_doc.fk_articolo = lista_ddt_appogio.Item(ciclo2).fk_articolo And info_rigo_doc.prezzo_netto = lista_ddt_appogio.Item(ciclo2).prezzo_netto And info_rigo_doc.fk_iva = lista_ddt_appogio.Item(ciclo2).fk_iva Then
                                    aggiunto = True
                                    ' The existing group's conteggio_acolli flag decides what is
                                    ' summed: net weight when it is False, colli when it is True.
                                    ' The other quantity keeps the first line's value.
                                    If lista_ddt_appogio.Item(ciclo2).conteggio_acolli = False Then
                                        lista_ddt_appogio.Item(ciclo2).peso_netto = lista_ddt_appogio.Item(ciclo2).peso_netto + info_rigo_doc.peso_netto
                                    Else
                                        lista_ddt_appogio.Item(ciclo2).colli = lista_ddt_appogio.Item(ciclo2).colli + info_rigo_doc.colli
                                    End If
                                    ' The search stops at the first matching group, so a line is
                                    ' never added into two groups.
                                    Exit For
                                Else
                                    aggiunto = False
                                End If
                            Next
                        End If

                        If aggiunto = False Then
                            ' The line object itself becomes the group. Later merges change its
                            ' weight or colli only in memory, and no line update is issued here.
                            lista_ddt_appogio.Add(info_rigo_doc)
                        End If
                    Next
                    lista_righe_doc = Nothing
                End If
            Next
            'creo il rigo dei raggruppamenti delle merci 

            For ciclo_doc_app As Integer = 0 To lista_ddt_appogio.Count - 1
                ' For negative document types, net weight is forced negative only when positive.
                ' Colli are negated the same way, and only on rows counted by packages.
                If info_tipodoc.negativo = True Then
                    ' This runs after grouping, so the sums above are formed from the values as
                    ' read, and each group's total is then negated once.
                    If lista_ddt_appogio.Item(ciclo_doc_app).peso_netto > 0 Then
                        lista_ddt_appogio.Item(ciclo_doc_app).peso_netto = lista_ddt_appogio.Item(ciclo_doc_app).peso_netto * -1
                    End If
                    If lista_ddt_appogio.Item(ciclo_doc_app).conteggio_acolli = True AndAlso lista_ddt_appogio.Item(ciclo_doc_app).colli > 0 Then
                        lista_ddt_appogio.Item(ciclo_doc_app).colli = lista_ddt_appogio.Item(ciclo_doc_app).colli * -1
                    End If

                End If

            Next

            Dim info_rigo_bis As New tabella_righe_documenti
            ' The description row is built from an empty line object. Its description column holds
            ' note_allegate_documenti, and it passes True where grouped rows pass their note
            ' value.
            DataGridView1.Rows.Add("", info_rigo_bis.codice_articolo, info_rigo_bis.barcode, info_rigo_bis.codice_lotto, info_rigo_bis.fk_lotto_confezionato, info_rigo_bis.descrizione_imballo, info_rigo_bis.fk_imballo, info_rigo_bis.descrizione_recipiente, info_rigo_bis.fk_recipiente, note_allegate_documenti, info_rigo_bis.um, info_rigo_bis.fk_articolo, info_rigo_bis.fkregistro, info_rigo_bis.annata, info_rigo_bis.pedane, info_rigo_bis.colli1, info_rigo_bis.colli, info_rigo_bis.peso_lordo, info_rigo_bis.peso_netto, info_rigo_bis.prezzo_netto, info_rigo_bis.prezzo_ivato, info_rigo_bis.sconto, info_rigo_bis.importo_netto, info_rigo_bis.codice_iva, info_rigo_bis.fk_iva, info_rigo_bis.iva, info_rigo_bis.descrizione_iva, info_rigo_bis.imposta, True, info_rigo_bis.codice_nomeclatore, info_rigo_bis.fk_nomeclatore, info_rigo_bis.conteggio_acolli, info_rigo_bis.prezzo_acquisto, info_rigo_bis.prezzo_ordine, info_rigo_bis.utile_rigo, info_rigo_bis.utile_percentuale, info_rigo_bis.note_rigo, info_rigo_bis.importo_netto_acquisto, info_rigo_bis.peso_netto_cassetta, info_rigo_bis.peso_lordo_cassetta, info_rigo_bis.posizione, info_rigo_bis.targa, info_rigo_bis.testata_ddt, info_rigo_bis.rigo_ddt, info_rigo_bis.anno_ddt, info_rigo_bis.id_lotto_recipiente, "", info_rigo_bis.fk_pedana, info_rigo_bis.descrizione_pedana, info_rigo_bis.colore, info_rigo_bis.taglie, info_rigo_bis.confezionato, info_rigo_bis.fk_sottoimballo)
            info_rigo_bis = Nothing

            For cic_ddt As Integer = 0 To lista_ddt_appogio.Count - 1
                ' Values are passed in column order. Index 9 is the description, 18 peso_netto, 19
                ' prezzo_netto and 20 prezzo_ivato, which are the indexes the other handlers in
                ' this class rely on.
                DataGridView1.Rows.Add("", lista_ddt_appogio.Item(cic_ddt).codice_articolo, lista_ddt_appogio.Item(cic_ddt).barcode, lista_ddt_appogio.Item(cic_ddt).codice_lotto, lista_ddt_appogio.Item(cic_ddt).fk_lotto_confezionato, lista_ddt_appogio.Item(cic_ddt).descrizione_imballo, lista_ddt_appogio.Item(cic_ddt).fk_imballo, lista_ddt_appogio.Item(cic_ddt).descrizione_recipiente, lista_ddt_appogio.Item(cic_ddt).fk_recipiente, lista_ddt_appogio.Item(cic_ddt).descrizione_articolo, lista_ddt_appogio.Item(cic_ddt).um, lista_ddt_appogio.Item(cic_ddt).fk_articolo, lista_ddt_appogio.Item(cic_ddt).fkregistro, lista_ddt_appogio.Item(cic_ddt).annata, lista_ddt_appogio.Item(cic_ddt).pedane, lista_ddt_appogio.Item(cic_ddt).colli1, lista_ddt_appogio.Item(cic_ddt).colli, lista_ddt_appogio.Item(cic_ddt).peso_lordo, lista_ddt_appogio.Item(cic_ddt).peso_netto, lista_ddt_appogio.Item(cic_ddt).prezzo_netto, lista_ddt_appogio.Item(cic_ddt).prezzo_ivato, lista_ddt_appogio.Item(cic_ddt).sconto, lista_ddt_appogio.Item(cic_ddt).importo_netto, lista_ddt_appogio.Item(cic_ddt).codice_iva, lista_ddt_appogio.Item(cic_ddt).fk_iva, lista_ddt_appogio.Item(cic_ddt).iva, lista_ddt_appogio.Item(cic_ddt).descrizione_iva, lista_ddt_appogio.Item(cic_ddt).imposta, lista_ddt_appogio.Item(cic_ddt).note, lista_ddt_appogio.Item(cic_ddt).codice_nomeclatore, lista_ddt_appogio.Item(cic_ddt).fk_nomeclatore, lista_ddt_appogio.Item(cic_ddt).conteggio_acolli, lista_ddt_appogio.Item(cic_ddt).prezzo_acquisto, lista_ddt_appogio.Item(cic_ddt).prezzo_ordine, lista_ddt_appogio.Item(cic_ddt).utile_rigo, lista_ddt_appogio.Item(cic_ddt).utile_percentuale, lista_ddt_appogio.Item(cic_ddt).note_rigo, lista_ddt_appogio.Item(cic_ddt).importo_netto_acquisto, lista_ddt_appogio.Item(cic_ddt).peso_netto_cassetta, lista_ddt_appogio.Item(cic_ddt).peso_lordo_cassetta, lista_ddt_appogio.Item(cic_ddt).posizione, lista_ddt_appogio.Item(cic_ddt).targa, lista_ddt_appogio.Item(cic_ddt).testata_ddt, lista_ddt_appogio.Item(cic_ddt).rigo_ddt, lista_ddt_appogio.Item(cic_ddt).anno_ddt, lista_ddt_appogio.Item(cic_ddt).id_lotto_recipiente, "", lista_ddt_appogio.Item(cic_ddt).fk_pedana, lista_ddt_appogio.Item(cic_ddt).descrizione_pedana, lista_ddt_appogio.Item(cic_ddt).colore, lista_ddt_appogio.Item(cic_ddt).taglie, lista_ddt_appogio.Item(cic_ddt).confezionato, lista_ddt_appogio.Item(cic_ddt).fk_sottoimballo)
            Next

            ' These three calls run only after confirmation, once the description row and all
            ' grouped rows are in the grid.
            carica_ddt()
            riconteggia_righe()
            conteggio_iva(False)
        End If
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Records the price-mode choice on info_tipodoc and shows exactly one price column: 20
    ''' (VAT-inclusive) when checked, 19 (net) when not.
    ''' </summary>
    Private Sub chkpziv_CheckStateChanged(sender As Object, e As System.EventArgs) Handles chkpziv.CheckStateChanged
        info_tipodoc.usa_prezzo_ivato = chkpziv.Checked
        If chkpziv.Checked = True Then
            DataGridView1.Columns(19).Visible = False
            DataGridView1.Columns(20).Visible = True
        End If
        If chkpziv.Checked = False Then
            DataGridView1.Columns(19).Visible = True
            DataGridView1.Columns(20).Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Flips the saved ns_clpedane flag, keeps the menu tick and the tlstipopedane toolbar in step
    ''' with it, saves and reloads the settings, and rebuilds the grid columns.
    ''' </summary>
    Private Sub PedaneToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PedaneToolStripMenuItem.Click
        If My.Settings.ns_clpedane = False Then
            My.Settings.ns_clpedane = True
            PedaneToolStripMenuItem.Checked = True
            tlstipopedane.Visible = True
            My.Settings.Save()
            My.Settings.Reload()
            carica_colonne_righe()
        Else
            If My.Settings.ns_clpedane = True Then
                My.Settings.ns_clpedane = False
                PedaneToolStripMenuItem.Checked = False
                tlstipopedane.Visible = False
                My.Settings.Save()
                My.Settings.Reload()
                carica_colonne_righe()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Appends a chosen annotation to the description column (9) of the current grid row and saves
    ''' that row.
    ''' </summary>
    Private Sub btlnote_Click(sender As System.Object, e As System.EventArgs) Handles btlnote.Click
        ' If the grid cannot take focus, the last row is selected and its cell 1 becomes current,
        ' so there is a row to write to.
        If DataGridView1.Focus = False Then
            DataGridView1.Rows(DataGridView1.Rows.Count - 1).Selected = True
            DataGridView1.CurrentCell = DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(1)
        End If
        If DataGridView1.RowCount > 0 Then
            ' Any exception from the dialog, the lookup or the save is swallowed. The grid may
            ' then keep a partial change, and no message is shown.
            Try
                Dim var As New view_lista_annotazioni
                If var.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Dim info_anota As New tabella_annotazione_rigo
                    Dim mng_anota As New manager_tabella_annotazione_rigo(stringa_di_connesione)
                    ' The annotation id is read from column 0 of the row that is current in the
                    ' dialog grid.
                    info_anota.id_annotazione = var.dtgrid.Item(0, var.dtgrid.CurrentCell.RowIndex).Value
                    info_anota = mng_anota.dettagli_record(info_anota)
                    If IsNothing(info_anota) = False Then
                        ' Existing text is kept, and the new annotation goes on a new line below
                        ' it.
                        If DataGridView1.Item(9, DataGridView1.CurrentCell.RowIndex).Value <> "" Then
                            DataGridView1.Item(9, DataGridView1.CurrentCell.RowIndex).Value = DataGridView1.Item(9, DataGridView1.CurrentCell.RowIndex).Value & vbNewLine & info_anota.descrizione_annotazione
                        Else
                            DataGridView1.Item(9, DataGridView1.CurrentCell.RowIndex).Value = info_anota.descrizione_annotazione
                        End If
                        salva_rigo()
                    End If

                End If
                var.Close()
                var = Nothing
            Catch ex As Exception
            End Try
        End If
    End Sub
    Private Sub LinkLabel3_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Dim risp_input As String
        ' InputBox returns an empty string on Cancel, so cancelling also blanks the label and the
        ' saved dsscdoc setting.
        risp_input = InputBox("Cambia descrizione etichetta", "Descrizione")
        LinkLabel3.Text = risp_input
        My.Settings.dsscdoc = risp_input
        My.Settings.Save()
        My.Settings.Reload()
    End Sub
    Private Sub txtsconto_fattura_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtsconto_fattura.TextChanged
    End Sub
    Private Sub cmbbanca_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbbanca.SelectedIndexChanged
    End Sub
    Private Sub cmbpagamenti_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbpagamenti.SelectedIndexChanged
    End Sub
    Private Sub txtpos_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtpos.LostFocus
        ' Copied on LostFocus, so info_testata receives the value only when focus leaves the box,
        ' not on each keystroke.
        info_testata.posizione = txtpos.Text
    End Sub
    Private Sub txtpos_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtpos.TextChanged
    End Sub
    Private Sub txttrasb_LostFocus(sender As System.Object, e As System.EventArgs) Handles txttrasb.LostFocus
        ' txttrasb feeds both the header's trasbordo here and the company-wide notifica_spedizione
        ' in Button2_Click.
        info_testata.trasbordo = txttrasb.Text
    End Sub
    Private Sub txttrasb_TextChanged(sender As System.Object, e As System.EventArgs) Handles txttrasb.TextChanged
    End Sub
    Private Sub txtannotazionedoc_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtannotazionedoc.TextChanged
    End Sub
    Private Sub txtdest_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtdest.TextChanged
        ' Unlike the LostFocus handlers, this copies on every keystroke, so the header always
        ' matches the box.
        info_testata.nazione_destinazione = txtdest.Text
    End Sub
    ''' <summary>
    ''' Saves the txttrasb text as the company record's notifica_spedizione, always on the company
    ''' with id 1. A message appears only when the update returns True. Otherwise nothing is
    ''' reported.
    ''' </summary>
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Dim info_ass As New tabella_azienda
        info_ass.id_azienda = 1
        Dim mng_ass As New manager_tabella_azienda(stringa_di_connesione)
        info_ass = mng_ass.dettagli_record(info_ass)
        info_ass.notifica_spedizione = txttrasb.Text
        If mng_ass.aggiornamento_record(info_ass) = True Then
            MsgBox("Aggiornamento avvenuto con successo", vbInformation, "Aggiornamento")
        End If
    End Sub
    ''' <summary>
    ''' Clicking the tab strip while tab 2 is selected builds the payment schedule once. That
    ''' happens only if its grid is still empty and the header has a payment id above 0, so existing
    ''' rows are never regenerated here.
    ''' </summary>
    Private Sub TabControl1_Click(sender As Object, e As System.EventArgs) Handles TabControl1.Click
        If TabControl1.SelectedIndex = 2 Then
            If dtgridpag.RowCount = 0 And info_testata.fk_pagamento > 0 Then
                crea_scadenziario_pagamenti()
            End If
        End If
    End Sub
    Private Sub txtmot_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtmot.LostFocus
        info_testata.targa_motrice = txtmot.Text
    End Sub
    Private Sub txtmot_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtmot.TextChanged
    End Sub
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        aggiorna_anagrafica()
    End Sub
    ''' <summary>
    ''' Writes the customer fields shown on the form back to the anagrafica linked to the header.
    ''' With no linked anagrafica (id 0 or less) nothing happens.
    ''' </summary>
    Private Sub aggiorna_anagrafica()
        If info_testata.fk_anagrafica > 0 Then
            Dim info_anagrafica As New tabella_anagrafica
            info_anagrafica.id_anagrafica = info_testata.fk_anagrafica
            Dim mng_anagrafica As New manager_tabella_anagrafica(stringa_di_connesione)
            ' The record is reloaded first, so fields not overwritten below keep their stored
            ' values. The update's return value is ignored.
            info_anagrafica = mng_anagrafica.dettagli_record(info_anagrafica)
            info_anagrafica.denominazione = txtdenominazione.Text
            info_anagrafica.indirizzo = txtindirizzo.Text
            info_anagrafica.cap = txtcap.Text
            info_anagrafica.citta = txtcitta.Text
            info_anagrafica.prov = txtprov.Text
            info_anagrafica.partita_iva = txtpiva.Text
            info_anagrafica.codice_fiscale = txtcodfisc.Text
            mng_anagrafica.aggiornamento_record(info_anagrafica)
        End If
    End Sub

    ''' <summary>
    ''' Fills the letter combo from the company's lettera_documenti, split on single spaces. "A B C"
    ''' gives three items, and two adjacent spaces give an empty item.
    ''' </summary>
    Private Sub carica_lettera()
        Dim info_ass As New tabella_azienda
        info_ass.id_azienda = 1
        Dim mng_ass As New manager_tabella_azienda(stringa_di_connesione)
        info_ass = mng_ass.dettagli_record(info_ass)
        Dim array_lettera() As String
        array_lettera = info_ass.lettera_documenti.Split(" "c)
        ' Clearing first means repeated calls, for example after Button4, do not duplicate items.
        txtlettera.Items.Clear()
        For Each elemento As String In array_lettera
            txtlettera.Items.Add(elemento)
        Next
    End Sub
    ''' <summary>
    ''' Opens the letter editor and reloads the combo only on OK. Exceptions are swallowed without a
    ''' message.
    ''' </summary>
    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        Try
            Dim var As New view_lettera_documenti
            If var.ShowDialog = Windows.Forms.DialogResult.OK Then
                carica_lettera()
            End If
            var.Close()
            var = Nothing
        Catch ex As Exception

        End Try
    End Sub
    Private Sub txtlettera_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtlettera.LostFocus
        ' Covers text typed directly into the combo. Picking from the list is handled by
        ' SelectionChangeCommitted below.
        info_testata.lettera = txtlettera.Text
    End Sub
    Private Sub cmblistino_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmblistino.SelectedIndexChanged
    End Sub
    Private Sub txtnum_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtnum.TextChanged
    End Sub
    Private Sub txtlettera_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles txtlettera.SelectedIndexChanged
    End Sub

    Private Sub txtlettera_SelectionChangeCommitted(sender As System.Object, e As System.EventArgs) Handles txtlettera.SelectionChangeCommitted
        ' Reads the chosen item's text rather than Text, then runs controllo_numero_documento,
        ' since the letter is part of the document number.
        info_testata.lettera = txtlettera.GetItemText(txtlettera.SelectedItem)
        controllo_numero_documento()
    End Sub

    Private Sub txtabbuono_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtabbuono.LostFocus
        ' Validate commits the pending edit before conteggio_iva(False) recalculates. The same
        ' pair is used for the withholding fields and chkscimp.
        Me.Validate()
        conteggio_iva(False)
    End Sub
    Private Sub txtabbuono_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtabbuono.TextChanged
    End Sub
    Private Sub chkscimp_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkscimp.CheckedChanged
    End Sub
    Private Sub txtritacc_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtritacc.KeyPress
        ' A typed dot is turned into a comma, so both keys enter the same decimal separator.
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
    End Sub
    Private Sub txtritacc_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtritacc.LostFocus
        Me.Validate()
        conteggio_iva(False)

    End Sub
    Private Sub txtritacc_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtritacc.TextChanged
    End Sub
    Private Sub txtritena_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtritena.LostFocus
        Me.Validate()
        conteggio_iva(False)

    End Sub
    Private Sub chkscimp_CheckStateChanged(sender As System.Object, e As System.EventArgs) Handles chkscimp.CheckStateChanged

    End Sub
    Private Sub chkscimp_Click(sender As System.Object, e As System.EventArgs) Handles chkscimp.Click
        Me.Validate()
        conteggio_iva(False)

    End Sub

    ''' <summary>
    ''' Admin-only toggle of the saved nscl_pza flag. It follows the same save, reload and
    ''' rebuild-columns sequence as the other toggles. Non-admins only get the message.
    ''' </summary>
    Private Sub PrezzoAcqToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PrezzoAcqToolStripMenuItem.Click
        If info_account.amministratore = False Then
            MsgBox("Attenzione non sei abilitato ad eseguire questa operazione" & Chr(13) & Chr(10) & "perchè non hai i privilegi di amministratore", MsgBoxStyle.Critical, "DrateZo")
        Else
            If My.Settings.nscl_pza = False Then
                My.Settings.nscl_pza = True
                PrezzoAcqToolStripMenuItem.Checked = True
                My.Settings.Save()
                My.Settings.Reload()
                carica_colonne_righe()
            Else
                If My.Settings.nscl_pza = True Then
                    My.Settings.nscl_pza = False
                    PrezzoAcqToolStripMenuItem.Checked = False
                    My.Settings.Save()
                    My.Settings.Reload()
                    carica_colonne_righe()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same admin-only pattern, applied to the nscl_pzord flag and its menu tick.
    ''' </summary>
    Private Sub PrezzoOrdToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PrezzoOrdToolStripMenuItem.Click
        If info_account.amministratore = False Then
            MsgBox("Attenzione non sei abilitato ad eseguire questa operazione" & Chr(13) & Chr(10) & "perchè non hai i privilegi di amministratore", MsgBoxStyle.Critical, "DrateZo")
        Else
            If My.Settings.nscl_pzord = False Then
                My.Settings.nscl_pzord = True
                PrezzoOrdToolStripMenuItem.Checked = True
                My.Settings.Save()
                My.Settings.Reload()
                carica_colonne_righe()
            Else
                If My.Settings.nscl_pzord = True Then
                    My.Settings.nscl_pzord = False
                    PrezzoOrdToolStripMenuItem.Checked = False
                    My.Settings.Save()
                    My.Settings.Reload()
                    carica_colonne_righe()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Admin-only toggle of nscl_pzut. A True value also hides the profit labels and text boxes
    ''' (Label51/52, txtutile, txtutileperc), and a False value shows them again.
    ''' </summary>
    Private Sub UtileToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles UtileToolStripMenuItem.Click
        If info_account.amministratore = False Then
            MsgBox("Attenzione non sei abilitato ad eseguire questa operazione" & Chr(13) & Chr(10) & "perchè non hai i privilegi di amministratore", MsgBoxStyle.Critical, "DrateZo")
        Else
            If My.Settings.nscl_pzut = False Then
                My.Settings.nscl_pzut = True
                UtileToolStripMenuItem.Checked = True
                Label52.Visible = False
                txtutileperc.Visible = False
                Label51.Visible = False
                txtutile.Visible = False
                My.Settings.Save()
                My.Settings.Reload()
                carica_colonne_righe()
            Else
                If My.Settings.nscl_pzut = True Then
                    My.Settings.nscl_pzut = False
                    UtileToolStripMenuItem.Checked = False
                    Label52.Visible = True
                    txtutileperc.Visible = True
                    Label51.Visible = True
                    txtutile.Visible = True
                    My.Settings.Save()
                    My.Settings.Reload()
                    carica_colonne_righe()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Toggles nscl_nt like the other column flags, but without the administrator check.
    ''' </summary>
    Private Sub NoteToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles NoteToolStripMenuItem.Click
        If My.Settings.nscl_nt = False Then
            My.Settings.nscl_nt = True
            NoteToolStripMenuItem.Checked = True
            My.Settings.Save()
            My.Settings.Reload()
            carica_colonne_righe()
        Else
            If My.Settings.nscl_nt = True Then
                My.Settings.nscl_nt = False
                NoteToolStripMenuItem.Checked = False
                My.Settings.Save()
                My.Settings.Reload()
                carica_colonne_righe()
            End If
        End If
    End Sub
    Private Sub chkdi_Click(sender As Object, e As System.EventArgs) Handles chkdi.Click
    End Sub
End Class
