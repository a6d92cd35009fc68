' These are menu handlers for the document list form. Two import entries call importainformatoXml
' and differ only in the Boolean they pass. Other entries toggle grid columns: column 0 holds the
' header id and column 9 the year. The attachment entry uses those two cells of the current row to
' load the header record and open its attached file.
Imports ixtelio.store_procedure
Imports System.Data.SqlClient
Imports ixtelio
Imports ixtelio.manager_tabella_testata_documenti
Imports ixtelio.manager_tabella_dettaglio_documenti
Partial Public Class view_lista_documenti
    Inherits System.Windows.Forms.Form

#Region "CUSTOM ACTIONS"

    Private Sub ImportaInFormatoXmlDatiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportaInFormatoXmlDatiToolStripMenuItem.Click


    End Sub

    Private Sub ContextMenuStrip1_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening

    End Sub

    Private Sub ConNuovaIndicizzazioneToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConNuovaIndicizzazioneToolStripMenuItem.Click
        ' True is the only difference from the "as copy" entry below.
        Call importainformatoXml(True)
    End Sub


    Private Sub ComeCopiaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComeCopiaToolStripMenuItem.Click

        Call importainformatoXml(False)

    End Sub

    Private Sub AnnoDiEsercizioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnnoDiEsercizioToolStripMenuItem.Click
        ' Column 9 is the year cell that the attachment lookup also reads.
        If dtgrid.Columns(9).Visible = True Then
            dtgrid.Columns(9).Visible = False
        Else
            dtgrid.Columns(9).Visible = True
        End If

    End Sub
    Private Sub IndiciToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IndiciToolStripMenuItem.Click
        ' Each grid's column 0 is flipped separately, so if one is shown and the other hidden,
        ' they stay out of step.
        If dtgrid.Columns(0).Visible = True Then
            dtgrid.Columns(0).Visible = False

        Else
            dtgrid.Columns(0).Visible = True

        End If
        If DataGridView1.Columns(0).Visible = True Then
            DataGridView1.Columns(0).Visible = False

        Else
            DataGridView1.Columns(0).Visible = True

        End If
    End Sub
    Private Sub XmlToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XmlToolStripMenuItem.Click
        ' This shows or hides the XML column.
        dtgrid.Columns(23).Visible = Not dtgrid.Columns(23).Visible
    End Sub

    Private Sub VisualizzaFileAllegatoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VisualizzaFileAllegatoToolStripMenuItem.Click
        Try
            Dim rec_testata As New tabella_testata_documenti
            ' If no cell is current, CurrentCell is Nothing and this throws; the Catch turns it
            ' into a message box.
            rec_testata.id_testata = CInt(dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value)
            rec_testata.anno = CInt(dtgrid.Item(9, dtgrid.CurrentCell.RowIndex).Value)
            Dim manager_testata As New manager_tabella_testata_documenti(stringa_di_connesione)
            rec_testata = manager_testata.dettagli_record(rec_testata)
            ' If no record is found, nothing opens and no message appears.
            If IsNothing(rec_testata) = False Then
                manager_testata = Nothing
                ' An empty path is skipped. Any other path is handed to the shell, which opens it
                ' with its associated program.
                If rec_testata.pathallegatofile <> "" Then
                    Process.Start(rec_testata.pathallegatofile)
                End If
                rec_testata = Nothing
            End If

        Catch ex As Exception
            ' Any failure (bad cell value, database error, missing file) only shows its message.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

#End Region


End Class
