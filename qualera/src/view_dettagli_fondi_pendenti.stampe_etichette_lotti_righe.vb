' Manages the rows and lots of the pending-funds detail form: it deletes rows, assigns, creates
' and removes lots on the current grid row, prints lot labels and the summary report, and closes
' the form. Every grid handler works on the current row of dtgrid, reading cells by column index,
' and on the header record info_testata shared with the rest of the form. Label printing happens
' in two steps: a click handler stores copies, tare and lot code in the form fields tara and
' stampalotto, then starts a new PrintDocument whose PrintPage event p_PrintPage1 draws from those
' fields, so they must be set before Print is called. The flags tastiera and eseguiop mark unsaved
' changes and are checked on close.
Imports System.Drawing.Printing
Imports iTextSharp.text.pdf

Imports ixtelio

Partial Public Class view_dettagli_fondi_pendenti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Deletes the current row. Column 0 holds the row id and column 11 the warehouse id.
    ''' </summary>
    Private Sub btneliminapag_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btneliminapag.Click

        Try
            Dim info As New tabella_righe_fondi
            Dim manager As New manager_tabella_righe_fondi(stringa_di_connesione)
            Dim ok As Boolean
            info.id_righe = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value
            info.fk_magazzino = dtgrid.Item(11, dtgrid.CurrentCell.RowIndex).Value
            info.anno = info_testata.anno
            info.fktestata = info_testata.idfondo
            ' Id, year and warehouse must all be above zero for a stored row. Any zero means the
            ' row was never saved, so the else branch only drops it from the grid. `And` does not
            ' short-circuit, so all three values are always read.
            If info.id_righe > 0 And info.anno > 0 And info.fk_magazzino > 0 Then
                ok = manager.elimina_record(info)
                ' The grid row is removed only after the database delete succeeds. The header
                ' totals are then recalculated from the remaining rows and written back. On a
                ' failed delete the grid is left as it was.
                If ok = True Then
                    dtgrid.Rows.Remove(dtgrid.CurrentRow)
                    totale_qta_prezzo_medio()
                    Dim manager2 As New manager_tabella_testata_fondi(stringa_di_connesione)
                    ' The header quantity and average are taken from the text boxes that
                    ' totale_qta_prezzo_medio has just refreshed, so that call must come first.
                    info_testata.qtatotale = txttotqta.Text
                    info_testata.media = txtpzmd.Text
                    manager2.aggirona_qta_e_media(info_testata)
                    manager2 = Nothing
                End If
            Else

                dtgrid.Rows.Remove(dtgrid.CurrentRow)
                totale_qta_prezzo_medio()
                Dim manager3 As New manager_tabella_testata_fondi(stringa_di_connesione)
                info_testata.qtatotale = txttotqta.Text
                info_testata.media = txtpzmd.Text
                manager3.aggirona_qta_e_media(info_testata)
                manager3 = Nothing
            End If
        Catch ex As Exception
            ' Any error above, such as a row with empty id cells that cannot be converted, ends
            ' here. After confirmation the row is removed from the grid only, and the header is
            ' not updated.
            Dim r As Integer
            r = MsgBox("Sei sicuro di voler eliminare il record selezionato?", MsgBoxStyle.YesNo, "DrateZo")
            If r = vbYes Then
                dtgrid.Rows.Remove(dtgrid.CurrentRow)
                totale_qta_prezzo_medio()
            End If
        End Try
        ' Totals and the count are recalculated on every path, including when the user declines in
        ' the error branch.
        totale_qta_prezzo_medio()
        conta_partite()
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click

    End Sub

    ''' <summary>
    ''' Loads the default warehouse into the header. When there is none, the key is reset to 0 and
    ''' the display is cleared, so no stale warehouse from an earlier load remains.
    ''' </summary>
    Private Sub carica_magazzino_predefinito()
        Dim info As New tabella_magazzini
        Dim manager As New manager_tabella_magazzini(stringa_di_connesione)
        info = manager.record_predefinito
        manager = Nothing
        If IsNothing(info) = False Then
            info_testata.fk_magazzino = info.id_magazzino
            txtmagazzino.Text = info.denominazione
        Else
            info_testata.fk_magazzino = 0
            txtmagazzino.Text = ""
        End If
        info = Nothing
    End Sub

    Private Sub cmbfondi_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbfondi.SelectedIndexChanged

    End Sub

    Private Sub dtgrid_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub

    ''' <summary>
    ''' Closes the form. Focus is moved and Validate is called so that a pending cell edit is
    ''' committed before the totals are recalculated.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        txtcod.Focus()
        Me.Validate()
        totale_qta_prezzo_medio()
        txtcod.Focus()
        Me.Validate()
        ' tastiera set and eseguiop clear means something changed since the last save. Answering
        ' No keeps the form open, and Dispose runs only otherwise.
        If eseguiop = False And tastiera = True Then
            MsgBox("Attenzione non è stato salvata l'operazione", MsgBoxStyle.Exclamation, "DrateZo")
            Dim r As Integer
            r = MsgBox("Vuoi chiudere lo stesso senza salvare?", MsgBoxStyle.YesNo, "DrateZo")
            If r = vbNo Then
                Exit Sub
            End If
        End If
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Prints the summary report from stored data, not from the grid. The header and its rows are
    ''' read again by fund id and year, so unsaved grid edits do not appear.
    ''' </summary>
    Private Sub FondoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FondoToolStripMenuItem.Click
        txtcod.Focus()
        Me.Validate()
        totale_qta_prezzo_medio()
        Dim listaF As New List(Of tabella_righe_fondi)
        Dim manager As New manager_tabella_righe_fondi(stringa_di_connesione)
        Dim info As New tabella_righe_fondi
        Dim info2 As New tabella_testata_fondi
        Dim manager2 As New manager_tabella_testata_fondi(stringa_di_connesione)
        info.fktestata = info_testata.idfondo
        info.anno = info_testata.anno
        info2.idfondo = info_testata.idfondo
        info2.anno = info_testata.anno
        info2 = manager2.dettagli_record(info2)
        ' The balance is the estimate minus the total quantity. For example, an estimate of 1000
        ' and a quantity of 350 give a balance of 650.
        info2.saldo = info2.stima - info2.qtatotale
        listaF = manager.elenco_record(info)
        stampa_dettagli_fondi_pendenti(info2, listaF, "")
        info2 = Nothing
        manager2 = Nothing
    End Sub

    ''' <summary>
    ''' Prints labels for the header lot typed in txtlotto. A lot text and an article are required,
    ''' and so is a configured label printer.
    ''' </summary>
    Private Sub EichetteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EichetteToolStripMenuItem.Click
        txtcod.Focus()
        Me.Validate()
        totale_qta_prezzo_medio()
        Try

            If txtlotto.Text = "" Then
                MsgBox("Specificare un lotto", MsgBoxStyle.Exclamation, "Errore")
                Exit Sub
            End If
            If info_testata.fkarticolo = 0 Then
                MsgBox("Attenzione non è stato specificato l'articolo", MsgBoxStyle.Exclamation, "Errore")
                Exit Sub
            End If
            If My.Settings.nome_etichettatrice <> "" Then
                Dim copie As Integer
                ' Cancel (an empty answer) prints nothing. Non-numeric text cannot be converted to
                ' Integer: the error is shown below and nothing is printed.
                Dim risposta As String = InputBox("Quante copie vuoi stampare", "Copie")
                ' If the copies conversion fails, the Catch below shows the message and the print
                ' job is never created.
                If risposta = "" Then Exit Sub
                copie = risposta
                Dim m As Integer
                ' Tare is 700 g when the user confirms. Otherwise the typed value is used if it is
                ' numeric, and any other input becomes 0.
                m = MsgBox("Vuoi confermare la tara di 700 gr?", MsgBoxStyle.YesNo, "Conferma")
                If m = vbYes Then
                    tara = 700
                Else
                    Dim valoretara As String
                    valoretara = InputBox("Inserisci tara cassette gr.", "Tara cassette")
                    If IsNumeric(valoretara) Then
                        tara = valoretara
                    Else
                        tara = 0
                    End If
                End If
                ' stampalotto and tara are assigned before Print because the PrintPage handler
                ' reads them. They are updated even when copies is 0 or less and nothing is
                ' printed.
                stampalotto = txtlotto.Text
                If copie > 0 Then
                    p = New Printing.PrintDocument
                    p.PrinterSettings.PrinterName = My.Settings.nome_etichettatrice
                    ' Copies is passed to the printer settings, and only one page is drawn per
                    ' Print call.
                    p.PrinterSettings.Copies = copie
                    p.Print()
                End If
            Else
                MsgBox("Specificare una etichettatrice", MsgBoxStyle.Exclamation, "Errore")
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Errore")
        End Try
    End Sub

    ''' <summary>
    ''' Draws one label in millimetres, so the margin, top offset and line spacing settings are read
    ''' as millimetres. Each text line moves down by the line-spacing setting. The article and the
    ''' company record with id 1 are read from the database every time a page is drawn.
    ''' </summary>
    Private Sub p_PrintPage1(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles p.PrintPage
        e.Graphics.PageUnit = GraphicsUnit.Millimeter
        Dim xa As Single = My.Settings.margine_sx_etichettatrice
        Dim xb As Single = My.Settings.top_etichettatrice
        Dim font1 As System.Drawing.SolidBrush = New System.Drawing.SolidBrush(Drawing.Color.Black)
        Dim font_a As New Drawing.Font("MS Sans Serif", My.Settings.dimfont_etichettatrice, FontStyle.Bold)
        Dim info As New tabella_articoli
        info.id_prodotto = info_testata.fkarticolo
        Dim manager As New manager_tabella_articoli(stringa_di_connesione)
        info = manager.dettagli_record(info)
        Dim info2 As New tabella_azienda
        info2.id_azienda = 1
        Dim mmanager As New manager_tabella_azienda(stringa_di_connesione)
        info2 = mmanager.dettagli_record(info2)
        e.Graphics.DrawString("PROD.: " & info.descrizione, font_a, font1, xa, xb)
        xb += My.Settings.interlinea_etichettatrice
        e.Graphics.DrawString("VAR.: " & info.descrizione_cultivar, font_a, font1, xa, xb)
        xb += My.Settings.interlinea_etichettatrice
        e.Graphics.DrawString(info.descrizione_origine_sian, font_a, font1, xa, xb)
        xb += My.Settings.interlinea_etichettatrice
        e.Graphics.DrawString(info.descrizione_categoria_sian, font_a, font1, xa, xb)
        xb += My.Settings.interlinea_etichettatrice
        ' Shows the tare chosen by the click handler with a fixed ±15% tolerance. For example, a
        ' tare of 700 prints "TARA: Gr. 700 ±15%".
        e.Graphics.DrawString("TARA: Gr. " & tara & " ±15%", font_a, font1, xa, xb)
        xb += My.Settings.interlinea_etichettatrice
        e.Graphics.DrawString("LOT.: " & stampalotto, font_a, font1, xa, xb)
        xb += My.Settings.interlinea_etichettatrice
        e.Graphics.DrawString(info2.bndo.ToString, font_a, font1, xa, xb)
        ' The barcode line is added only when the company record enables it, and it sits one
        ' line-spacing below the last text line.
        If info2.visualizza_barcode_lotti = True Then
            xb += My.Settings.interlinea_etichettatrice
            ' Builds a Code 128 barcode of the lot code with a checksum. The rendered image is
            ' encoded to PNG bytes and reloaded as a System.Drawing image so the printer Graphics
            ' can draw it.
            Dim barcode As New iTextSharp.text.pdf.Barcode128
            barcode.ChecksumText = True
            barcode.GenerateChecksum = True
            barcode.Code = stampalotto
            Dim img As System.Drawing.Image
            img = Image.FromStream(New IO.MemoryStream(barcode.CreateDrawingImage(Color.Black, Color.White).Encode(SkiaSharp.SKEncodedImageFormat.Png, 100).ToArray()))
            e.Graphics.DrawImage(img, xa, xb)
            img.Dispose()
        End If
        font_a.Dispose()
        font1.Dispose()
    End Sub

    ''' <summary>
    ''' Prints labels for the lot of the current grid row, taken from column 2, instead of txtlotto.
    ''' Apart from that, and the stampalotto assignment happening before the checks, the flow
    ''' matches the menu handler above.
    ''' </summary>
    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        Try

            If dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value = "" Then
                MsgBox("Specificare un lotto", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub
            Else
                stampalotto = dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value
            End If
            If info_testata.fkarticolo = 0 Then
                MsgBox("Attenzione non è stato specificato l'articolo", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub
            End If
            If My.Settings.nome_etichettatrice <> "" Then


                Dim copie As Integer
                Dim risposta As String = InputBox("Quante copie vuoi stampare", "Copie")
                ' Cancel returns an empty string and stops here. Non-numeric text fails the
                ' conversion below and is reported by the Catch.
                If risposta = "" Then Exit Sub
                copie = risposta

                Dim m As Integer
                m = MsgBox("Vuoi confermare la tara di 700 gr?", MsgBoxStyle.YesNo, "DrateZo")
                If m = vbYes Then
                    tara = 700
                Else
                    Dim valoretara As String
                    valoretara = InputBox("Inserisci tara cassette gr.", "DrateZo")
                    If IsNumeric(valoretara) Then
                        tara = valoretara
                    Else
                        tara = 0
                    End If
                End If
                If copie > 0 Then
                    p = New Printing.PrintDocument
                    p.PrinterSettings.PrinterName = My.Settings.nome_etichettatrice
                    p.PrinterSettings.Copies = copie
                    p.Print()
                End If
            Else
                MsgBox("Specificare una etichettatrice", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "DrateZo")
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the lot record linked to the current row (column 9). The contract lot held in the
    ''' header is refused. After a successful delete, the id and code cells (9 and 10) are cleared.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        Dim r As Integer
        r = MsgBox("Sei sicuro di voler eliminare il lotto associato", MsgBoxStyle.YesNo, "DrateZo")
        If r = vbYes Then
            If IsNumeric(dtgrid.Item(9, dtgrid.CurrentCell.RowIndex).Value) = True Then
                If dtgrid.Item(9, dtgrid.CurrentCell.RowIndex).Value > 0 Then
                    If dtgrid.Item(9, dtgrid.CurrentCell.RowIndex).Value = info_testata.fklotto Then
                        MsgBox("Attenzione non è possibile eliminare il lotto, perchè è un lotto di contratto", MsgBoxStyle.Exclamation, "DrateZo")
                        Exit Sub
                    Else
                        Dim info As New tabella_lotti
                        info.id_lotto_indice = dtgrid.Item(9, dtgrid.CurrentCell.RowIndex).Value
                        Dim manager As New manager_tabella_lotti(stringa_di_connesione)
                        ' Non-numeric, zero or negative ids skip the database call entirely.
                        If info.id_lotto_indice > 0 Then
                            Dim ok As Boolean
                            ok = manager.elimina_record(info)
                            If ok = True Then
                                dtgrid.Item(9, dtgrid.CurrentCell.RowIndex).Value = 0
                                dtgrid.Item(10, dtgrid.CurrentCell.RowIndex).Value = ""
                            End If
                        End If
                        info = Nothing
                        manager = Nothing
                    End If
                End If
            End If
        End If
        ' These flags are set on every path, even when the user answered No, so closing will then
        ' ask about unsaved work.
        tastiera = True
        eseguiop = False
    End Sub

    ''' <summary>
    ''' Generates a lot code for the current row and either links an existing lot with that code or
    ''' inserts a new one. The row must have no lot yet (column 9 equal to 0) and a valid date in
    ''' column 1.
    ''' </summary>
    Private Sub AssegnaLottoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AssegnaLottoToolStripMenuItem.Click
        Me.Validate()
        tastiera = True
        Dim r As Integer
        r = MsgBox("Sei sicuro di voler assegnare un lotto", MsgBoxStyle.YesNo, "DrateZo")
        If r = vbNo Then Exit Sub
        ' A non-numeric id cell is normalised to 0 first, so the numeric comparisons below cannot
        ' fail on empty cells.
        If IsNumeric(dtgrid.Item(9, dtgrid.CurrentCell.RowIndex).Value) = False Then dtgrid.Item(9, dtgrid.CurrentCell.RowIndex).Value = 0
        If dtgrid.Item(9, dtgrid.CurrentCell.RowIndex).Value > 0 Then
            MsgBox("Attenzione è gia presente un lotto non è possibile inserire un nuovo lotto", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
        If IsDate(dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value) = False Then
            MsgBox("Specificare una data corretta", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
        tastiera = True
        eseguiop = False
        Dim codice_lotto As String
        If dtgrid.Item(9, dtgrid.CurrentCell.RowIndex).Value = 0 Then
            Dim info_articolo As New tabella_articoli
            Dim manager_articolo As New manager_tabella_articoli(stringa_di_connesione)
            info_articolo.id_prodotto = info_testata.fkarticolo
            info_articolo = manager_articolo.dettagli_record(info_articolo)
            manager_articolo = Nothing
            Dim info_anagrafica As New tabella_anagrafica
            Dim manager_anagrafica As New manager_tabella_anagrafica(stringa_di_connesione)
            info_anagrafica.id_anagrafica = info_testata.fksoggetto
            info_anagrafica = manager_anagrafica.dettagli_record(info_anagrafica)
            manager_anagrafica = Nothing
            Dim data_creazione As Date
            data_creazione = dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value
            If info_testata.particella <> "" Then
                ' The code is "L", the row date as ddMMyy, the supplier code, the parcel when
                ' present, the article lot code, columns 2 and 3, and the packaging lot code when
                ' column 12 holds a packaging id. For example, date 05/03/24, supplier "AB",
                ' parcel "12", article "P", columns "7" and "A" and no packaging give
                ' "L050324AB12P7A".
                codice_lotto = "L" & data_creazione.ToString("ddMMyy") _
                    & info_anagrafica.codice & info_testata.particella & info_articolo.codice_lotto
            Else
                codice_lotto = "L" & data_creazione.ToString("ddMMyy") _
                    & info_anagrafica.codice & info_articolo.codice_lotto
            End If
            codice_lotto = codice_lotto & dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value & dtgrid.Item(3, dtgrid.CurrentCell.RowIndex).Value
            If IsNumeric(dtgrid.Item(12, dtgrid.CurrentCell.RowIndex).Value) = True Then
                If dtgrid.Item(12, dtgrid.CurrentCell.RowIndex).Value > 0 Then
                    Dim info_imballo As New tabella_imballi
                    info_imballo.id_imballo = dtgrid.Item(12, dtgrid.CurrentCell.RowIndex).Value
                    Dim manager_IMBALLO As New manager_tabella_imballi(stringa_di_connesione)
                    info_imballo = manager_IMBALLO.dettagli_record(info_imballo)
                    manager_IMBALLO = Nothing
                    If IsNothing(info_imballo) = False Then codice_lotto = codice_lotto & info_imballo.codice_lotto
                    info_imballo = Nothing
                End If
            End If
            Dim info As New tabella_lotti
            info.codice_lotto = codice_lotto
            dtgrid.Item(10, dtgrid.CurrentCell.RowIndex).Value = codice_lotto
            Dim manager As New manager_tabella_lotti(stringa_di_connesione)
            Dim info2 As New tabella_lotti
            ' The lookup uses the code as built, while a newly inserted lot stores it uppercased.
            ' If a lot with this code already exists, the row takes its id, code and vintage, its
            ' packaging cells are cleared, and no new lot is inserted.
            info2 = manager.dettagli_record_per_codice_lotto(dtgrid.Item(10, dtgrid.CurrentCell.RowIndex).Value)
            If IsNothing(info2) = False Then
                dtgrid.Item(10, dtgrid.CurrentCell.RowIndex).Value = info2.codice_lotto
                dtgrid.Item(9, dtgrid.CurrentCell.RowIndex).Value = info2.id_lotto_indice
                dtgrid.Item(12, dtgrid.CurrentCell.RowIndex).Value = 0
                dtgrid.Item(13, dtgrid.CurrentCell.RowIndex).Value = ""
                dtgrid.Item(14, dtgrid.CurrentCell.RowIndex).Value = info2.annata
                MsgBox("Attenzione lotto già presente", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub
            End If
            With info
                ' The per-year counter gives the lot number. The index is that number followed by
                ' the digits of the fiscal-year setting, so counter 15 becomes "15" followed by
                ' the year digits.
                .id_lotto = manager.contatore_record(My.Settings.anno_esercizio_incorso)
                .id_lotto_indice = .id_lotto & My.Settings.anno_esercizio_incorso
                .anno = My.Settings.anno_esercizio_incorso
                .codice_lotto = codice_lotto.ToUpper
                If IsDate(dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value) = True Then
                    .data_creazione = dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value
                Else
                    ' The grid date was already checked above, so in practice the creation date
                    ' always comes from column 1.
                    .data_creazione = txtdataacquisto.Text
                End If
                .data_scadenza = Nothing
                .um = info_articolo.descrizione_um
                .fk_fornitore = info_testata.fksoggetto
                .fkfondo_1 = info_testata.fkfondo
                .fk_fondi_pendenti = info_testata.idfondo
                .fk_articolo = info_testata.fkarticolo
                If IsNumeric(dtgrid.Item(12, dtgrid.CurrentCell.RowIndex).Value) = True Then
                    If dtgrid.Item(12, dtgrid.CurrentCell.RowIndex).Value > 0 Then .fk_imballo = dtgrid.Item(12, dtgrid.CurrentCell.RowIndex).Value
                End If
                .annata = dtgrid.Item(14, dtgrid.CurrentCell.RowIndex).Value
                If IsDate(dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value) = True Then .data_documento = dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value
                .numero_documento = dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value & dtgrid.Item(3, dtgrid.CurrentCell.RowIndex).Value
            End With
            ' The operation number comes from a counter keyed on the creation date and must be set
            ' before the insert.
            info.numero_operazione = manager.contatore_numero_operazione(info.data_creazione)
            ' The row shows the new index and code only when the insert succeeds. Otherwise both
            ' cells are reset so the row stays without a lot.
            If manager.inserimento_record(info) = True Then
                dtgrid.Item(9, dtgrid.CurrentCell.RowIndex).Value = info.id_lotto_indice
                dtgrid.Item(10, dtgrid.CurrentCell.RowIndex).Value = codice_lotto.ToUpper
            Else
                dtgrid.Item(9, dtgrid.CurrentCell.RowIndex).Value = 0
                dtgrid.Item(10, dtgrid.CurrentCell.RowIndex).Value = ""
            End If
            manager = Nothing
            info = Nothing
            info_articolo = Nothing
            info_anagrafica = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Links the header's contract lot to the current row. The header lot must already be saved
    ''' (fklotto not 0). Text in txtlotto with fklotto still 0 means it was typed but not saved.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        tastiera = True
        If txtlotto.Text <> "" And info_testata.fklotto = 0 Then
            MsgBox("Attenzione non è stato salvato il lotto", MsgBoxStyle.Exclamation, "DrateZo")
            txtlotto.Focus()
        Else
            If info_testata.fklotto = 0 Then
                MsgBox("Specificare prima il lotto al contratto", MsgBoxStyle.Exclamation, "DrateZo")
                txtlotto.Focus()
            Else
                Dim r As Integer
                r = MsgBox("Sei sicuro di voler assegnare il lotto del contratto", MsgBoxStyle.YesNo, "DrateZo")
                If r = vbNo Then Exit Sub
                If IsNumeric(dtgrid.Item(9, dtgrid.CurrentCell.RowIndex).Value) = False Then dtgrid.Item(9, dtgrid.CurrentCell.RowIndex).Value = 0
                ' A row that already has a lot id is left unchanged. Only rows with id 0 receive
                ' the header lot id and the txtlotto text.
                If dtgrid.Item(9, dtgrid.CurrentCell.RowIndex).Value = 0 Then
                    dtgrid.Item(9, dtgrid.CurrentCell.RowIndex).Value = info_testata.fklotto
                    dtgrid.Item(10, dtgrid.CurrentCell.RowIndex).Value = txtlotto.Text
                Else
                    MsgBox("Attenzione è stato già specificato un lotto", MsgBoxStyle.Exclamation, "DrateZo")
                End If
                tastiera = True
                eseguiop = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unlinks the lot from the current row in the grid only. Unlike the delete-lot handler, it
    ''' makes no database call, so the lot record stays stored.
    ''' </summary>
    Private Sub AnnullaLottoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnnullaLottoToolStripMenuItem.Click
        dtgrid.Item(9, dtgrid.CurrentCell.RowIndex).Value = 0
        dtgrid.Item(10, dtgrid.CurrentCell.RowIndex).Value = ""
        Me.Validate()
        tastiera = True
        eseguiop = False
    End Sub
End Class
