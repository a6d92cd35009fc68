''' <summary>
''' Edits category records in a two-column grid of id and description, backed by one manager object
''' built from the connection string. Loading fills the grid from the manager's record list. New
''' rows start with id 0, and saving either inserts them under an id from the manager's counter or
''' updates rows whose id is nonzero. Deleting acts on the current row's id and reloads the grid on
''' success, and closing the form or double-clicking a cell sets the dialog result to OK.
''' </summary>
Public Class view_lista_categorie
    Dim mng As New ixtelio.manager_tabella_categorie(stringa_di_connesione)
  
    Private Sub btnnuovo_Click(sender As Object, e As System.EventArgs) Handles btnnuovo.Click
        ' Id 0 marks the row as unsaved, which btnsalva_Click uses to choose insert over update.
        dtgrid.Rows.Add(0, "")
        dtgrid.Rows(dtgrid.Rows.Count - 1).Selected = True
        dtgrid.CurrentCell = dtgrid.Rows(dtgrid.Rows.Count - 1).Cells(1)
        dtgrid.Focus()
    End Sub
   
    Private Sub btnsalva_Click(sender As System.Object, e As System.EventArgs) Handles btnsalva.Click
        ' Validation makes the grid commit the cell being edited, so the values read below are
        ' current.
        Me.Validate()
        If dtgrid.CurrentCell Is Nothing Then Exit Sub
        Dim rec As New ixtelio.tabella_categorie
        rec.id_categoria = CInt(dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value)
        rec.descrizione_categoria = CStr(dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value)
        If rec.id_categoria = 0 Then
            rec.id_categoria = mng.contatore_record
            If mng.inserimento_record(rec) Then
                ' The assigned id is written back only when insertion succeeds, so saving this row
                ' again updates it rather than inserting a duplicate.
                dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value = rec.id_categoria
            End If
        Else
            mng.aggiornamento_record(rec)
        End If
    End Sub

    Private Sub btnelimina_Click(sender As System.Object, e As System.EventArgs) Handles btnelimina.Click
        If dtgrid.CurrentCell Is Nothing Then Exit Sub
        Dim rec As New ixtelio.tabella_categorie
        rec.id_categoria = CInt(dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value)
        ' A row with id 0 was never saved, so nothing is deleted.
        If rec.id_categoria > 0 Then
            If mng.elimina_record(rec) Then
                carica_categorie()
            End If
        End If
    End Sub

    Private Sub carica_categorie()
        Dim elenco As New List(Of ixtelio.tabella_categorie)
        elenco = mng.elenco_record()
        ' The grid is cleared even when the list is Nothing, leaving it empty.
        dtgrid.Rows.Clear()
        If Not IsNothing(elenco) Then
            For i As Integer = 0 To elenco.Count - 1
                dtgrid.Rows.Add(elenco(i).id_categoria, elenco(i).descrizione_categoria)
            Next
        End If
    End Sub

    Private Sub view_lista_categorie_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        mng = Nothing
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub dtgrid_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub view_lista_categorie_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Me.Font = New System.Drawing.Font(Me.Font.FontFamily, CSng(My.Settings.dimensione_font))
        carica_categorie()
    End Sub

    Private Sub dtgrid_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub
End Class
