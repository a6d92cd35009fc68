' Adds menu and toolbar handlers to the movement grid form. Each update handler reads the current
' row's key from column 0 and its year from column 23. It puts them in a
' tabella_movimenti_magazzino that carries only the fields to change, and passes that to a
' manager_tabella_movimenti_magazzino built on stringa_di_connesione. The grid changes only when
' the manager returns True. The other handlers highlight rows whose column 17 is zero, total the
' selected rows, and replace a typed period with a comma while column 17 is being edited.
Imports ixtelio

Partial Public Class view_lista_movimenti_magazzino
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only sets colours and never clears them, so a row that no longer matches keeps an earlier
    ''' highlight.
    ''' </summary>
    Private Sub SelezionaRigheSenzaPrezzoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelezionaRigheSenzaPrezzoToolStripMenuItem.Click

        For i = 0 To dtgrid.Rows.Count - 1

            If dtgrid.Item(17, i).Value = 0 Then
                dtgrid.Rows(i).DefaultCellStyle.BackColor = Color.LightSalmon
            End If

        Next
    End Sub

    Private Sub dtgrid_EditingControlShowing(sender As Object, e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dtgrid.EditingControlShowing

        ' The grid reuses editing controls across cells, so the handler is removed first. Without
        ' this it would stay on other columns or be attached twice. Removing a handler that is not
        ' attached does nothing.
        RemoveHandler e.Control.KeyPress, AddressOf ePress
        If dtgrid.CurrentCellAddress.X = 17 Then
            AddHandler e.Control.KeyPress, AddressOf ePress
        End If

    End Sub

    ''' <summary>
    ''' The row picked in view_lista_tipodoc supplies two values. Its column 0 is the key that gets
    ''' saved. Its column 1 is the text written into column 6 of this grid.
    ''' </summary>
    Private Sub AnnataToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles AnnataToolStripMenuItem1.Click

        If dtgrid.CurrentCell Is Nothing Then Exit Sub
        Dim tipodoc As New view_lista_tipodoc
        Try

            If tipodoc.ShowDialog = Windows.Forms.DialogResult.OK Then

                Dim tabella_mov As New tabella_movimenti_magazzino
                tabella_mov.fk_tipodocumento = tipodoc.dtgrid.Item(0, tipodoc.dtgrid.CurrentCell.RowIndex).Value

                tabella_mov.id_magazzino = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value
                tabella_mov.anno = dtgrid.Item(23, dtgrid.CurrentCell.RowIndex).Value

                Dim gestione_magazzino As New manager_tabella_movimenti_magazzino(stringa_di_connesione)

                If gestione_magazzino.aggiorna_singolo_tipodocumento(tabella_mov) = True Then
                    dtgrid.Item(6, dtgrid.CurrentCell.RowIndex).Value = tipodoc.dtgrid.Item(1, tipodoc.dtgrid.CurrentCell.RowIndex).Value
                End If

                tabella_mov = Nothing
                gestione_magazzino = Nothing

            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        Finally
            ' Runs on OK, cancel or error, so the dialog is released in every case.
            tipodoc.Close()
            tipodoc.Dispose()
            tipodoc = Nothing
        End Try

        Try


        Catch ex As Exception

        End Try

    End Sub

    Private Sub AnnullaTipoDocumentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnnullaTipoDocumentToolStripMenuItem.Click

        If dtgrid.CurrentCell Is Nothing Then Exit Sub
        Dim chiedi_conferma As Integer = MsgBox("Sei sicuro di voler annullare il tipo di documento?", vbYesNo, "DrateZo")

        If chiedi_conferma = vbYes Then
            Dim tabella_mov As New tabella_movimenti_magazzino
            ' A document type key of zero clears the assignment. Column 6 is emptied only after
            ' the update reports success.
            tabella_mov.fk_tipodocumento = 0

            tabella_mov.id_magazzino = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value
            tabella_mov.anno = dtgrid.Item(23, dtgrid.CurrentCell.RowIndex).Value

            Dim gestione_magazzino As New manager_tabella_movimenti_magazzino(stringa_di_connesione)

            If gestione_magazzino.aggiorna_singolo_tipodocumento(tabella_mov) = True Then dtgrid.Item(6, dtgrid.CurrentCell.RowIndex).Value = ""

            tabella_mov = Nothing
            gestione_magazzino = Nothing
        End If

    End Sub

    Private Sub ScaricoProdottoPerProduttoreToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScaricoProdottoPerProduttoreToolStripMenuItem.Click

        If dtgrid.CurrentCell Is Nothing Then Exit Sub
        Dim qta_da_scaricare As String = InputBox("Specificare la quantità da scaricare", "DrateZo")

        ' Cancelling the InputBox returns an empty string, which fails IsNumeric. Non-numeric text
        ' fails too. In both cases nothing is saved and no message is shown.
        If IsNumeric(qta_da_scaricare) Then

            Dim mov_magazzino As New tabella_movimenti_magazzino
            mov_magazzino.id_magazzino = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value
            mov_magazzino.anno = dtgrid.Item(23, dtgrid.CurrentCell.RowIndex).Value
            mov_magazzino.qtavendita = qta_da_scaricare

            Dim manager_mov_magazzino As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
            If manager_mov_magazzino.aggiorna_qta_olive_vendute_per_produttore(mov_magazzino) Then
                MsgBox("Salvataggio avvenuto con successo", MsgBoxStyle.Information, "DrateZo")
            End If

            manager_mov_magazzino = Nothing
            mov_magazzino = Nothing

        End If
    End Sub

    Private Sub ScaricoTotaleDelProdottoPerProduttoreToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScaricoTotaleDelProdottoPerProduttoreToolStripMenuItem.Click

        If dtgrid.CurrentCell Is Nothing Then Exit Sub
        Dim chiedi_conferma As Integer = MsgBox("Sei sicuro di voler scaricare tutta la quantità?", vbYesNo, "DrateZo")

        If chiedi_conferma = vbYes Then

            Dim mov_magazzino As New tabella_movimenti_magazzino
            mov_magazzino.id_magazzino = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value
            mov_magazzino.anno = dtgrid.Item(23, dtgrid.CurrentCell.RowIndex).Value
            ' The full quantity comes from column 15 of the row, the same column that
            ' ToolStripButton7 sums as netto.
            mov_magazzino.qtavendita = dtgrid.Item(15, dtgrid.CurrentCell.RowIndex).Value

            Dim manager_mov_magazzino As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
            If manager_mov_magazzino.aggiorna_qta_olive_vendute_per_produttore(mov_magazzino) Then
                MsgBox("Salvataggio avvenuto con successo", MsgBoxStyle.Information, "DrateZo")
            End If

            manager_mov_magazzino = Nothing
            mov_magazzino = Nothing

        End If

    End Sub

    Private Sub ToolStripButton7_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton7.Click

        ' The selected-row count drives the loop index into SelectedRows. Column 15 is summed as
        ' netto and column 16 as tara. For example, rows 100/10 and 50/5 give 150 − 15 = 135.
        Dim righe_selezionate As Integer = Me.dtgrid.Rows.GetRowCount(DataGridViewElementStates.Selected)

        If righe_selezionate > 0 Then
            Dim totale, netto, tara As Double

            For i = 0 To righe_selezionate - 1
                netto = netto + Me.dtgrid.Item(15, dtgrid.SelectedRows.Item(i).Index).Value
                tara = tara + Me.dtgrid.Item(16, dtgrid.SelectedRows.Item(i).Index).Value
            Next

            totale = netto - tara

            MsgBox("Totale: " & totale, MsgBoxStyle.Information, "DrateZo")

        End If

    End Sub

    ''' <summary>
    ''' Attached only while column 17 is being edited, so a period typed anywhere else is left
    ''' unchanged.
    ''' </summary>
    Private Shared Sub ePress(ByVal s As Object, ByVal a As System.Windows.Forms.KeyPressEventArgs)
        If a.KeyChar = "."c Then a.KeyChar = ","c
    End Sub
End Class
