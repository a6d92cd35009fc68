' Backs a warehouse-movements list form with tools that act on its grid, `dtgrid`. One tool
' renumbers the operation numbers in column 2 from a start the user types in. A panel lets the
' user pick a document type, whose id goes into `TextBox1`, and choose how documents are
' generated. Menu toggles flip per-column visibility settings, save them and rebuild the columns.
' Other handlers open attachments, pick a date range, total the checked rows, and mark checked
' rows paid or unpaid before reloading through `filtra_movimenti`. Rows are always chosen by the
' check box in column 1.
Imports ixtelio

Partial Public Class view_lista_movimenti_magazzino
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Numbers only rows whose column 27 is zero or positive, so rows with a negative value there
    ''' keep their number. Example: with start 100, a zero row gets 101; then two positive rows
    ''' share 102. Next, a row at -8, the row after it and a following -16 row all share 103, and
    ''' the next zero row gets 104.
    ''' </summary>
    Private Sub NumerazioneOperazioniToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles NumerazioneOperazioniToolStripMenuItem.Click
        Try
            ' Holds pairing state for positive-column-27 rows across the whole loop, including
            ' across zero rows between them; it is left alone while the -8 mode is on.
            Dim cnt As Byte
            ' verifico originale e duplicato
            ' Cancel gives an empty answer, which IsNumeric rejects, so nothing is renumbered.
            Dim risposta As String = InputBox("Digita numero operazione di partenza", "Numerazione")
            If IsNumeric(risposta) = True Then
                ' The first numbered row receives this value plus one, because each new number is
                ' incremented before it is written.
                Dim num_partenza As Integer = risposta
                Dim modifica_trasp_proprio_mezzo As Boolean = False
                Dim cnt_corriere As Integer = 0
                For i = 0 To dtgrid.Rows.Count - 1
                    ' Once a row has column 37 at -8, this mode stays on for the following rows
                    ' until the reset below, or until a third row that is not -16, which is then
                    ' numbered as any other row.
                    If cnt_corriere = 2 And dtgrid.Item(37, i).Value <> -16 Then
                        cnt_corriere = 0
                        modifica_trasp_proprio_mezzo = False
                    End If
                    If dtgrid.Item(37, i).Value = -8 Then modifica_trasp_proprio_mezzo = True
                    If modifica_trasp_proprio_mezzo = False Then
                        If dtgrid.Item(27, i).Value = 0 Then
                            num_partenza = num_partenza + 1
                            dtgrid.Item(2, i).Value = num_partenza
                        End If

                        ' Positive rows are paired: the first of a pair takes a fresh number and
                        ' the second repeats it, then the counter resets.
                        If dtgrid.Item(27, i).Value > 0 Then
                            cnt += 1
                            If cnt = 1 Then
                                num_partenza = num_partenza + 1
                                dtgrid.Item(2, i).Value = num_partenza
                            End If

                            If cnt = 2 Then
                                dtgrid.Item(2, i).Value = num_partenza
                                cnt = 0
                            End If
                        End If
                    End If

                    ' In this mode the first row takes a fresh number and the second and third
                    ' repeat it, whatever their column 27 holds.
                    If modifica_trasp_proprio_mezzo = True Then
                        ' verifico almeno tre documenti consecutivi con trasporto in proprio... se i primi 2 trasp = viaggio_custom vado di n+1 poi poi n+1 
                        cnt_corriere += 1

                        If cnt_corriere = 1 Then
                            num_partenza = num_partenza + 1
                            dtgrid.Item(2, i).Value = num_partenza
                        End If
                        If cnt_corriere = 2 Then
                            dtgrid.Item(2, i).Value = num_partenza
                        End If

                        ' se il terzo è sempre uguale a viaggio custom resetto contatore viaggio custom 
                        If cnt_corriere = 3 And dtgrid.Item(37, i).Value = -16 Then
                            dtgrid.Item(2, i).Value = num_partenza
                            cnt_corriere = 0
                            modifica_trasp_proprio_mezzo = False
                        End If

                    End If

                Next
            End If
        Catch ex As Exception
            ' Any failure stops the loop, but rows already renumbered keep their new values.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "DrateZo")
        End Try
    End Sub

    ''' <summary>
    ''' Fills `cmbtipodoc` with one blank entry (id 0) followed by every document type read from the
    ''' database. If loading fails, the box is left empty, and a Nothing list leaves it empty too.
    ''' </summary>
    Private Sub carica_tipo_documenti()

        Try

            cmbtipodoc.Items.Clear()
            Dim manager As New manager_tabella_tipo_documenti(stringa_di_connesione)
            Dim elenco As New List(Of tabella_tipo_documenti)
            elenco = manager.elenco_record
            If IsNothing(elenco) = False Then
                cmbtipodoc.DisplayMember = "descrizione_documento"

                cmbtipodoc.Items.Add(New t(Of String, Integer)("", 0))

                For i = 0 To elenco.Count - 1

                    cmbtipodoc.Items.Add(New t(Of String, Integer)(elenco.Item(i).descrizione_documento, elenco.Item(i).id_tipodocumento))
                Next
            Else
                ' lista vuota

            End If

        Catch ex As Exception
            cmbtipodoc.Items.Clear()
        End Try

    End Sub

    ''' <summary>
    ''' Fills `ComboBox2` for the generation panel, with no blank entry, and clears the chosen id in
    ''' `TextBox1`. If `chkautofatt` is checked, the choice is preset to id 12; if
    ''' `chksoggemettericv` is checked, it is preset to id 13. Because the second check runs last,
    ''' 13 wins when both are checked.
    ''' </summary>
    Private Sub carica_tipo_documenti1()

        Try
            ComboBox2.Text = ""
            TextBox1.Text = ""
            ComboBox2.Items.Clear()
            Dim manager As New manager_tabella_tipo_documenti(stringa_di_connesione)
            Dim elenco As New List(Of tabella_tipo_documenti)
            elenco = manager.elenco_record
            If IsNothing(elenco) = False Then
                ComboBox2.DisplayMember = "descrizione_documento"

                For i = 0 To elenco.Count - 1

                    ComboBox2.Items.Add(New t(Of String, Integer)(elenco.Item(i).descrizione_documento, elenco.Item(i).id_tipodocumento))
                Next
            Else
                ' lista vuota

            End If
            ' Setting `Text` does not raise `SelectionChangeCommitted`, so the id is also written
            ' into `TextBox1` here by hand.
            If chkautofatt.Checked = True Then
                ComboBox2.Text = "Autofattura"
                TextBox1.Text = 12
            End If
            If chksoggemettericv.Checked = True Then
                ComboBox2.Text = "Ricevuta di pagamento"
                TextBox1.Text = 13
            End If
        Catch ex As Exception
            ComboBox2.Items.Clear()
        End Try

    End Sub


    Private Sub ComboBox2_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged

    End Sub


    ''' <summary>
    ''' Copies the selected entry's id into `TextBox1`, which is what `Button7_Click` reads. If
    ''' nothing is selected, the late-bound read fails and the id is cleared.
    ''' </summary>
    Private Sub ComboBox2_SelectionChangeCommitted(sender As Object, e As System.EventArgs) Handles ComboBox2.SelectionChangeCommitted
        Try
            TextBox1.Text = ComboBox2.SelectedItem.value

        Catch ex As Exception
            TextBox1.Text = ""
        End Try
    End Sub

    ''' <summary>
    ''' Nothing happens until a type id is present. The cumulative option takes precedence, then
    ''' `CheckBox1` chooses grouped over per-row generation, and the panel is hidden only after a
    ''' generator has run.
    ''' </summary>
    Private Sub Button7_Click(sender As System.Object, e As System.EventArgs) Handles Button7.Click
        If TextBox1.Text <> "" Then
            ' The two options are mutually exclusive, so both checked aborts before anything is
            ' generated.
            If CheckBox1.Checked = True And Me.chkcumulativa.Checked = True Then
                MsgBox("Attenzione specificare solo un opzione", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub
            End If
            ' fattura accompagnatoria = 8 

            If CDbl(TextBox1.Text) = 8 Then
                MsgBox("Attenzione non è possibile generare questo documento da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub
            End If


            If Me.chkcumulativa.Checked = True Then
                Call genera_documento_riepilogativo(CInt(TextBox1.Text))
                Panel4.Visible = False
                Exit Sub
            End If

            If Me.CheckBox1.Checked = False Then
                Call genera_documento_ok(CInt(TextBox1.Text))
                Panel4.Visible = False
            Else
                Call genera_documento_raggruppato_ok(CInt(TextBox1.Text))
                Panel4.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears both options each time the panel opens, so stale choices cannot trip the exclusivity
    ''' check in `Button7_Click`.
    ''' </summary>
    Private Sub DocumentiToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DocumentiToolStripMenuItem.Click
        carica_tipo_documenti1()
        Panel4.Visible = True
        CheckBox1.Checked = False
        Me.chkcumulativa.Checked = False
    End Sub


    Private Sub Button8_Click(sender As System.Object, e As System.EventArgs) Handles Button8.Click
        Panel4.Visible = False
    End Sub

    ''' <summary>
    ''' Flips the persisted flag, mirrors it on the menu check, saves and reloads the settings, then
    ''' rebuilds the grid columns so the change appears at once. The next three handlers repeat this
    ''' pattern for their own flags.
    ''' </summary>
    Private Sub clcausale_Click(sender As Object, e As System.EventArgs) Handles clcausale.Click
        If My.Settings.nsclcausale = False Then
            My.MySettings.Default.nsclcausale = True
            clcausale.Checked = True
            My.MySettings.Default.Save()
            My.MySettings.Default.Reload()
            carica_colonne_tracciabilita()
        Else
            If My.Settings.nsclcausale = True Then
                My.MySettings.Default.nsclcausale = False
                clcausale.Checked = False
                My.MySettings.Default.Save()
                My.MySettings.Default.Reload()
                carica_colonne_tracciabilita()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Same toggle pattern, for the `nsclpos` flag.
    ''' </summary>
    Private Sub PosizioneToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PosizioneToolStripMenuItem.Click
        If My.Settings.nsclpos = False Then
            My.MySettings.Default.nsclpos = True
            PosizioneToolStripMenuItem.Checked = True
            My.MySettings.Default.Save()
            My.MySettings.Default.Reload()
            carica_colonne_tracciabilita()
        Else
            If My.Settings.nsclpos = True Then
                My.MySettings.Default.nsclpos = False
                PosizioneToolStripMenuItem.Checked = False
                My.MySettings.Default.Save()
                My.MySettings.Default.Reload()
                carica_colonne_tracciabilita()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Same toggle pattern, for the `nsclcolli` flag.
    ''' </summary>
    Private Sub ColliToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ColliToolStripMenuItem.Click
        If My.Settings.nsclcolli = False Then
            My.MySettings.Default.nsclcolli = True
            ColliToolStripMenuItem.Checked = True
            My.MySettings.Default.Save()
            My.MySettings.Default.Reload()
            carica_colonne_tracciabilita()
        Else
            If My.Settings.nsclcolli = True Then
                My.MySettings.Default.nsclcolli = False
                ColliToolStripMenuItem.Checked = False
                My.MySettings.Default.Save()
                My.MySettings.Default.Reload()
                carica_colonne_tracciabilita()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Same toggle pattern, for the `nscltarga` flag.
    ''' </summary>
    Private Sub TargaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles TargaToolStripMenuItem.Click
        If My.Settings.nscltarga = False Then
            My.MySettings.Default.nscltarga = True
            TargaToolStripMenuItem.Checked = True
            My.MySettings.Default.Save()
            My.MySettings.Default.Reload()
            carica_colonne_tracciabilita()
        Else
            If My.Settings.nscltarga = True Then
                My.MySettings.Default.nscltarga = False
                TargaToolStripMenuItem.Checked = False
                My.MySettings.Default.Save()
                My.MySettings.Default.Reload()
                carica_colonne_tracciabilita()
            End If

        End If
    End Sub

    Private Sub ToolStripButton3_Click(sender As System.Object, e As EventArgs) Handles ToolStripButton3.Click

    End Sub


    ''' <summary>
    ''' Passes column 32 and column 23 of the current row; column 23 is the value the payment
    ''' handlers below store as `anno`.
    ''' </summary>
    Private Sub ApriDocumentiAllegatiToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ApriDocumentiAllegatiToolStripMenuItem.Click
        If dtgrid.CurrentCell Is Nothing Then Exit Sub
        Dim view_allegati As New view_lista_riferimenti_ddt(dtgrid.Item(32, dtgrid.CurrentCell.RowIndex).Value, dtgrid.Item(23, dtgrid.CurrentCell.RowIndex).Value)
        view_allegati.Show()
    End Sub

    ''' <summary>
    ''' Places the period dialog to the right of the grid's width and copies both dates back only
    ''' when it returns OK. Any error is silently ignored.
    ''' </summary>
    Private Sub Button9_Click(sender As System.Object, e As System.EventArgs) Handles Button9.Click
        Try
            Dim vperiodo As New view_periodo
            vperiodo.Location = New Point(dtgrid.Width, txtdal.Top + 150)
            If vperiodo.ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtdal.Text = vperiodo.txtdal.Text
                txtal.Text = vperiodo.txtal.Text

            End If
            vperiodo.Dispose()
            vperiodo = Nothing

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Column 1 is the selection check box. `Validate` commits the pending cell edit first, so
    ''' `totale_selezionati` reads the new checked state.
    ''' </summary>
    Private Sub dtgrid_CellMouseUp(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dtgrid.CellMouseUp
        If e.ColumnIndex = 1 Then
            Me.Validate()
            totale_selezionati()
        End If
    End Sub

    Private Sub RicevutaDiPagamentoCumulativaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles RicevutaDiPagamentoCumulativaToolStripMenuItem.Click
        ' Generates a grouped document of type 13, the same id the panel presets for a payment
        ' receipt.
        genera_documento_raggruppato_ok(13)
    End Sub


    ''' <summary>
    ''' Turning the option off also unchecks `chkmolite`, so a hidden choice cannot stay set.
    ''' </summary>
    Private Sub chkattivamolito_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkattivamolito.CheckedChanged
        ' attiva chk molite 
        If chkattivamolito.Checked = True Then
            chkmolite.Enabled = True
        Else
            chkmolite.Enabled = False
            chkmolite.Checked = False
        End If

    End Sub

    Private Sub FatturaAcquistoCumulativaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles FatturaAcquistoCumulativaToolStripMenuItem.Click
        ' Generates a grouped document of type 1.
        genera_documento_raggruppato_ok(1)
    End Sub

    ''' <summary>
    ''' Marks every checked row as paid. Each record carries only the id from column 0, the year
    ''' from column 23 and the flag.
    ''' </summary>
    Private Sub SaldaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SaldaToolStripMenuItem.Click
        ' Commits a check box that is still being edited, so the last click is counted.
        Me.Validate()

        Dim elenco_movimenti As New List(Of tabella_movimenti_magazzino)

        For cnt = 0 To dtgrid.Rows.Count - 1
            If dtgrid.Item(1, cnt).Value = True Then
                Dim movimento As New tabella_movimenti_magazzino()
                movimento.id_magazzino = dtgrid.Item(0, cnt).Value
                movimento.anno = dtgrid.Item(23, cnt).Value
                movimento.pagato = True
                elenco_movimenti.Add(movimento)
                movimento = Nothing

            End If

        Next

        ' The database is called once for the whole batch, and not at all when no rows are
        ' checked.
        If elenco_movimenti.Count > 0 Then
            Dim manager_m As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
            manager_m.aggiorna_lista_pagamenti_magazzino(elenco_movimenti)
            manager_m = Nothing
        End If
        elenco_movimenti = Nothing
        ' Reloads the grid even when nothing was updated, so the check marks are cleared.
        filtra_movimenti()


    End Sub

    ''' <summary>
    ''' Mirror of `SaldaToolStripMenuItem_Click`, setting `pagato` to False for every checked row.
    ''' </summary>
    Private Sub DaSaldareToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DaSaldareToolStripMenuItem.Click
        Me.Validate()

        Dim elenco_movimenti As New List(Of tabella_movimenti_magazzino)

        For cnt = 0 To dtgrid.Rows.Count - 1
            If dtgrid.Item(1, cnt).Value = True Then
                Dim movimento As New tabella_movimenti_magazzino()
                movimento.id_magazzino = dtgrid.Item(0, cnt).Value
                movimento.anno = dtgrid.Item(23, cnt).Value
                movimento.pagato = False
                elenco_movimenti.Add(movimento)
                movimento = Nothing

            End If

        Next

        If elenco_movimenti.Count > 0 Then
            Dim manager_m As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
            manager_m.aggiorna_lista_pagamenti_magazzino(elenco_movimenti)
            manager_m = Nothing
        End If
        elenco_movimenti = Nothing
        filtra_movimenti()


    End Sub


End Class
