Imports ixtelio

Partial Public Class view_dettagli_testata_documento
    Inherits System.Windows.Forms.Form

#Region "RIGHE"
    Private Sub RigoToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles RigoToolStripMenuItem1.Click
        'come F1: rigo semplice
        view_dettagli_testata_documento_KeyDown(Me, New KeyEventArgs(Keys.F1))
    End Sub

    Private Sub RigoBarcodeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RigoBarcodeToolStripMenuItem.Click
        'come F5: rigo da compilare con la lettura del barcode
        view_dettagli_testata_documento_KeyDown(Me, New KeyEventArgs(Keys.F5))
    End Sub

    Private Sub RigoNoteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RigoNoteToolStripMenuItem.Click
        'rigo di sola annotazione: colonna 28 (nota) spuntata, testo nella descrizione
        DataGridView1.Rows.Add()
        ' The row just added is taken as the last one in the grid; the edits below use this index.
        Dim r As Integer = DataGridView1.Rows.Count - 1
        ' Ticking column 28 marks the row as a note line. The invoice-wide discount in
        ' txtsconto_fattura_LostFocus skips such lines, and the XML import stores its lines with
        ' note set to True in the same way.
        DataGridView1(28, r).Value = True
        DataGridView1.CurrentCell = DataGridView1.Rows(r).Cells(9)
        DataGridView1.Focus()
        ' BeginEdit(True) selects the cell's content, so the user types the note straight into
        ' column 9. Leaving the cell then raises CellEndEdit, which runs salva_rigo and
        ' conteggio_iva.
        DataGridView1.BeginEdit(True)
    End Sub

    Private Sub RigoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RigoToolStripMenuItem.Click
        'rigo con la causale (nomeclatore sian) scelta dalla lista
        Dim fnom As New view_lista_nomeclatore_sian
        If fnom.ShowDialog = DialogResult.OK Then
            Dim info As New tabella_nomeclatore_magazzino
            Dim tb As New manager_tabella_nomeclatore_magazzino(stringa_di_connesione)
            ' Column 0 of the row selected in the list dialog holds the id of the nomeclatore
            ' record, which dettagli_record then fills in.
            info.id_nomeclatore = fnom.dtgrid.Item(0, fnom.dtgrid.CurrentCell.RowIndex).Value
            info = tb.dettagli_record(info)
            If Not IsNothing(info) Then
                ' A row is added only when the lookup returns a record. When it returns Nothing,
                ' the grid is left as it was.
                DataGridView1.Rows.Add()
                Dim r As Integer = DataGridView1.Rows.Count - 1
                ' Column 28 is set to False so this row counts as a normal line. Columns 29 and 30
                ' carry the causale code and id, the same pair the import fills as
                ' codice_nomeclatore and fk_nomeclatore.
                DataGridView1(28, r).Value = False
                DataGridView1(29, r).Value = info.codice
                DataGridView1(30, r).Value = info.id_nomeclatore
                DataGridView1.CurrentCell = DataGridView1.Rows(r).Cells(1)
                DataGridView1.Focus()
            End If
        End If
        ' The dialog is disposed on both OK and Cancel.
        fnom.Dispose()
    End Sub

    'Elimina il rigo corrente: se è già memorizzato lo cancella anche dal database con i suoi movimenti
    Private Sub btnelimina_Click(sender As Object, e As EventArgs) Handles btnelimina.Click
        ' The grid is guarded against having no rows or no current cell, because the index below
        ' reads CurrentCell.RowIndex.
        If DataGridView1.RowCount = 0 Or IsNothing(DataGridView1.CurrentCell) Then Exit Sub
        Dim r As Integer = DataGridView1.CurrentCell.RowIndex
        ' A positive numeric id in column 0 means the row already exists in the database. New
        ' rows, including those copied by CaricavariantiToolStripMenuItem_Click, have an empty
        ' column 0 and take the grid-only branch.
        If IsNumeric(DataGridView1(0, r).Value) AndAlso CInt(DataGridView1(0, r).Value) > 0 Then
            Dim rg As New tabella_righe_documenti
            rg.id_riga = DataGridView1(0, r).Value
            rg.fk_testata = info_testata.id_testata
            rg.anno = info_testata.anno
            ' When elimina_record returns False, the method stops. The row then stays in the grid
            ' and the totals are not recomputed.
            If mng_righe.elimina_record(rg) = False Then Exit Sub
        Else
            ' Only rows not yet stored ask for confirmation here. For stored rows, any
            ' confirmation is left to elimina_record.
            If MsgBox("Sei sicuro di voler eliminare il record selezionato", MsgBoxStyle.YesNo, "DrateZo") = MsgBoxResult.No Then Exit Sub
        End If
        ' The totals are recomputed only after the row leaves the grid, so the removed line is no
        ' longer counted in the VAT and package/weight totals.
        DataGridView1.Rows.RemoveAt(r)
        conteggio_iva(False)
        totale_colli_peso()
    End Sub

    Private Sub btnarticoli_Click(sender As Object, e As EventArgs) Handles btnarticoli.Click
        ' Focus goes back to the grid so the user can keep typing into the line after choosing
        ' from the list.
        carica_articoli()
        DataGridView1.Focus()
    End Sub

    Private Sub btnlotti_Click(sender As Object, e As EventArgs) Handles btnlotti.Click
        carica_lotti()
        DataGridView1.Focus()
    End Sub

    Private Sub btnimb_Click(sender As Object, e As EventArgs) Handles btnimb.Click
        carica_imballi()
        DataGridView1.Focus()
    End Sub

    Private Sub SottoimballoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SottoimballoToolStripMenuItem.Click
        carica_Sottoimballo()
    End Sub

    'Aliquota iva del rigo corrente scelta dalla lista
    Private Sub btnaliquote_Click(sender As Object, e As EventArgs) Handles btnaliquote.Click
        If DataGridView1.RowCount = 0 Or IsNothing(DataGridView1.CurrentCell) Then Exit Sub
        Dim vista As New view_lista_aliquoteiva
        If vista.ShowDialog = DialogResult.OK Then
            Dim ti As New tabella_aliquote_iva
            Dim mi As New manager_tabella_aliquoteiva(stringa_di_connesione)
            ' The id comes from column 0 of the selected list row. It is then reloaded through
            ' dettagli_record so the code, rate and description come from the stored VAT record.
            ti.id_iva = vista.dtgrid.Item(0, vista.dtgrid.CurrentCell.RowIndex).Value
            ti = mi.dettagli_record(ti)
            If Not IsNothing(ti) Then
                Dim r As Integer = DataGridView1.CurrentCell.RowIndex
                ' Columns 23 to 26 hold codice_iva, id_iva, the rate and the description, in the
                ' same order the XML import sets these fields on a line.
                DataGridView1(23, r).Value = ti.codice_iva
                DataGridView1(24, r).Value = ti.id_iva
                DataGridView1(25, r).Value = ti.iva
                DataGridView1(26, r).Value = ti.descrizione_iva
                ' salva_rigo takes no row argument and runs while the current cell is still on row
                ' r. conteggio_iva then recomputes the VAT totals, the same pair CellEndEdit runs.
                salva_rigo()
                conteggio_iva(False)
            End If
        End If
        vista.Dispose()
    End Sub

    'Recipiente del rigo corrente scelto dai recipienti del magazzino del documento
    Private Sub btnrecipiente_Click(sender As Object, e As EventArgs) Handles btnrecipiente.Click
        If DataGridView1.RowCount = 0 Or IsNothing(DataGridView1.CurrentCell) Then Exit Sub
        ' The recipient list is built for the document's warehouse: its id from the header and its
        ' name from the combo.
        Dim vista As New view_lista_recipienti(info_testata.fk_magazzino, cmblistamagazzini.Text)
        If vista.ShowDialog = DialogResult.OK Then
            Dim r As Integer = DataGridView1.CurrentCell.RowIndex
            Dim rv As Integer = vista.dtgrid.CurrentCell.RowIndex
            ' Columns 1, 0 and 4 of the chosen recipient go to grid columns 7, 8 and 13. Column 13
            ' is also the one tlsannata_Click writes, so choosing a recipient replaces the annata
            ' already on the line.
            DataGridView1(7, r).Value = vista.dtgrid.Item(1, rv).Value
            DataGridView1(8, r).Value = vista.dtgrid.Item(0, rv).Value
            DataGridView1(13, r).Value = vista.dtgrid.Item(4, rv).Value
        End If
        vista.Dispose()
    End Sub

    'Annata del rigo corrente
    Private Sub tlsannata_Click(sender As Object, e As EventArgs) Handles tlsannata.Click
        If DataGridView1.RowCount = 0 Or IsNothing(DataGridView1.CurrentCell) Then Exit Sub
        Dim vista As New view_lista_annate
        If vista.ShowDialog = DialogResult.OK Then
            DataGridView1(13, DataGridView1.CurrentCell.RowIndex).Value = vista.dtgrid.Item(1, vista.dtgrid.CurrentCell.RowIndex).Value
        End If
        vista.Dispose()
    End Sub

    'Aggiunge, per l'articolo del rigo corrente, un rigo per ogni colore e taglia con quantità
    Private Sub CaricavariantiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CaricavariantiToolStripMenuItem.Click
        If DataGridView1.RowCount = 0 Or IsNothing(DataGridView1.CurrentCell) Then Exit Sub
        Dim r As Integer = DataGridView1.CurrentCell.RowIndex
        ' OrElse keeps CInt from running on a non-numeric value. Column 11 holds the article id,
        ' and 0 means no article has been chosen yet.
        If Not IsNumeric(DataGridView1(11, r).Value) OrElse CInt(DataGridView1(11, r).Value) = 0 Then
            MsgBox("Specificare prima l'articolo", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
        Dim idart As Integer = CInt(DataGridView1(11, r).Value)
        Dim fdr As New view_lista_varianti(idart)
        If fdr.ShowDialog() = DialogResult.OK Then
            Dim mng_tc As New manager_tabella_taglie_colori(stringa_di_connesione)
            ' The size/colour combinations with their barcodes are loaded once, before the loops,
            ' and are then searched for each new line.
            Dim lista_taglie_colori As List(Of tabella_taglie_colori) = mng_tc.elenco_record(idart)
            ' In dtgri1, each row is a colour whose name sits in column 0, and each column from 1
            ' onward is a size named by Columns(iy).Name. Every cell with a positive quantity
            ' becomes one new line. For example, colour row "Rosso" with 2 under "M" and 0 under
            ' "L" adds a single line, "…Rosso - M", with quantity 2.
            For ix As Integer = 0 To fdr.dtgri1.Rows.Count - 1
                For iy As Integer = 1 To fdr.dtgri1.ColumnCount - 1
                    If IsNumeric(fdr.dtgri1.Item(iy, ix).Value) AndAlso CDbl(fdr.dtgri1.Item(iy, ix).Value) > 0 Then
                        Dim colore As String = CStr(fdr.dtgri1.Item(0, ix).Value)
                        Dim taglia As String = fdr.dtgri1.Columns(iy).Name
                        DataGridView1.Rows.Add()
                        Dim n As Integer = DataGridView1.Rows.Count - 1
                        ' Every column except 0 is copied from the source row r, so the new line
                        ' inherits article, prices, VAT and lot. Column 0 stays empty, so
                        ' btnelimina treats the line as not yet stored.
                        For c As Integer = 1 To DataGridView1.ColumnCount - 1
                            DataGridView1(c, n).Value = DataGridView1(c, r).Value
                        Next
                        ' A new line of its own: no delivery-note link, its own barcode.
                        DataGridView1(42, n).Value = 0
                        DataGridView1(43, n).Value = 0
                        DataGridView1(44, n).Value = 0
                        DataGridView1(2, n).Value = ""
                        ' When several combinations match, the last match sets the barcode. When
                        ' none matches, column 2 stays "".
                        If Not IsNothing(lista_taglie_colori) Then
                            For Each tc In lista_taglie_colori
                                If tc.colore = colore And tc.taglia = taglia Then DataGridView1(2, n).Value = tc.barcode
                            Next
                        End If
                        ' Column 9, the description, gets a new line with "colour - size" added to
                        ' the article's own description.
                        DataGridView1(9, n).Value = DataGridView1(9, r).Value & vbNewLine & colore & " - " & taglia
                        ' Column 18 receives the quantity typed in the variant grid, in place of
                        ' the quantity copied from row r.
                        DataGridView1(18, n).Value = CDbl(fdr.dtgri1.Item(iy, ix).Value)
                        DataGridView1(49, n).Value = colore
                        DataGridView1(50, n).Value = taglia
                        ' The current cell is moved to the new row before salva_rigo, which takes
                        ' no row argument. The source row r is kept as it was.
                        DataGridView1.CurrentCell = DataGridView1.Rows(n).Cells(1)
                        salva_rigo()
                    End If
                Next
            Next
            ' VAT totals are recomputed once, after all variant lines have been added.
            conteggio_iva(False)
        End If
        fdr.Dispose()
    End Sub

    Private Sub ImportaDocumentiRaggruppatiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportaDocumentiRaggruppatiToolStripMenuItem.Click
        ' Same rule as the single import: documents that lock stock deletion receive no imports.
        If info_testata.blocca_eliminazione_magazzino = False Then
            importa_righe_raggruppate()
        Else
            MsgBox("Attenzione con questo tipo di documento, non puoi importare altri documenti", MsgBoxStyle.Exclamation, "DrateZo")
        End If
    End Sub

    'Il bottone Importa apre l'elenco delle importazioni possibili
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ToolStripButton1.ShowDropDown()
    End Sub

    ''' <summary>
    ''' Any edited cell makes salva_rigo and conteggio_iva run on the current row, whether or not
    ''' the value changed.
    ''' </summary>
    Private Sub DataGridView1_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        salva_rigo()
        conteggio_iva(False)
    End Sub

    'Le caselle nota (28), conteggio a colli (31) e confezionato (51) ricalcolano il rigo appena cambiate
    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        ' A RowIndex of -1 is a header click, which has no row to save.
        If e.RowIndex < 0 Then Exit Sub
        If e.ColumnIndex = 28 Or e.ColumnIndex = 31 Or e.ColumnIndex = 51 Then
            ' CellContentClick fires before a checkbox's new value is committed. Without
            ' CommitEdit, salva_rigo would read the old state of column 28, 31 or 51.
            DataGridView1.CommitEdit(DataGridViewDataErrorContexts.Commit)
            salva_rigo()
            conteggio_iva(False)
        End If
    End Sub

    Private Sub DataGridView1_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles DataGridView1.EditingControlShowing
        Dim tb As TextBox = TryCast(e.Control, TextBox)
        If tb IsNot Nothing Then
            ' The DataGridView reuses the same editing TextBox for each cell, so the handler is
            ' removed before it is added. Otherwise it would be attached again on every edit.
            RemoveHandler tb.KeyPress, AddressOf cella_righe_KeyPress
            AddHandler tb.KeyPress, AddressOf cella_righe_KeyPress
        End If
    End Sub

    'Nelle colonne numeriche (pedane, colli, pesi, prezzi, sconto, prezzi acquisto/ordine) il punto diventa virgola
    Private Sub cella_righe_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        ' The handler stays attached to the shared TextBox for every column, so only the columns
        ' listed here convert the key. For example, typing "12.5" in column 14 gives "12,5". A new
        ' numeric column has to be added to this list to get the same conversion.
        Select Case DataGridView1.CurrentCell.ColumnIndex
            Case 14 To 21, 32, 33, 38, 39
                If e.KeyChar = "."c Then e.KeyChar = ","c
        End Select
    End Sub

    Private Sub chkvarianti_CheckedChanged(sender As Object, e As EventArgs) Handles chkvarianti.CheckedChanged
        ' Variants and lots exclude each other, as in chklotti_CheckedChanged.
        If chkvarianti.Checked = True Then
            chklotti.Checked = False
        End If
        txtbarcode.Focus()
    End Sub

    'Sconto in percentuale riportato su tutti i righi non di nota
    Private Sub txtsconto_fattura_LostFocus(sender As Object, e As EventArgs) Handles txtsconto_fattura.LostFocus
        ' A non-numeric or zero discount leaves every line unchanged, so clearing the box does not
        ' remove discounts already set on the lines.
        If Not IsNumeric(txtsconto_fattura.Text) OrElse CDbl(txtsconto_fattura.Text) = 0 Then Exit Sub
        For r As Integer = 0 To DataGridView1.RowCount - 1
            ' The value is written as typed, replacing any per-line discount, chained ones such as
            ' "10+5" included.
            If Not DataGridView1(28, r).Value = True Then DataGridView1(21, r).Value = txtsconto_fattura.Text
        Next
        ' After the discount column changes, riconteggia_righe runs over the grid and then
        ' conteggio_iva recomputes the VAT totals.
        riconteggia_righe()
        conteggio_iva(False)
    End Sub

#End Region

#Region "TESTATA"
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            Dim calendario As New view_calendario
            If calendario.ShowDialog = DialogResult.OK Then
                txtdatadocumento.Text = calendario.dataselezionata
                ' The header date and the text box are both set before controllo_numero_documento,
                ' which then runs with the new date.
                info_testata.data_documento = calendario.dataselezionata
                controllo_numero_documento()
            End If
            calendario.Dispose()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Try
            Dim calendario As New view_calendario
            If calendario.ShowDialog = DialogResult.OK Then
                ' The operation keeps its time of day; only the date changes.
                Dim ora As String = DateTime.Now.ToString("HH:mm")
                ' If txtdtop holds a valid date and time such as one at 14:30, the chosen day is
                ' kept together with 14:30. Otherwise the current time is used.
                If IsDate(txtdtop.Text) Then ora = CDate(txtdtop.Text).ToString("HH:mm")
                ' data_operazione receives the same "dd/MM/yyyy HH:mm" text shown in the box.
                txtdtop.Text = CDate(calendario.dataselezionata).ToString("dd/MM/yyyy") & " " & ora
                info_testata.data_operazione = txtdtop.Text
            End If
            calendario.Dispose()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btndataora_Click(sender As Object, e As EventArgs) Handles btndataora.Click
        txtdataora.Text = DateTime.Now.ToString("dd/MM/yyyy HH:mm")
        info_testata.data_ora = txtdataora.Text
    End Sub

    ''' <summary>
    ''' Because TextChanged is handled too, the header follows every keystroke and not only leaving
    ''' the box. The rimorchio and trasportatore boxes below work the same way.
    ''' </summary>
    Private Sub txtdataora_LostFocus(sender As Object, e As EventArgs) Handles txtdataora.LostFocus, txtdataora.TextChanged
        info_testata.data_ora = txtdataora.Text
    End Sub

    Private Sub txtnum_LostFocus(sender As Object, e As EventArgs) Handles txtnum.LostFocus
        ' Non-numeric text keeps the previous numero_documento in the header, but the number check
        ' runs anyway.
        If IsNumeric(txtnum.Text) Then info_testata.numero_documento = CInt(txtnum.Text)
        controllo_numero_documento()
    End Sub

    Private Sub txtrimorchio_LostFocus(sender As Object, e As EventArgs) Handles txtrimorchio.LostFocus, txtrimorchio.TextChanged
        info_testata.targa_rimorchio = txtrimorchio.Text
    End Sub

    Private Sub txttrasportatore_LostFocus(sender As Object, e As EventArgs) Handles txttrasportatore.LostFocus, txttrasportatore.TextChanged
        info_testata.dati_trasportatore = txttrasportatore.Text
    End Sub

    ''' <summary>
    ''' Both annotation boxes update the header only on LostFocus, so the last text typed counts
    ''' only once the box loses focus.
    ''' </summary>
    Private Sub txtannotazionedoc_LostFocus(sender As Object, e As EventArgs) Handles txtannotazionedoc.LostFocus
        info_testata.annotazione_documento = txtannotazionedoc.Text
    End Sub

    Private Sub txtannotazioneanagrafica_LostFocus(sender As Object, e As EventArgs) Handles txtannotazioneanagrafica.LostFocus
        info_testata.annotazione_anagrafica = txtannotazioneanagrafica.Text
    End Sub

    ''' <summary>
    ''' One handler serves both txtcolli and txtpeso, so typing "2.5" into either gives "2,5".
    ''' </summary>
    Private Sub txtcolli_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtcolli.KeyPress, txtpeso.KeyPress
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
    End Sub

    Private Sub txtcolli_LostFocus(sender As Object, e As EventArgs) Handles txtcolli.LostFocus
        ' Non-numeric text is ignored, and the header keeps its previous total. txtpeso_LostFocus
        ' follows the same rule.
        If IsNumeric(txtcolli.Text) Then info_testata.totale_colli = CDbl(txtcolli.Text)
    End Sub

    Private Sub txtpeso_LostFocus(sender As Object, e As EventArgs) Handles txtpeso.LostFocus
        If IsNumeric(txtpeso.Text) Then info_testata.totale_peso = CDbl(txtpeso.Text)
    End Sub

    'Cambio del soggetto del documento
    Private Sub btncercaanag_Click(sender As Object, e As EventArgs) Handles btncercaanag.Click
        Try
            Dim form_anag As New view_lista_anagrafica
            If form_anag.ShowDialog() = DialogResult.OK Then
                Dim info_anag As New tabella_anagrafica
                Dim tb_anag As New manager_tabella_anagrafica(stringa_di_connesione)
                ' The subject's id comes from column 0 of the selected list row. Its details are
                ' loaded for the year in anno_esercizio_incorso.
                info_anag.id_anagrafica = form_anag.dtgrid.Item(0, form_anag.dtgrid.CurrentCell.RowIndex).Value
                info_anag.anno = My.Settings.anno_esercizio_incorso
                info_anag = tb_anag.dettagli_record(info_anag)
                If Not IsNothing(info_anag) Then
                    With info_testata
                        .fk_anagrafica = info_anag.id_anagrafica
                        .fk_listino = info_anag.fk_listino
                        .fk_pagamento = info_anag.fk_pagamento
                        .fk_banca = info_anag.fk_banca
                        ' The subject's annotazione goes both into nazione_destinazione and into
                        ' txtdest.
                        .nazione_destinazione = info_anag.annotazione
                        .denominazione = info_anag.denominazione
                    End With
                    txtanagrafica.Text = info_anag.denominazione
                    txtdenominazione.Text = info_anag.denominazione
                    txtindirizzo.Text = info_anag.indirizzo
                    txtcap.Text = info_anag.cap
                    txtcitta.Text = info_anag.citta
                    txtprov.Text = info_anag.prov
                    txtpiva.Text = info_anag.partita_iva
                    txtcodfisc.Text = info_anag.codice_fiscale
                    txtdest.Text = info_anag.annotazione
                    ' The agent changes only when the new subject has one. Otherwise the previous
                    ' agent stays on the document.
                    If info_anag.fk_agente > 0 Then
                        info_testata.fk_agente = info_anag.fk_agente
                        txtagente.Text = info_anag.denominazione_agente
                    End If
                    ' carica_destinazioni runs only after fk_anagrafica has been set to the new
                    ' subject.
                    carica_destinazioni()
                End If
            End If
            form_anag.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    Private Sub btnagganag_Click(sender As Object, e As EventArgs) Handles btnagganag.Click
        Dim ins_anagrafica As New view_anagrafica
        ins_anagrafica.ShowDialog()
        ins_anagrafica.Dispose()
    End Sub

    Private Sub btnmag_Click(sender As Object, e As EventArgs) Handles btnmag.Click
        Try
            Dim vista As New view_lista_magazzini
            If vista.ShowDialog = DialogResult.OK Then
                info_testata.fk_magazzino = vista.dtgrid.Item(0, vista.dtgrid.CurrentCell.RowIndex).Value
                info_testata.descrizione_magazzino = vista.dtgrid.Item(1, vista.dtgrid.CurrentCell.RowIndex).Value
                cmblistamagazzini.Text = info_testata.descrizione_magazzino
            End If
            vista.Dispose()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmblistamagazzini_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmblistamagazzini.SelectionChangeCommitted, cmblistamagazzini.SelectedIndexChanged
        If IsNothing(cmblistamagazzini.SelectedItem) Then Exit Sub
        info_testata.fk_magazzino = cmblistamagazzini.SelectedItem.value
        info_testata.descrizione_magazzino = cmblistamagazzini.Text
    End Sub

    'File da allegare al documento
    Private Sub btnallegtaodoc_Click(sender As Object, e As EventArgs) Handles btnallegtaodoc.Click
        Dim file_allegato As New OpenFileDialog
        file_allegato.Filter = "pdf files (*.pdf)|*.pdf|All files (*.*)|*.*"
        file_allegato.RestoreDirectory = True
        If file_allegato.ShowDialog() = DialogResult.OK Then
            txtallegato.Text = file_allegato.FileName
            ' Only the path is stored in the header.
            info_testata.pathallegatofile = file_allegato.FileName
        End If
    End Sub

    Private Sub btntotcoliipeso_Click(sender As Object, e As EventArgs) Handles btntotcoliipeso.Click
        ' txtcolli and txtpeso are read after totale_colli_peso, so that call has to come first
        ' for the header to get the fresh totals.
        totale_colli_peso()
        info_testata.totale_colli = CDbl(txtcolli.Text)
        info_testata.totale_peso = CDbl(txtpeso.Text)
    End Sub
#End Region

#Region "TABELLE"
    ''' <summary>
    ''' Each combo in this region stores its item's value as the header id and its text as the
    ''' header description. SelectionChangeCommitted fires on user choice and not when code sets the
    ''' selection, so the reloads in the add buttons below do not rewrite the header.
    ''' </summary>
    Private Sub cmbaspetto_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbaspetto.SelectionChangeCommitted
        info_testata.fk_aspetto = cmbaspetto.SelectedItem.value
        info_testata.descrizione_aspetto = cmbaspetto.Text
    End Sub

    Private Sub cmbbanca_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbbanca.SelectionChangeCommitted
        info_testata.fk_banca = cmbbanca.SelectedItem.value
        info_testata.denominazione_banca = cmbbanca.Text
    End Sub

    Private Sub cmbcausale_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbcausale.SelectionChangeCommitted
        info_testata.fk_causale = cmbcausale.SelectedItem.value
        info_testata.denominazione_causale = cmbcausale.Text
    End Sub

    Private Sub cmblistino_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmblistino.SelectionChangeCommitted
        info_testata.fk_listino = cmblistino.SelectedItem.value
        info_testata.descrizione_listino = cmblistino.Text
    End Sub

    Private Sub cmbporto_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbporto.SelectionChangeCommitted
        info_testata.fk_porto = cmbporto.SelectedItem.value
        info_testata.descrizione_porto = cmbporto.Text
    End Sub

    Private Sub cmbtrasporto_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbtrasporto.SelectionChangeCommitted
        info_testata.fk_trasporto = cmbtrasporto.SelectedItem.value
        info_testata.descrizione_trasporto = cmbtrasporto.Text
    End Sub

    'Un altro tipo di pagamento rifà lo scadenziario del documento
    Private Sub cmbpagamenti_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbpagamenti.SelectionChangeCommitted
        info_testata.fk_pagamento = cmbpagamenti.SelectedItem.value
        info_testata.descrizione_tipo_pagamento = cmbpagamenti.Text
        ' The old schedule is always cleared. A new one is built only when the payment id is
        ' positive, so a payment with id 0 leaves the schedule empty.
        dtgridpag.Rows.Clear()
        If info_testata.fk_pagamento > 0 Then crea_scadenziario_pagamenti()
    End Sub

    Private Sub btnaggaspetto_Click(sender As Object, e As EventArgs) Handles btnaggaspetto.Click
        Dim vista As New view_aspetto
        vista.ShowDialog()
        vista.Dispose()
        ' After the editor closes, the list is reloaded and the header's saved description is put
        ' back as the combo text. The other add buttons do the same, and btnaggbanca does it only
        ' when the dialog returns OK.
        carica_aspetto()
        cmbaspetto.Text = info_testata.descrizione_aspetto
    End Sub

    Private Sub btnaggbanca_Click(sender As Object, e As EventArgs) Handles btnaggbanca.Click
        Dim vista As New view_nostrebanche
        If vista.ShowDialog = DialogResult.OK Then
            carica_banche()
            cmbbanca.Text = info_testata.denominazione_banca
        End If
        vista.Dispose()
    End Sub

    Private Sub btnaggcausale_Click(sender As Object, e As EventArgs) Handles btnaggcausale.Click
        Dim vista As New view_causali
        vista.ShowDialog()
        vista.Dispose()
        carica_causali()
        cmbcausale.Text = info_testata.denominazione_causale
    End Sub

    Private Sub btnaggporto_Click(sender As Object, e As EventArgs) Handles btnaggporto.Click
        Dim vista As New view_porto
        vista.ShowDialog()
        vista.Dispose()
        carica_porto()
        cmbporto.Text = info_testata.descrizione_porto
    End Sub

    Private Sub btnaggtppag_Click(sender As Object, e As EventArgs) Handles btnaggtppag.Click
        Dim vista As New view_tipi_pagamenti
        vista.ShowDialog()
        vista.Dispose()
        carica_tipi_pagamenti()
        cmbpagamenti.Text = info_testata.descrizione_tipo_pagamento
    End Sub

    Private Sub btnaggtrasporto_Click(sender As Object, e As EventArgs) Handles btnaggtrasporto.Click
        Dim vista As New view_lista_trasporto
        vista.ShowDialog()
        vista.Dispose()
        carica_trasporto()
        cmbtrasporto.Text = info_testata.descrizione_trasporto
    End Sub
#End Region

#Region "PAGAMENTI"
    'Colonne di dtgridpag: 0 id, 1 scadenza, 2 data incasso, 3 importo, 4 saldata, 5 modalità, 6 risorsa, 7 annotazione, 8 id risorsa
    Private Sub btnnuovopag_Click(sender As Object, e As EventArgs) Handles btnnuovopag.Click
        Dim scadenza As Date = Date.Today
        ' A new instalment is due on the document date, or today if txtdatadocumento has no valid
        ' date.
        If IsDate(txtdatadocumento.Text) Then scadenza = CDate(txtdatadocumento.Text)
        ' The new instalment has id 0, amount 0, is not paid, takes its payment mode from
        ' cmbpagamenti, and has no resource.
        dtgridpag.Rows.Add(0, scadenza, Nothing, 0, False, cmbpagamenti.Text, "", "", 0)
        ' The cursor goes to column 3 so the amount can be typed at once.
        dtgridpag.CurrentCell = dtgridpag.Rows(dtgridpag.Rows.Count - 1).Cells(3)
        dtgridpag.Focus()
    End Sub

    Private Sub btneliminapag_Click(sender As Object, e As EventArgs) Handles btneliminapag.Click
        If dtgridpag.RowCount = 0 Or IsNothing(dtgridpag.CurrentCell) Then Exit Sub
        If MsgBox("Sei sicuro di voler eliminare la rata selezionata", MsgBoxStyle.YesNo, "DrateZo") = MsgBoxResult.No Then Exit Sub
        ' salva_tutto rewrites the whole schedule, so the row only has to leave the grid.
        dtgridpag.Rows.RemoveAt(dtgridpag.CurrentCell.RowIndex)
    End Sub

    Private Sub scegli_risorsa_pagamento(ByVal r As Integer)
        Try
            Dim finestra As New view_risorsa
            finestra.attivadoppoclick = True
            If finestra.ShowDialog = DialogResult.OK Then
                ' Column 8 stores the resource id and column 6 its visible name, taken from
                ' columns 0 and 1 of the chosen row.
                dtgridpag.Item(8, r).Value = finestra.dtgrid.Item(0, finestra.dtgrid.CurrentCell.RowIndex).Value
                dtgridpag.Item(6, r).Value = finestra.dtgrid.Item(1, finestra.dtgrid.CurrentCell.RowIndex).Value
            End If
            finestra.Close()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToolStripButton11_Click(sender As Object, e As EventArgs) Handles ToolStripButton11.Click
        If dtgridpag.RowCount = 0 Or IsNothing(dtgridpag.CurrentCell) Then Exit Sub
        scegli_risorsa_pagamento(dtgridpag.CurrentCell.RowIndex)
    End Sub

    Private Sub dtgridpag_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgridpag.CellClick
        ' Clicking the resource column opens the picker; header clicks, with row -1, are excluded.
        If e.RowIndex >= 0 And e.ColumnIndex = 6 Then scegli_risorsa_pagamento(e.RowIndex)
    End Sub

    'Scadenza (link) dal calendario; la spunta saldata mette la data d'incasso se manca
    Private Sub dtgridpag_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgridpag.CellContentClick
        If e.RowIndex < 0 Then Exit Sub
        If e.ColumnIndex = 1 Then
            Dim finestra As New view_calendario
            ' Only column 1, the due date, opens the calendar. The value is stored as a Date, not
            ' as text.
            If finestra.ShowDialog = DialogResult.OK Then dtgridpag.Item(1, e.RowIndex).Value = CDate(finestra.dataselezionata)
            finestra.Dispose()
        End If
        If e.ColumnIndex = 4 Then
            ' The tick is committed before it is read, for the same reason as in
            ' DataGridView1_CellContentClick.
            dtgridpag.CommitEdit(DataGridViewDataErrorContexts.Commit)
            ' The collection date is filled only when it is missing. Unticking leaves any date
            ' already there.
            If dtgridpag.Item(4, e.RowIndex).Value = True And Not IsDate(dtgridpag.Item(2, e.RowIndex).Value) Then
                dtgridpag.Item(2, e.RowIndex).Value = Date.Today
            End If
        End If
    End Sub

    'salva_tutto legge la scadenza con CDate e l'importo come numero: i valori non validi si correggono qui
    Private Sub dtgridpag_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dtgridpag.CellEndEdit
        If e.RowIndex < 0 Then Exit Sub
        Select Case e.ColumnIndex
            Case 1
                ' An invalid due date becomes today, an invalid collection date is cleared, and a
                ' non-numeric amount becomes 0. For example, "abc" typed as the amount becomes 0.
                If Not IsDate(dtgridpag.Item(1, e.RowIndex).Value) Then dtgridpag.Item(1, e.RowIndex).Value = Date.Today
            Case 2
                If Not IsDate(dtgridpag.Item(2, e.RowIndex).Value) Then dtgridpag.Item(2, e.RowIndex).Value = Nothing
            Case 3
                If Not IsNumeric(dtgridpag.Item(3, e.RowIndex).Value) Then dtgridpag.Item(3, e.RowIndex).Value = 0
        End Select
    End Sub
#End Region

End Class
