' Handles actions on a form: picking a warehouse from a modal list, realigning totals after
' confirmation, updating a code counter and typing decimals. Each handler builds its own table
' manager from the shared connection string and keeps no state apart from the text boxes and the
' header record.
Imports ixtelio

Partial Public Class view_dettagli_fondi_pendenti
    Inherits System.Windows.Forms.Form


    Private Sub btnaggmagdest_Click(sender As System.Object, e As System.EventArgs) Handles btnaggmagdest.Click
        Try
            Dim view2 As New view_lista_magazzini
            Dim manager_dest As New manager_tabella_magazzini(stringa_di_connesione)
            If view2.ShowDialog = DialogResult.OK Then


                ' Column 1 supplies the displayed name and column 0 the key, both read from the
                ' row of the current cell.
                txtmagazzino.Text = view2.dtgrid.Item(1, view2.dtgrid.CurrentCell.RowIndex).Value
                info_testata.fk_magazzino = view2.dtgrid.Item(0, view2.dtgrid.CurrentCell.RowIndex).Value

            End If
            view2.Close()
            view2 = Nothing
        Catch ex As Exception
            ' Any failure clears the name and the key together, so they stay consistent.
            txtmagazzino.Text = ""
            info_testata.fk_magazzino = 0

        End Try
    End Sub
    Private Sub ToolStripButton3_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton3.Click
        Dim risp As Integer
        risp = MsgBox("Sei sicuro di voler allineare le quantità e il prezzo medio?", MsgBoxStyle.YesNo, "DrateZo")
        If risp = vbNo Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        Dim manager_fondi_testata As New manager_tabella_testata_fondi(stringa_di_connesione)
        manager_fondi_testata.allinea_totale_qta_e_media()
        manager_fondi_testata = Nothing
        Me.Cursor = Cursors.Default

    End Sub
    Private Sub AggiornaContatoreCodiceToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AggiornaContatoreCodiceToolStripMenuItem.Click
        If IsNumeric(txtcod.Text) = True Then
            Dim manager_fondi_testata As New manager_tabella_testata_fondi(stringa_di_connesione)
            Dim valore As Boolean
            valore = manager_fondi_testata.aggiorna_contatorerecordcodice(txtcod.Text)
            ' A False result shows no message.
            If valore = True Then
                MsgBox("Aggiornamento avvenuto con successo", MsgBoxStyle.Information, "DrateZo")

            End If
            manager_fondi_testata = Nothing
        End If
    End Sub
    Private Shared Sub sostituisci_punto_KeyPress(sender As Object, e As KeyPressEventArgs)
        ' Replaces a typed dot with a comma as the decimal separator.
        If e.KeyChar = "."c Then
            e.KeyChar = ","c
        End If
    End Sub

End Class
