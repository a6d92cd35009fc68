''' <summary>
''' Fills the grid at load time with the tipo and percorso of each row in the aziende table, read
''' from an XML file at a fixed path, and closes with an OK result when a data row is
''' double-clicked.
''' </summary>
Public Class view_elencoaz
    Dim ds As New DataSet()

    Private Sub view_elencoaz_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    End Sub

    Private Sub view_elencoaz_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ds.ReadXml("C:\dratezo_basedati\azienda.xml")
        For index = 0 To ds.Tables("aziende").Rows.Count - 1 Step 1
            dtgrid.Rows.Add(ds.Tables("aziende").Rows(index).Item("tipo"), ds.Tables("aziende").Rows(index).Item("percorso"))
        Next index
    End Sub

    Private Sub dtgrid_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub
    Private Sub dtgrid_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
        ' Header cells report RowIndex -1, and the blank new-row placeholder holds no entry, so
        ' neither counts as a choice.
        If e.RowIndex < 0 OrElse dtgrid.Rows(e.RowIndex).IsNewRow Then Return
        ' Setting DialogResult closes the form when it was opened with ShowDialog.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
