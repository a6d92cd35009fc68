' Event handlers that open modal detail dialogs from two grids on this form. A menu command opens
' the removal dialog built from the main grid's current row. Clicks on columns 20, 21 and 16 of
' the movements grid reload the movement record by the ids in columns 0 and 23, then list one of
' its two stored compositions. Each dialog is disposed once it closes.
Partial Public Class view_lista_recipienti
    Inherits System.Windows.Forms.Form

    Private Sub RimuoviAnnataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RimuoviAnnataToolStripMenuItem.Click

        ' Both cell tests are always evaluated because And does not short-circuit. The dialog
        ' opens only when column 12 is above zero and column 4 is non-empty; otherwise the click
        ' does nothing.
        If dtgrid.Item(12, dtgrid.CurrentCell.RowIndex).Value > 0 And dtgrid.Item(4, dtgrid.CurrentCell.RowIndex).Value <> "" Then
            ' The main grid is disabled before the modal dialog opens, and this handler does not
            ' re-enable it afterwards.
            dtgrid.Enabled = False
            Dim f As view_dettagli_rimuovi_annata
            f = New view_dettagli_rimuovi_annata(dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value, idmagazzino, dtgrid.Item(4, dtgrid.CurrentCell.RowIndex).Value, dtgrid.Item(8, dtgrid.CurrentCell.RowIndex).Value, dtgrid.Item(12, dtgrid.CurrentCell.RowIndex).Value)
            ' The operation date and time are copied into the dialog before ShowDialog, so it
            ' opens with this form's values.
            f.txtdtop.Text = txtdtop.Text
            f.txtora.Text = txtora.Text
            f.ShowDialog()
            f.Dispose()
        End If
    End Sub

    Private Sub chkordanno_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkordanno.CheckedChanged

    End Sub

    Private Sub chkordanno_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkordanno.Click
        ' This is read on Click, after the box has toggled, so the setting receives the new
        ' checked state.
        My.Settings.orperanno = chkordanno.Checked
    End Sub

    Private Sub dtgridmovimenti_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgridmovimenti.CellContentClick
        ' Column 21 lists the record's composizione; the block for column 20 lists
        ' composizione_prima.
        If e.ColumnIndex = 21 Then
            Dim tb As New ixtelio.tabella_movimenti_magazzino
            Dim manager As New ixtelio.manager_tabella_movimenti_magazzino(stringa_di_connesione)
            tb.id_magazzino = dtgridmovimenti.Item(0, e.RowIndex).Value
            tb.anno = dtgridmovimenti.Item(23, e.RowIndex).Value
            ' dettagli_record returns the filled record, which replaces the key-only object.
            tb = manager.dettagli_record(tb)
            ' An empty composition opens no dialog.
            If tb.composizione <> "" Then
                Dim f As view_lista_composizioni
                ' These column clicks pass 0 as the second argument, whereas the column 16 branch
                ' passes the record's scarico.
                f = New view_lista_composizioni(tb.composizione, 0)
                f.ShowDialog()
                f.Dispose()
            End If
        End If

        If e.ColumnIndex = 20 Then
            Dim tb As New ixtelio.tabella_movimenti_magazzino
            Dim manager As New ixtelio.manager_tabella_movimenti_magazzino(stringa_di_connesione)
            tb.id_magazzino = dtgridmovimenti.Item(0, e.RowIndex).Value
            tb.anno = dtgridmovimenti.Item(23, e.RowIndex).Value
            tb = manager.dettagli_record(tb)
            If tb.composizione_prima <> "" Then
                Dim f As view_lista_composizioni
                f = New view_lista_composizioni(tb.composizione_prima, 0)
                f.ShowDialog()
                f.Dispose()
            End If
        End If

        If e.ColumnIndex = 16 Then
            ' Column 16 reacts only when its value is above zero.
            If dtgridmovimenti.Item(16, e.RowIndex).Value > 0 Then
                Dim tb As New ixtelio.tabella_movimenti_magazzino
                Dim manager As New ixtelio.manager_tabella_movimenti_magazzino(stringa_di_connesione)
                tb.id_magazzino = dtgridmovimenti.Item(0, e.RowIndex).Value
                tb.anno = dtgridmovimenti.Item(23, e.RowIndex).Value
                tb = manager.dettagli_record(tb)
                ' A zero in column 21 of the clicked row selects the prior composition; any other
                ' value selects the current one.
                If dtgridmovimenti.Item(21, e.RowIndex).Value = 0 Then
                    If tb.composizione_prima <> "" Then
                        Dim f As view_lista_composizioni
                        f = New view_lista_composizioni(tb.composizione_prima, tb.scarico)
                        ' The caption joins columns 6, 8, 9, 10, 18 and 14, with " del ", " -
                        ' Rec.: " and " Annata " between them.
                        f.TextBox1.Text = (dtgridmovimenti.Item(6, e.RowIndex).Value.ToString & " " & dtgridmovimenti.Item(8, e.RowIndex).Value & " del " & dtgridmovimenti.Item(9, e.RowIndex).Value & "  " & dtgridmovimenti.Item(10, e.RowIndex).Value & " - Rec.: " & dtgridmovimenti.Item(18, e.RowIndex).Value & " Annata " & dtgridmovimenti.Item(14, e.RowIndex).Value)
                        f.ShowDialog()
                        f.Dispose()
                    End If
                Else
                    If tb.composizione <> "" Then
                        Dim f As view_lista_composizioni
                        f = New view_lista_composizioni(tb.composizione, tb.scarico)
                        f.TextBox1.Text = (dtgridmovimenti.Item(6, e.RowIndex).Value.ToString & " " & dtgridmovimenti.Item(8, e.RowIndex).Value & " del " & dtgridmovimenti.Item(9, e.RowIndex).Value & "  " & dtgridmovimenti.Item(10, e.RowIndex).Value & " - Rec.: " & dtgridmovimenti.Item(18, e.RowIndex).Value & " Annata " & dtgridmovimenti.Item(14, e.RowIndex).Value)
                        f.ShowDialog()
                        f.Dispose()
                    End If
                End If


            End If

        End If

    End Sub
End Class
