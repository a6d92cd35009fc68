' Drives a stock-movement list form around the grid dtgrid, whose columns are read by fixed index:
' 1 is the row selection checkbox, 15 and 16 are the loaded and unloaded quantity, 17 is the unit
' price, 39 is an administrator-only flag, and 0, 32 and 33 identify the movement or document line
' behind a row. totale_selezionati sums the checked rows into Label10 and into the shared fields
' totcargen, totscargen and pzmdogen. Deletion sends each checked row to the movement manager or
' the document-line manager, then reloads through filtra_movimenti. Column visibility is kept in
' user settings, where True means hidden, and every menu toggle reapplies it through
' carica_colonne_tracciabilita.
Imports ixtelio
Imports ixtelio.tabella_righe_documenti
Imports ixtelio.tabella_scadeziario

Partial Public Class view_lista_movimenti_magazzino
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the summary of checked rows: the loaded and unloaded quantities, their value at each
    ''' row's column 17 price, and the weighted average price of the net remaining quantity. The two
    ''' quantity totals and the rounded average also stay on the form in totcargen, totscargen and
    ''' pzmdogen after the call.
    ''' </summary>
    Private Sub totale_selezionati()
        ' Commits an in-progress cell edit, such as a checkbox just clicked, so the loop below
        ' reads current values rather than the state before the click.
        Me.Validate()

        Dim totale_carico As Double
        Dim totale_scarico As Double
        Dim totale_prezzo_carico As Double
        Dim totale_prezzo_scarico As Double
        Dim prezzo_medio As Double
        Dim totale_complessivo As Double
        Dim val1 As Double
        Dim val2 As Double
        Dim totale_riga As Double
        Dim totale_riga_totale As Double


        ' With an empty grid the shared fields keep whatever values they had before, and only the
        ' label is cleared.
        If dtgrid.Rows.Count > 0 Then
            totale_carico = 0
            totale_scarico = 0
            totale_prezzo_carico = 0
            totale_prezzo_scarico = 0
            totcargen = 0
            totscargen = 0
            pzmdogen = 0

            For i = 0 To dtgrid.Rows.Count - 1
                ' Only checked rows count. Column 15 is added as it stands, while column 16 is
                ' added only when it holds a number, so a row with a blank unload cell contributes
                ' to the load side only.
                If dtgrid.Item(1, i).Value = True Then
                    totale_carico = totale_carico + dtgrid.Item(15, i).Value
                    totale_riga_totale = dtgrid.Item(15, i).Value * dtgrid.Item(17, i).Value
                    If IsNumeric(dtgrid.Item(16, i).Value) = True Then
                        totale_scarico = totale_scarico + dtgrid.Item(16, i).Value
                        totale_riga = dtgrid.Item(16, i).Value * dtgrid.Item(17, i).Value
                    End If
                    totale_prezzo_scarico = totale_prezzo_scarico + totale_riga
                    totale_prezzo_carico = totale_prezzo_carico + totale_riga_totale
                    ' totale_riga is assigned only inside the IsNumeric branch, so both per-row
                    ' amounts are reset here to keep one row's value from being added again for
                    ' the next row.
                    totale_riga_totale = 0
                    totale_riga = 0
                End If
            Next

            totcargen = totale_carico
            totscargen = totale_scarico

            ' Example: one checked row loads 10 at price 2 (value 20), another unloads 4 at price
            ' 3 (value 12); val1 = 6, val2 = 8, and the average is 8 / 6 = 1.333..., which with
            ' iazz.decimali = 2 becomes 1.33.
            val1 = totale_carico - totale_scarico
            val2 = totale_prezzo_carico - totale_prezzo_scarico
            ' A zero or negative net quantity produces no average, which also keeps the division
            ' from running on zero; the price, the total and pzmdogen all become 0.
            If val1 > 0 Then
                prezzo_medio = val2 / val1
                ' AwayFromZero sends a midpoint up in magnitude, so 1.125 at 2 decimals becomes
                ' 1.13 rather than the 1.12 that the default rounding to even would give.
                pzmdogen = Math.Round(prezzo_medio, iazz.decimali, MidpointRounding.AwayFromZero)
                ' The total uses the rounded average, so it can differ slightly from val2: in the
                ' example above 6 * 1.33 = 7.98 against 8.
                totale_complessivo = val1 * pzmdogen
            Else
                prezzo_medio = 0
                totale_complessivo = 0
                pzmdogen = 0
            End If
            ' Quantities are formatted with decimaliqta decimals, the average with iazz.decimali,
            ' and the total with two.
            Label10.Text = "Tot. Carico: " & totale_carico.ToString("N" & decimaliqta) & " - Tot. Scarico: " & totale_scarico.ToString("N" & decimaliqta) & " = " & val1.ToString("N" & decimaliqta) & " - Prezzo medio: " & prezzo_medio.ToString("N" & iazz.decimali) & " - Totale €.: " & totale_complessivo.ToString("N2")
        Else
            Label10.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Clears the lot filter in both places it lives: the combo text and the lot key held in the
    ''' shared search object infmagacerca.
    ''' </summary>
    Private Sub btnannullannata_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnannullannata.Click
        Me.cmblotticonf.Text = ""
        infmagacerca.fk_lotto_confezionato = 0
    End Sub

    ''' <summary>
    ''' Clears the subject filter and also unchecks CheckBox1.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.cmbsoggetti.Text = ""
        infmagacerca.fk_anagrafica = 0
        CheckBox1.Checked = False

    End Sub

    ''' <summary>
    ''' Clears the product filter and also unchecks CheckBox1, like the subject button.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.cmbprodotti.Text = ""
        infmagacerca.fk_articolo = 0
        CheckBox1.Checked = False
    End Sub

    ''' <summary>
    ''' Clears cmbcausali, sets txtnomcl to the text "0" through implicit conversion of the number,
    ''' and zeroes fk_nomeclatore in the search object.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.cmbcausali.Text = ""
        Me.txtnomcl.Text = 0
        infmagacerca.fk_nomeclatore = 0
    End Sub

    ''' <summary>
    ''' Enter on a row confirms the form with DialogResult OK, which closes it when it is shown as a
    ''' dialog; a row whose column 39 flag is set is refused to non-administrators and needs an
    ''' extra Yes from administrators.
    ''' </summary>
    Private Sub dtgrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtgrid.KeyDown
        Dim risp As Integer

        ' The CurrentCell check avoids reading a row index when the grid has no current cell.
        If e.KeyCode = Keys.Enter AndAlso dtgrid.CurrentCell IsNot Nothing Then
            ' Marks the key as handled so the grid does not also move the current cell down a row
            ' on Enter.
            e.Handled = True
            ' A non-administrator cannot confirm a flagged row at all; the method leaves without
            ' setting DialogResult, so the form stays open.
            If dtgrid.Item(39, dtgrid.CurrentCell.RowIndex).Value = True And info_account.amministratore = False Then
                MsgBox("Attenzione non sei abilitato ad eseguire questa operazione" & vbNewLine & _
                       "perchè non hai i privilegi di amministratore", MsgBoxStyle.Critical, "DrateZo")
                Exit Sub
            ElseIf dtgrid.Item(39, dtgrid.CurrentCell.RowIndex).Value = True And info_account.amministratore = True Then
                MsgBox("Attenzione non puoi modificare i dati perchè il prodotto è stato inviato al sian", MsgBoxStyle.Exclamation, "DrateZo")
                ' An administrator is warned first, and the Yes/No answer then decides whether the
                ' confirmation goes ahead.
                risp = MsgBox("Vuoi procedere?", MsgBoxStyle.YesNo, "DrateZo")
                If risp = vbNo Then
                    Exit Sub
                End If

            End If
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    ''' <summary>
    ''' Inverts the checkbox of each row, then recomputes the totals so the label follows the new
    ''' selection.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        For i = 0 To dtgrid.RowCount - 1
            If dtgrid.Item(1, i).Value = False Then
                dtgrid.Item(1, i).Value = True
            Else
                dtgrid.Item(1, i).Value = False
            End If
        Next
        totale_selezionati()
    End Sub

    Private Sub chksian_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chksian.CheckedChanged

    End Sub

    ''' <summary>
    ''' Deletes the checked rows behind up to three gates: an administrator check on flagged rows, a
    ''' general confirmation, and a second confirmation when any checked row is tied to a document.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Dim risp As Integer
        Dim trovato_mov As Boolean
        Dim trovato_rig As Boolean
        Me.Validate()
        Try
            ' For a non-administrator, a single checked row carrying the column 39 flag stops the
            ' whole deletion before anything is asked or removed.
            If info_account.amministratore = False Then
                trovato_mov = False

                For i = 0 To dtgrid.RowCount - 1
                    If dtgrid.Item(1, i).Value = True Then
                        If dtgrid.Item(39, i).Value = True Then
                            trovato_mov = True
                            Exit For
                        End If
                    End If
                Next
                If trovato_mov = True Then
                    MsgBox("Attenzione non sei abilitato ad eseguire questa operazione" & vbNewLine & _
                           "perchè non hai i privilegi di amministratore", MsgBoxStyle.Critical, "DrateZo")
                    Exit Sub
                End If
            End If


            ' Answering No leaves with nothing deleted.
            risp = MsgBox("Sei sicuro di voler eliminare i record selezionati", MsgBoxStyle.YesNo, "Elimina")
            If risp = vbNo Then
                Exit Sub
            End If
            trovato_rig = False

            ' A value above 0 in column 32 or 33 marks a row linked to a document header or line;
            ' the first such checked row is enough to raise the warning.
            For i = 0 To dtgrid.RowCount - 1
                If dtgrid.Item(1, i).Value = True Then
                    If dtgrid.Item(32, i).Value > 0 Or dtgrid.Item(33, i).Value > 0 Then
                        trovato_rig = True
                        Exit For
                    End If
                End If
            Next
            If trovato_rig = True Then
                MsgBox("Attenzione sono stati trovati record agganciati ai documenti", MsgBoxStyle.exclamation, "DrateZo")

                risp = MsgBox("Voui proseguire?", MsgBoxStyle.YesNo, "DrateZo")
                If risp = vbNo Then
                    Exit Sub
                End If

            End If


            ' Rows with a positive column 0 id are deleted as movement records; the others are
            ' treated as document lines and are removed through the document-line manager.
            For i = 0 To dtgrid.RowCount - 1
                If dtgrid.Item(1, i).Value = True Then
                    If dtgrid.Item(0, i).Value > 0 Then
                        Dim manager As manager_tabella_movimenti_magazzino
                        Dim record As New tabella_movimenti_magazzino
                        ' The record carries the row's id, year, previous operation id, date,
                        ' column 37 value, article and unloaded quantity, while the warehouse
                        ' comes from the current search filter rather than from the row.
                        record.id_magazzino = dtgrid.Item(0, i).Value
                        record.anno = dtgrid.Item(23, i).Value
                        record.id_operazione_precedente = dtgrid.Item(27, i).Value
                        record.data_operazione = dtgrid.Item(4, i).Value
                        record.fk_nomeclatore = dtgrid.Item(37, i).Value
                        record.fk_articolo = dtgrid.Item(34, i).Value
                        record.fk_magazzino = infmagacerca.fk_magazzino
                        record.scarico = dtgrid.Item(16, i).Value

                        ' A column 37 value of -8 stops the loop at that row: rows handled earlier
                        ' stay deleted, later rows are left alone, and the list is not reloaded.
                        If dtgrid.Item(37, i).Value = -8 Then
                            MsgBox("Attenzione alcuni record non è stata posiibile eliminarli da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                            Me.Cursor = Windows.Forms.Cursors.Default
                            Exit Sub
                        End If

                        ' A new manager is built for each row with the shared connection string;
                        ' the Boolean returned by elimina_record does not change what happens
                        ' next.
                        manager = New manager_tabella_movimenti_magazzino(stringa_di_connesione)

                        If manager.elimina_record(record) = True Then

                        End If
                    Else
                        ' Document-line branch: the header, line and year taken from the row
                        ' identify the line whose stock movements are removed.
                        Dim rec As New tabella_righe_documenti
                        Dim Man As New manager_tabella_righe_documenti(stringa_di_connesione)

                        rec.fk_testata = dtgrid.Item(32, i).Value
                        rec.id_riga = dtgrid.Item(33, i).Value
                        rec.anno = dtgrid.Item(23, i).Value

                        ' A row without a positive line id is skipped with no message.
                        If rec.id_riga > 0 Then
                            If Man.rimuovi_righe_movimenti_da_magazzino(rec) = True Then

                            End If
                        End If
                        Man = Nothing
                        rec = Nothing
                    End If
                End If
            Next
            Me.Cursor = Windows.Forms.Cursors.Default
            ' Reloads the list so it reflects the deletions.
            Call filtra_movimenti()
        Catch ex As Exception
            Me.Cursor = Windows.Forms.Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub


    ''' <summary>
    ''' Applies stored visibility to the grid columns and mirrors each flag on its menu item: a True
    ''' setting hides the column and checks the item, so a checked item means a hidden column. The
    ''' indexes are fixed, so adding or moving grid columns means updating every index here and in
    ''' the methods above.
    ''' </summary>
    Private Sub carica_colonne_tracciabilita()

        If My.Settings.nsclcausale = False Then
            Me.dtgrid.Columns.Item(5).Visible = True
            Me.clcausale.Checked = False
        Else
            Me.dtgrid.Columns.Item(5).Visible = False
            Me.clcausale.Checked = True
        End If
        If My.Settings.ns_clnopg = False Then
            Me.dtgrid.Columns.Item(2).Visible = True
            Me.nopStripMenuItem1.Checked = False
        Else
            Me.dtgrid.Columns.Item(2).Visible = False
            Me.nopStripMenuItem1.Checked = True
        End If

        ' This single setting drives two columns, 3 and 39; hiding them does not affect the Enter
        ' and delete checks, which read the cell values of column 39 whether it is shown or not.
        If My.Settings.ns_clnop = False Then
            Me.dtgrid.Columns.Item(3).Visible = True
            Me.dtgrid.Columns.Item(39).Visible = True
            Me.clnop.Checked = False
        Else
            Me.dtgrid.Columns.Item(3).Visible = False
            Me.dtgrid.Columns.Item(39).Visible = False
            Me.clnop.Checked = True
        End If

        If My.Settings.ns_cltpdoc = False Then
            Me.dtgrid.Columns.Item(6).Visible = True
            Me.TipoDicumentoToolStripMenuItem.Checked = False
        Else
            Me.dtgrid.Columns.Item(6).Visible = False
            Me.TipoDicumentoToolStripMenuItem.Checked = True
        End If

        If My.Settings.ns_clmagdst = False Then
            Me.dtgrid.Columns.Item(7).Visible = True
            Me.MagzzinoDestinazioneToolStripMenuItem.Checked = False
        Else
            Me.dtgrid.Columns.Item(7).Visible = False
            Me.MagzzinoDestinazioneToolStripMenuItem.Checked = True
        End If

        If My.Settings.ns_clcomm = False Then
            Me.dtgrid.Columns.Item(11).Visible = True
            Me.CommittenteToolStripMenuItem.Checked = False
        Else
            Me.dtgrid.Columns.Item(11).Visible = False
            Me.CommittenteToolStripMenuItem.Checked = True
        End If

        If My.Settings.ns_cltp = False Then
            Me.dtgrid.Columns.Item(13).Visible = True
            Me.TipologiaToolStripMenuItem.Checked = False
        Else
            Me.dtgrid.Columns.Item(13).Visible = False
            Me.TipologiaToolStripMenuItem.Checked = True
        End If

        If My.Settings.ns_clannt = False Then
            Me.dtgrid.Columns.Item(14).Visible = True
            Me.AnnataToolStripMenuItem.Checked = False
        Else
            Me.dtgrid.Columns.Item(14).Visible = False
            Me.AnnataToolStripMenuItem.Checked = True
        End If

        If My.Settings.ns_clpz = False Then
            Me.dtgrid.Columns.Item(17).Visible = True
            Me.prezzoStripMenuItem1.Checked = False
        Else
            Me.dtgrid.Columns.Item(17).Visible = False
            Me.prezzoStripMenuItem1.Checked = True
        End If

        If My.Settings.ns_clrec = False Then
            Me.dtgrid.Columns.Item(18).Visible = True
            Me.RecipienteToolStripMenuItem.Checked = False
        Else
            Me.dtgrid.Columns.Item(18).Visible = False
            Me.RecipienteToolStripMenuItem.Checked = True
        End If

        If My.Settings.ns_cllt = False Then
            Me.dtgrid.Columns.Item(19).Visible = True
            Me.LottoToolStripMenuItem.Checked = False
        Else
            Me.dtgrid.Columns.Item(19).Visible = False
            Me.LottoToolStripMenuItem.Checked = True
        End If

        If My.Settings.ns_clgcp = False Then
            Me.dtgrid.Columns.Item(20).Visible = True
            Me.GiacenzaPrimaToolStripMenuItem.Checked = False
        Else
            Me.dtgrid.Columns.Item(20).Visible = False
            Me.GiacenzaPrimaToolStripMenuItem.Checked = True
        End If

        If My.Settings.ns_clgcd = False Then
            Me.dtgrid.Columns.Item(21).Visible = True
            Me.GiacenzaDopoToolStripMenuItem.Checked = False
        Else
            Me.dtgrid.Columns.Item(21).Visible = False
            Me.GiacenzaDopoToolStripMenuItem.Checked = True
        End If

        If My.Settings.ns_clum = False Then
            Me.dtgrid.Columns.Item(22).Visible = True
            Me.UnitàDiMisuraToolStripMenuItem.Checked = False
        Else
            Me.dtgrid.Columns.Item(22).Visible = False
            Me.UnitàDiMisuraToolStripMenuItem.Checked = True
        End If

        If My.Settings.ns_clnt = False Then
            Me.dtgrid.Columns.Item(24).Visible = True
            Me.NoteToolStripMenuItem.Checked = False
        Else
            Me.dtgrid.Columns.Item(24).Visible = False
            Me.NoteToolStripMenuItem.Checked = True
        End If

        If My.Settings.nsclpos = False Then
            Me.dtgrid.Columns.Item(28).Visible = True
            Me.PosizioneToolStripMenuItem.Checked = False
        Else
            Me.dtgrid.Columns.Item(28).Visible = False
            Me.PosizioneToolStripMenuItem.Checked = True
        End If

        If My.Settings.nsclcolli = False Then
            Me.dtgrid.Columns.Item(29).Visible = True
            Me.ColliToolStripMenuItem.Checked = False
        Else
            Me.dtgrid.Columns.Item(29).Visible = False
            Me.ColliToolStripMenuItem.Checked = True
        End If

        If My.Settings.nscltarga = False Then
            Me.dtgrid.Columns.Item(30).Visible = True
            Me.TargaToolStripMenuItem.Checked = False
        Else
            Me.dtgrid.Columns.Item(30).Visible = False
            Me.TargaToolStripMenuItem.Checked = True
        End If

        If My.Settings.nscltotale = False Then
            Me.dtgrid.Columns.Item(44).Visible = True
            Me.TotaleToolStripMenuItem.Checked = False
        Else
            Me.dtgrid.Columns.Item(44).Visible = False
            Me.TotaleToolStripMenuItem.Checked = True
        End If

        If My.Settings.nscltotsaldo = False Then
            Me.dtgrid.Columns.Item(45).Visible = True
            Me.SaldoToolStripMenuItem.Checked = False
        Else
            Me.dtgrid.Columns.Item(45).Visible = False
            Me.SaldoToolStripMenuItem.Checked = True
        End If
        If My.Settings.nasccolpagprod = False Then
            Me.dtgrid.Columns.Item(48).Visible = True
            Me.PagamentoToolStripMenuItem1.Checked = False
        Else
            Me.dtgrid.Columns.Item(48).Visible = False
            Me.PagamentoToolStripMenuItem1.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Toggles ns_clnop, the setting for columns 3 and 39; Save persists the choice for later
    ''' sessions before Reload and the layout refresh.
    ''' </summary>
    Private Sub clnop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles clnop.Click
        If My.Settings.ns_clnop = False Then
            My.Settings.ns_clnop = True
            Me.clnop.Checked = True
            My.Settings.Save()
            My.Settings.Reload()
            Call carica_colonne_tracciabilita()
        ElseIf My.Settings.ns_clnop = True Then
            My.Settings.ns_clnop = False
            Me.clnop.Checked = False
            My.Settings.Save()
            My.Settings.Reload()
            Call carica_colonne_tracciabilita()
        End If
    End Sub
    ''' <summary>
    ''' Toggles column 6 through ns_cltpdoc; the nested If in the Else branch always holds for a
    ''' Boolean setting, so each click flips the flag exactly once.
    ''' </summary>
    Private Sub TipoDicumentoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TipoDicumentoToolStripMenuItem.Click
        If My.Settings.ns_cltpdoc = False Then
            My.Settings.ns_cltpdoc = True
            Me.TipoDicumentoToolStripMenuItem.Checked = True
            My.Settings.Save()
            My.Settings.Reload()
            Call carica_colonne_tracciabilita()
        Else
            If My.Settings.ns_cltpdoc = True Then
                My.Settings.ns_cltpdoc = False
                Me.TipoDicumentoToolStripMenuItem.Checked = False
                My.Settings.Save()
                My.Settings.Reload()
                Call carica_colonne_tracciabilita()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Toggles column 7 through ns_clmagdst, with the same save, reload and reapply sequence.
    ''' </summary>
    Private Sub MagzzinoDestinazioneToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MagzzinoDestinazioneToolStripMenuItem.Click
        If My.Settings.ns_clmagdst = False Then
            My.Settings.ns_clmagdst = True
            Me.MagzzinoDestinazioneToolStripMenuItem.Checked = True
            My.Settings.Save()
            My.Settings.Reload()
            Call carica_colonne_tracciabilita()
        Else
            If My.Settings.ns_clmagdst = True Then
                My.Settings.ns_clmagdst = False
                Me.MagzzinoDestinazioneToolStripMenuItem.Checked = False
                My.Settings.Save()
                My.Settings.Reload()
                Call carica_colonne_tracciabilita()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Toggles column 11 through ns_clcomm.
    ''' </summary>
    Private Sub CommittenteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommittenteToolStripMenuItem.Click
        If My.Settings.ns_clcomm = False Then
            My.Settings.ns_clcomm = True
            Me.CommittenteToolStripMenuItem.Checked = True
            My.Settings.Save()
            My.Settings.Reload()
            Call carica_colonne_tracciabilita()
        Else

            If My.Settings.ns_clcomm = True Then
                My.Settings.ns_clcomm = False
                Me.CommittenteToolStripMenuItem.Checked = False
                My.Settings.Save()
                My.Settings.Reload()
                Call carica_colonne_tracciabilita()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Toggles column 13 through ns_cltp.
    ''' </summary>
    Private Sub TipologiaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TipologiaToolStripMenuItem.Click
        If My.Settings.ns_cltp = False Then
            My.Settings.ns_cltp = True
            Me.TipologiaToolStripMenuItem.Checked = True
            My.Settings.Save()
            My.Settings.Reload()
            Call carica_colonne_tracciabilita()
        Else
            If My.Settings.ns_cltp = True Then
                My.Settings.ns_cltp = False
                Me.TipologiaToolStripMenuItem.Checked = False
                My.Settings.Save()
                My.Settings.Reload()
                Call carica_colonne_tracciabilita()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Toggles column 14 through ns_clannt.
    ''' </summary>
    Private Sub AnnataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnnataToolStripMenuItem.Click
        If My.Settings.ns_clannt = False Then
            My.Settings.ns_clannt = True
            Me.AnnataToolStripMenuItem.Checked = True
            My.Settings.Save()
            My.Settings.Reload()
            Call carica_colonne_tracciabilita()
        Else
            If My.Settings.ns_clannt = True Then
                My.Settings.ns_clannt = False
                Me.AnnataToolStripMenuItem.Checked = False
                My.Settings.Save()
                My.Settings.Reload()
                Call carica_colonne_tracciabilita()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Toggles column 18 through ns_clrec.
    ''' </summary>
    Private Sub RecipienteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RecipienteToolStripMenuItem.Click
        If My.Settings.ns_clrec = False Then
            My.Settings.ns_clrec = True
            Me.RecipienteToolStripMenuItem.Checked = True
            My.Settings.Save()
            My.Settings.Reload()
            Call carica_colonne_tracciabilita()
        Else
            If My.Settings.ns_clrec = True Then
                My.Settings.ns_clrec = False
                Me.RecipienteToolStripMenuItem.Checked = False
                My.Settings.Save()
                My.Settings.Reload()
                Call carica_colonne_tracciabilita()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Toggles column 19 through ns_cllt.
    ''' </summary>
    Private Sub LottoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LottoToolStripMenuItem.Click
        If My.Settings.ns_cllt = False Then
            My.Settings.ns_cllt = True
            Me.LottoToolStripMenuItem.Checked = True
            My.Settings.Save()
            My.Settings.Reload()
            Call carica_colonne_tracciabilita()
        Else
            If My.Settings.ns_cllt = True Then
                My.Settings.ns_cllt = False
                Me.LottoToolStripMenuItem.Checked = False
                My.Settings.Save()
                My.Settings.Reload()
                Call carica_colonne_tracciabilita()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Toggles column 20 through ns_clgcp.
    ''' </summary>
    Private Sub GiacenzaPrimaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GiacenzaPrimaToolStripMenuItem.Click
        If My.Settings.ns_clgcp = False Then
            My.Settings.ns_clgcp = True
            Me.GiacenzaPrimaToolStripMenuItem.Checked = True
            My.Settings.Save()
            My.Settings.Reload()
            Call carica_colonne_tracciabilita()
        Else
            If My.Settings.ns_clgcp = True Then
                My.Settings.ns_clgcp = False
                Me.GiacenzaPrimaToolStripMenuItem.Checked = False
                My.Settings.Save()
                My.Settings.Reload()
                Call carica_colonne_tracciabilita()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Toggles column 21 through ns_clgcd, with the same save, reload and reapply sequence as the
    ''' other column toggles.
    ''' </summary>
    Private Sub GiacenzaDopoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GiacenzaDopoToolStripMenuItem.Click
        If My.Settings.ns_clgcd = False Then
            My.Settings.ns_clgcd = True
            Me.GiacenzaDopoToolStripMenuItem.Checked = True
            My.Settings.Save()
            My.Settings.Reload()
            Call carica_colonne_tracciabilita()
        Else
            If My.Settings.ns_clgcd = True Then
                My.Settings.ns_clgcd = False
                Me.GiacenzaDopoToolStripMenuItem.Checked = False
                My.Settings.Save()
                My.Settings.Reload()
                Call carica_colonne_tracciabilita()
            End If
        End If
    End Sub

End Class
