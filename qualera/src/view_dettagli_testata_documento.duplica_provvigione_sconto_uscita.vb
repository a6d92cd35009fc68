' Adds row actions to the document detail form: copying the selected grid row as a new row,
' turning the current row into a negative percentage line based on the taxable total, and a close
' action that checks, saves and releases the document. Every handler reads and writes
' DataGridView1 by fixed column index, so the column order set up for this grid is shared state
' they all depend on. Each row edit ends with conteggio_iva(False). The close path runs
' conteggio_iva(True), then salva_tutto, then unlocks the header held in info_testata through
' manager_tabella_testata_documenti.
Imports ixtelio
Partial Public Class view_dettagli_testata_documento
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the current grid row into a new row after a Yes/No confirmation. The numeric columns
    ''' of the source row are normalised first, then every value is gathered into a
    ''' tabella_righe_documenti object and appended through Rows.Add. If there is no current cell,
    ''' the NullReferenceException is caught by the handler's own Catch.
    ''' </summary>
    Private Sub DuplicaRigoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DuplicaRigoToolStripMenuItem.Click
        Try
            Dim ris As Integer = MsgBox("Sei sicuro di voler duplicare il rigo selezionato", MsgBoxStyle.YesNo, "DrateZo")
            If ris = vbYes Then
                ' Any listed column whose value is not numeric (Nothing, empty or text) is
                ' overwritten with 0 in the source row itself, so the original row changes too and
                ' the values copied below are numeric for these columns. For example, a blank cell
                ' in column 19 becomes 0 in both the original and the copy.
                If Not IsNumeric(DataGridView1.Item(0, DataGridView1.CurrentCell.RowIndex).Value) Then
                    DataGridView1.Item(0, DataGridView1.CurrentCell.RowIndex).Value = 0
                End If
                If Not IsNumeric(DataGridView1.Item(19, DataGridView1.CurrentCell.RowIndex).Value) Then
                    DataGridView1.Item(19, DataGridView1.CurrentCell.RowIndex).Value = 0
                End If
                If Not IsNumeric(DataGridView1.Item(20, DataGridView1.CurrentCell.RowIndex).Value) Then
                    DataGridView1.Item(20, DataGridView1.CurrentCell.RowIndex).Value = 0
                End If
                If Not IsNumeric(DataGridView1.Item(22, DataGridView1.CurrentCell.RowIndex).Value) Then
                    DataGridView1.Item(22, DataGridView1.CurrentCell.RowIndex).Value = 0
                End If
                If Not IsNumeric(DataGridView1.Item(25, DataGridView1.CurrentCell.RowIndex).Value) Then
                    DataGridView1.Item(25, DataGridView1.CurrentCell.RowIndex).Value = 0
                End If
                If Not IsNumeric(DataGridView1.Item(11, DataGridView1.CurrentCell.RowIndex).Value) Then
                    DataGridView1.Item(11, DataGridView1.CurrentCell.RowIndex).Value = 0
                End If
                If Not IsNumeric(DataGridView1.Item(17, DataGridView1.CurrentCell.RowIndex).Value) Then
                    DataGridView1.Item(17, DataGridView1.CurrentCell.RowIndex).Value = 0
                End If
                If Not IsNumeric(DataGridView1.Item(6, DataGridView1.CurrentCell.RowIndex).Value) Then
                    DataGridView1.Item(6, DataGridView1.CurrentCell.RowIndex).Value = 0
                End If
                If Not IsNumeric(DataGridView1.Item(16, DataGridView1.CurrentCell.RowIndex).Value) Then
                    DataGridView1.Item(16, DataGridView1.CurrentCell.RowIndex).Value = 0
                End If
                If Not IsNumeric(DataGridView1.Item(18, DataGridView1.CurrentCell.RowIndex).Value) Then
                    DataGridView1.Item(18, DataGridView1.CurrentCell.RowIndex).Value = 0
                End If
                If Not IsNumeric(DataGridView1.Item(24, DataGridView1.CurrentCell.RowIndex).Value) Then
                    DataGridView1.Item(24, DataGridView1.CurrentCell.RowIndex).Value = 0
                End If
                If Not IsNumeric(DataGridView1.Item(27, DataGridView1.CurrentCell.RowIndex).Value) Then
                    DataGridView1.Item(27, DataGridView1.CurrentCell.RowIndex).Value = 0
                End If
                If Not IsNumeric(DataGridView1.Item(8, DataGridView1.CurrentCell.RowIndex).Value) Then
                    DataGridView1.Item(8, DataGridView1.CurrentCell.RowIndex).Value = 0
                End If
                If Not IsNumeric(DataGridView1.Item(12, DataGridView1.CurrentCell.RowIndex).Value) Then
                    DataGridView1.Item(12, DataGridView1.CurrentCell.RowIndex).Value = 0
                End If
                If Not IsNumeric(DataGridView1.Item(30, DataGridView1.CurrentCell.RowIndex).Value) Then
                    DataGridView1.Item(30, DataGridView1.CurrentCell.RowIndex).Value = 0
                End If
                If Not IsNumeric(DataGridView1.Item(4, DataGridView1.CurrentCell.RowIndex).Value) Then
                    DataGridView1.Item(4, DataGridView1.CurrentCell.RowIndex).Value = 0
                End If
                If Not IsNumeric(DataGridView1.Item(14, DataGridView1.CurrentCell.RowIndex).Value) Then
                    DataGridView1.Item(14, DataGridView1.CurrentCell.RowIndex).Value = 0
                End If
                If Not IsNumeric(DataGridView1.Item(15, DataGridView1.CurrentCell.RowIndex).Value) Then
                    DataGridView1.Item(15, DataGridView1.CurrentCell.RowIndex).Value = 0
                End If
                If Not IsNumeric(DataGridView1.Item(32, DataGridView1.CurrentCell.RowIndex).Value) Then
                    DataGridView1.Item(32, DataGridView1.CurrentCell.RowIndex).Value = 0
                End If
                If Not IsNumeric(DataGridView1.Item(34, DataGridView1.CurrentCell.RowIndex).Value) Then
                    DataGridView1.Item(34, DataGridView1.CurrentCell.RowIndex).Value = 0
                End If
                If Not IsNumeric(DataGridView1.Item(33, DataGridView1.CurrentCell.RowIndex).Value) Then
                    DataGridView1.Item(33, DataGridView1.CurrentCell.RowIndex).Value = 0
                End If
                If Not IsNumeric(DataGridView1.Item(35, DataGridView1.CurrentCell.RowIndex).Value) Then
                    DataGridView1.Item(35, DataGridView1.CurrentCell.RowIndex).Value = 0
                End If
                If Not IsNumeric(DataGridView1.Item(37, DataGridView1.CurrentCell.RowIndex).Value) Then
                    DataGridView1.Item(37, DataGridView1.CurrentCell.RowIndex).Value = 0
                End If
                If Not IsNumeric(DataGridView1.Item(38, DataGridView1.CurrentCell.RowIndex).Value) Then
                    DataGridView1.Item(38, DataGridView1.CurrentCell.RowIndex).Value = 0
                End If
                If Not IsNumeric(DataGridView1.Item(39, DataGridView1.CurrentCell.RowIndex).Value) Then
                    DataGridView1.Item(39, DataGridView1.CurrentCell.RowIndex).Value = 0
                End If
                If Not IsNumeric(DataGridView1.Item(43, DataGridView1.CurrentCell.RowIndex).Value) Then
                    DataGridView1.Item(43, DataGridView1.CurrentCell.RowIndex).Value = 0
                End If
                If Not IsNumeric(DataGridView1.Item(42, DataGridView1.CurrentCell.RowIndex).Value) Then
                    DataGridView1.Item(42, DataGridView1.CurrentCell.RowIndex).Value = 0
                End If
                If Not IsNumeric(DataGridView1.Item(44, DataGridView1.CurrentCell.RowIndex).Value) Then
                    DataGridView1.Item(44, DataGridView1.CurrentCell.RowIndex).Value = 0
                End If
                If Not IsNumeric(DataGridView1.Item(47, DataGridView1.CurrentCell.RowIndex).Value) Then
                    DataGridView1.Item(47, DataGridView1.CurrentCell.RowIndex).Value = 0
                End If
                If Not IsNumeric(DataGridView1.Item(52, DataGridView1.CurrentCell.RowIndex).Value) Then
                    DataGridView1.Item(52, DataGridView1.CurrentCell.RowIndex).Value = 0
                End If
                ' The copy gets id_riga 0, and its header id and year come from info_testata, not
                ' from the grid.
                Dim rg As New tabella_righe_documenti
                With rg
                    .id_riga = 0
                    .fk_testata = info_testata.id_testata
                    .anno = info_testata.anno
                    ' Columns 1 to 53 map one to one onto fields, with two exceptions. Column 29
                    ' is not read, because codice_nomeclatore is taken from
                    ' info_testata.fk_registro. Column 46 is not read at all.
                    .codice_articolo = DataGridView1.Item(1, DataGridView1.CurrentCell.RowIndex).Value
                    .barcode = DataGridView1.Item(2, DataGridView1.CurrentCell.RowIndex).Value
                    .codice_lotto = DataGridView1.Item(3, DataGridView1.CurrentCell.RowIndex).Value
                    .fk_lotto_confezionato = DataGridView1.Item(4, DataGridView1.CurrentCell.RowIndex).Value
                    .descrizione_imballo = DataGridView1.Item(5, DataGridView1.CurrentCell.RowIndex).Value 'descrizione imballo
                    .fk_imballo = DataGridView1.Item(6, DataGridView1.CurrentCell.RowIndex).Value
                    .descrizione_recipiente = DataGridView1.Item(7, DataGridView1.CurrentCell.RowIndex).Value
                    .fk_recipiente = DataGridView1.Item(8, DataGridView1.CurrentCell.RowIndex).Value
                    .descrizione_articolo = DataGridView1.Item(9, DataGridView1.CurrentCell.RowIndex).Value
                    .um = DataGridView1.Item(10, DataGridView1.CurrentCell.RowIndex).Value
                    .fk_articolo = DataGridView1.Item(11, DataGridView1.CurrentCell.RowIndex).Value
                    .fkregistro = DataGridView1.Item(12, DataGridView1.CurrentCell.RowIndex).Value
                    .annata = DataGridView1.Item(13, DataGridView1.CurrentCell.RowIndex).Value
                    .pedane = DataGridView1.Item(14, DataGridView1.CurrentCell.RowIndex).Value
                    .colli1 = DataGridView1.Item(15, DataGridView1.CurrentCell.RowIndex).Value
                    .colli = DataGridView1.Item(16, DataGridView1.CurrentCell.RowIndex).Value
                    .peso_lordo = DataGridView1.Item(17, DataGridView1.CurrentCell.RowIndex).Value
                    .peso_netto = DataGridView1.Item(18, DataGridView1.CurrentCell.RowIndex).Value
                    .prezzo_netto = DataGridView1.Item(19, DataGridView1.CurrentCell.RowIndex).Value
                    .prezzo_ivato = DataGridView1.Item(20, DataGridView1.CurrentCell.RowIndex).Value
                    .sconto = DataGridView1.Item(21, DataGridView1.CurrentCell.RowIndex).Value
                    .importo_netto = DataGridView1.Item(22, DataGridView1.CurrentCell.RowIndex).Value
                    .codice_iva = DataGridView1.Item(23, DataGridView1.CurrentCell.RowIndex).Value
                    .fk_iva = DataGridView1.Item(24, DataGridView1.CurrentCell.RowIndex).Value
                    .iva = DataGridView1.Item(25, DataGridView1.CurrentCell.RowIndex).Value
                    .descrizione_iva = DataGridView1.Item(26, DataGridView1.CurrentCell.RowIndex).Value
                    .imposta = DataGridView1.Item(27, DataGridView1.CurrentCell.RowIndex).Value
                    .note = DataGridView1.Item(28, DataGridView1.CurrentCell.RowIndex).Value
                    .codice_nomeclatore = info_testata.fk_registro
                    .fk_nomeclatore = DataGridView1.Item(30, DataGridView1.CurrentCell.RowIndex).Value
                    .conteggio_acolli = DataGridView1.Item(31, DataGridView1.CurrentCell.RowIndex).Value
                    .prezzo_acquisto = DataGridView1.Item(32, DataGridView1.CurrentCell.RowIndex).Value
                    .prezzo_ordine = DataGridView1.Item(33, DataGridView1.CurrentCell.RowIndex).Value
                    .utile_rigo = DataGridView1.Item(34, DataGridView1.CurrentCell.RowIndex).Value
                    .utile_percentuale = DataGridView1.Item(35, DataGridView1.CurrentCell.RowIndex).Value
                    .note_rigo = DataGridView1.Item(36, DataGridView1.CurrentCell.RowIndex).Value
                    .importo_netto_acquisto = DataGridView1.Item(37, DataGridView1.CurrentCell.RowIndex).Value
                    .peso_netto_cassetta = DataGridView1.Item(38, DataGridView1.CurrentCell.RowIndex).Value
                    .peso_lordo_cassetta = DataGridView1.Item(39, DataGridView1.CurrentCell.RowIndex).Value
                    .posizione = DataGridView1.Item(40, DataGridView1.CurrentCell.RowIndex).Value
                    .targa = DataGridView1.Item(41, DataGridView1.CurrentCell.RowIndex).Value
                    .testata_ddt = DataGridView1.Item(42, DataGridView1.CurrentCell.RowIndex).Value
                    .rigo_ddt = DataGridView1.Item(43, DataGridView1.CurrentCell.RowIndex).Value
                    .anno_ddt = DataGridView1.Item(44, DataGridView1.CurrentCell.RowIndex).Value
                    .id_lotto_recipiente = DataGridView1.Item(45, DataGridView1.CurrentCell.RowIndex).Value
                    .fk_pedana = DataGridView1.Item(47, DataGridView1.CurrentCell.RowIndex).Value
                    .descrizione_pedana = DataGridView1.Item(48, DataGridView1.CurrentCell.RowIndex).Value
                    .colore = DataGridView1.Item(49, DataGridView1.CurrentCell.RowIndex).Value
                    .taglie = DataGridView1.Item(50, DataGridView1.CurrentCell.RowIndex).Value
                    .confezionato = DataGridView1.Item(51, DataGridView1.CurrentCell.RowIndex).Value
                    .fk_sottoimballo = DataGridView1.Item(52, DataGridView1.CurrentCell.RowIndex).Value
                    .lottorec = DataGridView1.Item(53, DataGridView1.CurrentCell.RowIndex).Value
                End With
                ' The arguments must follow the grid's column order, with "" at column 0 and at
                ' column 46. The copy is always appended as the last row, not next to its source,
                ' and it is not saved by this handler.
                DataGridView1.Rows.Add("", rg.codice_articolo, rg.barcode, rg.codice_lotto, rg.fk_lotto_confezionato, rg.descrizione_imballo, rg.fk_imballo, _
                                       rg.descrizione_recipiente, rg.fk_recipiente, rg.descrizione_articolo, rg.um, rg.fk_articolo, _
                                       rg.fkregistro, rg.annata, rg.pedane, rg.colli1, rg.colli, rg.peso_lordo, rg.peso_netto, rg.prezzo_netto, _
                                       rg.prezzo_ivato, rg.sconto, rg.importo_netto, rg.codice_iva, rg.fk_iva, rg.iva, rg.descrizione_iva, rg.imposta, rg.note, _
                                       rg.codice_nomeclatore, rg.fk_nomeclatore, rg.conteggio_acolli, rg.prezzo_acquisto, rg.prezzo_ordine, rg.utile_rigo, _
                                       rg.utile_percentuale, rg.note_rigo, rg.importo_netto_acquisto, rg.peso_netto_cassetta, rg.peso_lordo_cassetta, _
                                       rg.posizione, rg.targa, rg.testata_ddt, rg.rigo_ddt, rg.anno_ddt, rg.id_lotto_recipiente, "", rg.fk_pedana, _
                                       rg.descrizione_pedana, rg.colore, rg.taglie, rg.confezionato, _
                                       rg.fk_sottoimballo, rg.lottorec)
                rg = Nothing
                ' Called after the grid gains the copied row, as in the percentage handlers below.
                conteggio_iva(False)
            End If
        Catch ex As Exception
            ' Any failure shows a generic message, but cells already set to 0 in the source row
            ' stay changed.
            MsgBox("Impossibile duplicare rigo", MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click

    End Sub

    ''' <summary>
    ''' Turns the current row into a commission line worth minus the given percentage of the taxable
    ''' total. For example, with txttotimponibile 1250 and input "4": 1250 × 4 / 100 = 50, so column
    ''' 19 gets -50, column 18 gets 1, and column 9 reads "Provvigione - 4%". The existing row is
    ''' overwritten; no new row is added.
    ''' </summary>
    Private Sub RigoProvvigioneToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RigoProvvigioneToolStripMenuItem.Click
        Dim percentuale As String
        Dim imponibile As Double
        Dim prezzo_importo_netto As Double
        ' With no rows, there is no row to write into, so nothing happens.
        If DataGridView1.RowCount <= 0 Then
            Exit Sub
        End If
        ' A non-numeric total is replaced by "0", so the computed amount becomes 0 instead of the
        ' conversion failing.
        If Not IsNumeric(txttotimponibile.Text) Then
            txttotimponibile.Text = 0
        End If
        ' When the grid cannot take focus, the last row and its column 1 cell become current. When
        ' focus succeeds, the existing current cell is the one overwritten.
        If Not DataGridView1.Focus Then
            DataGridView1.Rows(DataGridView1.Rows.Count - 1).Selected = True
            DataGridView1.CurrentCell = DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(1)
        End If
        Try
            ' InputBox returns an empty string on Cancel. IsNumeric then fails, so the row is left
            ' untouched.
            percentuale = InputBox("Percentuale provvigione", "DrateZo")
            If IsNumeric(percentuale) Then
                DataGridView1.Item(9, DataGridView1.CurrentCell.RowIndex).Value = "Provvigione - " & percentuale & "%"
                DataGridView1.Item(18, DataGridView1.CurrentCell.RowIndex).Value = 1
                imponibile = Convert.ToDouble(txttotimponibile.Text)
                ' The percentage is taken of the whole taxable total, not of this row. The result
                ' is negated and rounded to 2 decimals. For example, 333.33 × 10 / 100 = 33.333,
                ' which becomes -33.33.
                prezzo_importo_netto = (imponibile * Convert.ToDouble(percentuale)) / 100
                prezzo_importo_netto *= -1
                DataGridView1.Item(19, DataGridView1.CurrentCell.RowIndex).Value = Math.Round(prezzo_importo_netto, 2, MidpointRounding.AwayFromZero)
                ' The row is saved before the recount, so conteggio_iva(False) runs with the
                ' stored line already in place.
                salva_rigo()
                conteggio_iva(False)
            Else
            End If
        Catch ex As Exception
            ' Conversion or grid errors are shown with their raw exception message.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the commission handler, but the description starts with "Sconto - ". For
    ''' example, a total of 480 and input "2.5" give 480 × 2.5 / 100 = 12, so column 19 gets -12.
    ''' </summary>
    Private Sub RigoScontoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RigoScontoToolStripMenuItem.Click
        Dim percentuale As String
        Dim imponibile As Double
        Dim prezzo_importo_netto As Double
        If DataGridView1.RowCount <= 0 Then
            Exit Sub
        End If
        ' A non-numeric total becomes "0", so the discount amount is 0.
        If Not IsNumeric(txttotimponibile.Text) Then
            txttotimponibile.Text = 0
        End If
        ' Without focus, the last row's column 1 cell becomes the current cell to overwrite.
        If Not DataGridView1.Focus Then
            DataGridView1.Rows(DataGridView1.Rows.Count - 1).Selected = True
            DataGridView1.CurrentCell = DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(1)
        End If
        Try
            ' Cancel or non-numeric input skips every change.
            percentuale = InputBox("Percentuale sconto", "DrateZo")
            If IsNumeric(percentuale) Then
                DataGridView1.Item(9, DataGridView1.CurrentCell.RowIndex).Value = "Sconto - " & percentuale & "%"
                DataGridView1.Item(18, DataGridView1.CurrentCell.RowIndex).Value = 1
                imponibile = Convert.ToDouble(txttotimponibile.Text)
                prezzo_importo_netto = (imponibile * Convert.ToDouble(percentuale)) / 100
                prezzo_importo_netto *= -1
                DataGridView1.Item(19, DataGridView1.CurrentCell.RowIndex).Value = Math.Round(prezzo_importo_netto, 2, MidpointRounding.AwayFromZero)
                ' The row is saved first, then the totals are recounted, in the same order as the
                ' commission handler.
                salva_rigo()
                conteggio_iva(False)
            Else
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    ''' <summary>
    ''' Closes the document after a chain of checks, any of which stops the exit early. The checks
    ''' are: no blank rows, a valid protocol date, the user's confirmation, and payments that match
    ''' the total. It then updates the payment flag, recounts, saves, unlocks, and offers to open a
    ''' new document.
    ''' </summary>
    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        Try
            ' anomalie is cleared first and read again only after saving. If it is True at that
            ' point, the form stays open.
            anomalie = False
            Dim ris As Integer
            Dim totale_pagamenti As Double
            ' Moving focus to txtnum and calling Validate commits a pending edit in the previously
            ' focused control before anything is checked.
            txtnum.Focus()
            Me.Validate()
            If controllo_righe_vuoto() Then
                MsgBox("Attenzione bisogna rimuovere le righe vuote", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub
            End If
            ' An empty protocol date is accepted. Any other text must parse as a date.
            If txtdataprot.Text <> "" Then
                If Not IsDate(txtdataprot.Text) Then
                    MsgBox("Attenzione data protocollo errata", MsgBoxStyle.Exclamation, "DrateZo")
                    Exit Sub
                End If
            End If
            ris = MsgBox("Sei sicuro di voler uscire", MsgBoxStyle.YesNo, "DrateZo")
            If ris = vbNo Then Exit Sub
            ' The sum of column 3 of the payment grid must equal the document total to the cent.
            ' For example, 60.00 + 62.00 against 122.00 passes, while a total of 121.99 blocks the
            ' exit. A non-numeric total makes CDbl throw, and the Catch reports it.
            If dtgridpag.RowCount > 0 Then
                For X As Integer = 0 To dtgridpag.RowCount - 1
                    totale_pagamenti += dtgridpag.Item(3, X).Value
                Next
                If Math.Round(totale_pagamenti, 2) <> Math.Round(CDbl(txttotale_documento.Text), 2) Then
                    MsgBox("Attenzione è impossibile uscire o stampare documento " & vbNewLine & "perchè il totale fattura non coincide con quello dei pagamenti", MsgBoxStyle.Exclamation, "Messaggio")
                    Exit Sub
                End If
            End If
            ' Payment handling runs only when the document type has pagamenti set.
            If info_tipodoc.pagamenti = True Then
                ' With no payment method and no payment rows, the document is flagged in chkpgm as
                ' settled.
                If info_testata.fk_pagamento = 0 And dtgridpag.RowCount = 0 Then
                    chkpgm.Checked = True
                End If
                ' A schedule is generated only when there are no payment rows, a payment method is
                ' set, and the total is non-zero, positive or negative. A zero total generates
                ' nothing.
                If dtgridpag.RowCount = 0 Then
                    If info_testata.fk_pagamento > 0 Then
                        If info_testata.totale_documento > 0 Or info_testata.totale_documento < 0 Then
                            crea_scadenziario_pagamenti()
                        End If
                    End If
                End If
                ' When payment rows exist, the flag follows whether mng.totdovuto, rounded to 2
                ' decimals, is 0.
                If dtgridpag.RowCount > 0 Then
                    If Math.Round(mng.totdovuto(info_testata.fk_tipodoc, info_testata.id_testata, info_testata.anno, info_testata.totale_documento), 2) = 0 Then
                        chkpgm.Checked = True
                    Else
                        chkpgm.Checked = False
                    End If
                End If
            End If
            ' The final recount uses True, unlike the row handlers. It runs before salva_tutto, so
            ' the save follows this recount.
            conteggio_iva(True)
            salva_tutto()
            ' The document is unlocked right after saving, whether or not anomalie is set. This
            ' means it is released even when the form stays open.
            Dim mng_sblocco As New manager_tabella_testata_documenti(stringa_di_connesione)
            mng_sblocco.sblocca_documento_da_utente(info_testata)
            If Not anomalie Then
                ' The question is asked, and the new document opened, before the form is disposed,
                ' so either answer closes it.
                Dim dom As Integer = MsgBox("Vuoi creare un nuovo documento?", MsgBoxStyle.YesNo, "DrateZo")
                If dom = vbYes Then
                    Dim view As New view_testata_documento
                    view.Show()
                End If
                ' Dispose closes the form, so this line runs after the question whatever the
                ' answer is.
                Me.Dispose()
            End If
        Catch ex As Exception
            ' Errors from any step, including saving or unlocking, are shown with their message,
            ' and the form stays open.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub
End Class
