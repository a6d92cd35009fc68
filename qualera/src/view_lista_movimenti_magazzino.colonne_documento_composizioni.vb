' This partial form class handles the grid's column-choice menu, two pairs of dependent
' checkboxes, and clicks on cells of dtgrid. Each menu handler flips one boolean in My.Settings,
' mirrors it on the item's check mark, saves and reloads the settings, then calls
' carica_colonne_tracciabilita to rebuild the columns. The cell-click handler reads record keys
' from fixed column indexes of the clicked row. It loads the full record through a manager built
' on stringa_di_connesione and shows a modal form, disposing it once closed.
Imports ixtelio

Partial Public Class view_lista_movimenti_magazzino
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Toggles ns_clum. The setting is changed and saved before carica_colonne_tracciabilita runs
    ''' in both branches, so a column reload that reads My.Settings sees the new value. The check
    ''' mark is set alongside the setting, so the menu and the stored value stay in step.
    ''' </summary>
    Private Sub UnitàDiMisuraToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UnitàDiMisuraToolStripMenuItem.Click
        If My.Settings.ns_clum = False Then
            My.Settings.ns_clum = True
            UnitàDiMisuraToolStripMenuItem.Checked = True
            My.Settings.Save() : My.Settings.Reload()
            carica_colonne_tracciabilita()
        ElseIf My.Settings.ns_clum = True Then
            My.Settings.ns_clum = False
            UnitàDiMisuraToolStripMenuItem.Checked = False
            My.Settings.Save() : My.Settings.Reload()
            carica_colonne_tracciabilita()
        End If
    End Sub

    ''' <summary>
    ''' Same toggle as above, applied to ns_clnt and the Note menu item.
    ''' </summary>
    Private Sub NoteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NoteToolStripMenuItem.Click
        If My.Settings.ns_clnt = False Then
            My.Settings.ns_clnt = True
            NoteToolStripMenuItem.Checked = True
            My.Settings.Save() : My.Settings.Reload()
            carica_colonne_tracciabilita()
        ElseIf My.Settings.ns_clnt = True Then
            My.Settings.ns_clnt = False
            NoteToolStripMenuItem.Checked = False
            My.Settings.Save() : My.Settings.Reload()
            carica_colonne_tracciabilita()
        End If
    End Sub

    ''' <summary>
    ''' Same toggle, applied to ns_clnopg and nopStripMenuItem1.
    ''' </summary>
    Private Sub nopStripMenuItem1_Click(sender As Object, e As EventArgs) Handles nopStripMenuItem1.Click
        If My.Settings.ns_clnopg = False Then
            My.Settings.ns_clnopg = True
            nopStripMenuItem1.Checked = True
            My.Settings.Save() : My.Settings.Reload()
            carica_colonne_tracciabilita()
        ElseIf My.Settings.ns_clnopg = True Then
            My.Settings.ns_clnopg = False
            nopStripMenuItem1.Checked = False
            My.Settings.Save() : My.Settings.Reload()
            carica_colonne_tracciabilita()
        End If
    End Sub

    ''' <summary>
    ''' Same toggle, applied to ns_clpz and prezzoStripMenuItem1.
    ''' </summary>
    Private Sub prezzoStripMenuItem1_Click(sender As Object, e As EventArgs) Handles prezzoStripMenuItem1.Click
        If My.Settings.ns_clpz = False Then
            My.Settings.ns_clpz = True
            prezzoStripMenuItem1.Checked = True
            My.Settings.Save() : My.Settings.Reload()
            carica_colonne_tracciabilita()
        ElseIf My.Settings.ns_clpz = True Then
            My.Settings.ns_clpz = False
            prezzoStripMenuItem1.Checked = False
            My.Settings.Save() : My.Settings.Reload()
            carica_colonne_tracciabilita()
        End If
    End Sub

    ''' <summary>
    ''' chkft can only be checked while chkattft is checked. Unchecking chkattft both disables and
    ''' clears chkft, so a stale tick cannot survive.
    ''' </summary>
    Private Sub chkattft_CheckedChanged(sender As Object, e As EventArgs) Handles chkattft.CheckedChanged
        If chkattft.Checked = True Then
            chkft.Enabled = True
        Else
            chkft.Enabled = False : chkft.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Same dependency for chkpag on chkattpag. Unchecking chkattpag disables chkpag and clears it.
    ''' </summary>
    Private Sub chkattpag_CheckedChanged(sender As Object, e As EventArgs) Handles chkattpag.CheckedChanged
        If chkattpag.Checked = True Then
            chkpag.Enabled = True
        Else
            chkpag.Enabled = False : chkpag.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Dispatches on the clicked column. Column 6 opens the linked document header, columns 21 and
    ''' 20 open composition lists, and column 16 picks between those lists. Clicks in other columns
    ''' do nothing. A click on the header row has RowIndex -1, so the Item lookups throw and the
    ''' Catch absorbs it.
    ''' </summary>
    Private Sub dtgrid_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellClick
        Try
            If e.ColumnIndex = 6 Then
                ' Column 32 supplies id_testata. Rows whose value is 0 or less have no linked
                ' document and are ignored.
                If dtgrid.Item(32, e.RowIndex).Value > 0 Then
                    Dim testata_documenti As New tabella_testata_documenti
                    testata_documenti.id_testata = dtgrid.Item(32, e.RowIndex).Value
                    ' The id and the year from column 23 together form the key that
                    ' dettagli_record looks up.
                    testata_documenti.anno = dtgrid.Item(23, e.RowIndex).Value
                    Dim manager_tabella_testata_documenti As New manager_tabella_testata_documenti(stringa_di_connesione)
                    testata_documenti = manager_tabella_testata_documenti.dettagli_record(testata_documenti)
                    ' dettagli_record returning Nothing means the header was not found, and no
                    ' form is opened.
                    If Not IsNothing(testata_documenti) Then

                        ' The three checks run one after another: sent to Sdi, then allega, then a
                        ' non-empty electronic-invoice name. Each shows a warning and its own
                        ' Yes/No prompt. Answering No to any of them leaves the handler, and a
                        ' document matching all three prompts three times.
                        If testata_documenti.inviata_sdi = True Then
                            Dim risposta As Integer
                            MsgBox("Attenzione il documento selezionato è stato inviato allo Sdi", MsgBoxStyle.Exclamation, "Documenti")
                            risposta = MsgBox("Voui procedere lo stesso?", MsgBoxStyle.YesNo, "DrateZo")
                            If risposta = vbNo Then
                                Exit Sub
                            End If
                        End If
                        If testata_documenti.allega = True Then
                            Dim risposta As Integer
                            MsgBox("Attenzione il documento è stato evaso ", MsgBoxStyle.Exclamation, "Documenti")
                            risposta = MsgBox("Voui procedere lo stesso?", MsgBoxStyle.YesNo, "DrateZo")
                            If risposta = vbNo Then
                                Exit Sub
                            End If
                        End If
                        If testata_documenti.nome_fattura_elettronica <> "" Then
                            Dim risposta As Integer
                            MsgBox("Attenzione il documento selezionato è stato emesso", MsgBoxStyle.Exclamation, "Documenti")
                            risposta = MsgBox("Voui procedere lo stesso?", MsgBoxStyle.YesNo, "DrateZo")
                            If risposta = vbNo Then
                                Exit Sub
                            End If
                        End If
                        ' ShowDialog blocks until the user closes the form, and only then is it
                        ' disposed.
                        Dim view_dettagli_testata_documento As New view_dettagli_testata_documento(testata_documenti.id_testata, testata_documenti.anno, False)
                        view_dettagli_testata_documento.Name = "frmdocumenti"
                        view_dettagli_testata_documento.ShowDialog() : view_dettagli_testata_documento.Dispose()
                        Cursor = Cursors.Default
                    End If
                End If
            End If
            If e.ColumnIndex = 10 Then
            End If
            ' Column 21 shows the list for the movement's composizione and column 20 the list for
            ' composizione_prima, both with 0 as the second argument. The movement is keyed by
            ' column 0 and the year in column 23. An empty composition string opens nothing.
            If e.ColumnIndex = 21 Then
                Dim tabella_movimenti_magazzino As New tabella_movimenti_magazzino
                Dim manager_tabella_movimenti_magazzino As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
                tabella_movimenti_magazzino.id_magazzino = dtgrid.Item(0, e.RowIndex).Value
                tabella_movimenti_magazzino.anno = dtgrid.Item(23, e.RowIndex).Value
                tabella_movimenti_magazzino = manager_tabella_movimenti_magazzino.dettagli_record(tabella_movimenti_magazzino)
                If tabella_movimenti_magazzino.composizione <> "" Then
                    Dim view_lista_composizioni1 As New view_lista_composizioni(tabella_movimenti_magazzino.composizione, 0)
                    view_lista_composizioni1.ShowDialog() : view_lista_composizioni1.Dispose()
                End If
            End If
            If e.ColumnIndex = 20 Then
                Dim tabella_movimenti_magazzino As New tabella_movimenti_magazzino
                Dim manager_tabella_movimenti_magazzino As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
                tabella_movimenti_magazzino.id_magazzino = dtgrid.Item(0, e.RowIndex).Value
                tabella_movimenti_magazzino.anno = dtgrid.Item(23, e.RowIndex).Value
                tabella_movimenti_magazzino = manager_tabella_movimenti_magazzino.dettagli_record(tabella_movimenti_magazzino)
                If tabella_movimenti_magazzino.composizione_prima <> "" Then
                    Dim view_lista_composizioni1 As New view_lista_composizioni(tabella_movimenti_magazzino.composizione_prima, 0)
                    view_lista_composizioni1.ShowDialog() : view_lista_composizioni1.Dispose()
                End If
            End If
            ' Column 16 acts only when its value is greater than 0. Unlike columns 20 and 21, it
            ' passes the record's scarico value to the list form.
            If e.ColumnIndex = 16 Then
                If dtgrid.Item(16, e.RowIndex).Value > 0 Then
                    Dim tabella_movimenti_magazzino As New tabella_movimenti_magazzino
                    Dim manager_tabella_movimenti_magazzino As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
                    tabella_movimenti_magazzino.id_magazzino = dtgrid.Item(0, e.RowIndex).Value
                    tabella_movimenti_magazzino.anno = dtgrid.Item(23, e.RowIndex).Value
                    tabella_movimenti_magazzino = manager_tabella_movimenti_magazzino.dettagli_record(tabella_movimenti_magazzino)
                    ' Column 21 is read as a number here to choose the list. Example: column 16 =
                    ' 5 and column 21 = 0 opens composizione_prima. Column 21 = 3 opens
                    ' composizione instead.
                    If dtgrid.Item(21, e.RowIndex).Value = 0 Then
                        If tabella_movimenti_magazzino.composizione_prima <> "" Then
                            Dim view_lista_composizioni1 As New view_lista_composizioni(tabella_movimenti_magazzino.composizione_prima, tabella_movimenti_magazzino.scarico)
                            ' The caption is filled before ShowDialog so it shows when the form
                            ' opens. The first line is built from columns 6, 8, 9 and 10. The
                            ' second line holds columns 18, 12 and 14, labelled Rec., Olio and
                            ' Annata.
                            view_lista_composizioni1.TextBox1.Text = dtgrid.Item(6, e.RowIndex).Value.ToString & " " & dtgrid.Item(8, e.RowIndex).Value & " del " & dtgrid.Item(9, e.RowIndex).Value & "  " & dtgrid.Item(10, e.RowIndex).Value & vbCrLf & "Rec.: " & dtgrid.Item(18, e.RowIndex).Value & " Olio: " & dtgrid.Item(12, e.RowIndex).Value & " Annata: " & dtgrid.Item(14, e.RowIndex).Value
                            view_lista_composizioni1.ShowDialog() : view_lista_composizioni1.Dispose()
                        End If
                    Else
                        If tabella_movimenti_magazzino.composizione <> "" Then
                            Dim view_lista_composizioni1 As New view_lista_composizioni(tabella_movimenti_magazzino.composizione, tabella_movimenti_magazzino.scarico)
                            view_lista_composizioni1.TextBox1.Text = dtgrid.Item(6, e.RowIndex).Value.ToString & " " & dtgrid.Item(8, e.RowIndex).Value & " del " & dtgrid.Item(9, e.RowIndex).Value & "  " & dtgrid.Item(10, e.RowIndex).Value & vbCrLf & "Rec.: " & dtgrid.Item(18, e.RowIndex).Value & " Olio: " & dtgrid.Item(12, e.RowIndex).Value & " Annata: " & dtgrid.Item(14, e.RowIndex).Value
                            view_lista_composizioni1.ShowDialog() : view_lista_composizioni1.Dispose()
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ' Every exception is swallowed. The cursor is reset so a failed click does not leave
            ' it changed.
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub ToolStripButton4_ButtonClick(sender As Object, e As EventArgs) Handles ToolStripButton4.ButtonClick

    End Sub
End Class
