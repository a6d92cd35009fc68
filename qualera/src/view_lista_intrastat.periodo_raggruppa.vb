' Lets the user pick a date range from a period dialog and switches between the detail grid and a
' grouped view. Turning grouping on hides the grid, shows the grouped panel and swaps the two
' toolbar buttons. Turning it off reverses this.
Partial Public Class view_lista_intrastat
    Inherits System.Windows.Forms.Form


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try

            Dim frm As New view_periodo
            frm.Location = New Point(dtgrid.Width, txtdal.Top + 150)
            ' Dates are copied only on OK, so a cancelled dialog leaves both boxes unchanged.
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                txtdal.Text = frm.txtdal.Text
                txtal.Text = frm.txtal.Text
            End If
            frm.Dispose()
            frm = Nothing
        Catch ex As Exception
        End Try
    End Sub


    Private Sub chkraggruppa_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkraggruppa.CheckedChanged

    End Sub

    Private Sub chkraggruppa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkraggruppa.Click
        If chkraggruppa.Checked Then
            dtgrid.Visible = False
            Me.Panel2.Visible = True
            Label5.text = 0
            ' Grouped rows and the counter label reset on every switch into grouping.
            dtgrid_rag.Rows.Clear()
            ToolStripButton4.Visible = True

            ToolStripButton3.Visible = False
        Else
            ToolStripButton3.Visible = True
            ToolStripButton4.Visible = False
            dtgrid.Visible = True
            Panel2.Visible = False
        End If
    End Sub
End Class
