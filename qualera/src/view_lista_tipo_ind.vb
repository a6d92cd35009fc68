' A Windows Forms grid that lists, adds, saves and deletes address-type records through one
' manager created with the connection string. Load fills the grid from elenco_record. A new row
' gets id 0. Save inserts when the id is 0 and updates otherwise. Delete goes through the manager
' and then reloads the grid.
Imports ixtelio
Public Class view_lista_tipo_ind
    Dim mng As New manager_tabella_tipo_indirizzo(stringa_di_connesione)
    Private Sub btnnuovo_Click(sender As Object, e As EventArgs) Handles btnnuovo.Click
        ' Id 0 marks the row as not yet stored, which is how the save handler picks insertion over
        ' update.
        dtgrid.Rows.Add(0, "")
        dtgrid.Rows(dtgrid.Rows.Count - 1).Selected = True
        ' Column 1 holds the description, so the user can start typing at once.
        dtgrid.CurrentCell = dtgrid.Rows(dtgrid.Rows.Count - 1).Cells(1)
        dtgrid.Focus()
    End Sub

    Private Sub btnsalva_Click(sender As Object, e As EventArgs) Handles btnsalva.Click
        ' Commits any pending cell edit so the values read below are current.
        Me.Validate()
        If dtgrid.CurrentCell Is Nothing Then Exit Sub
        Dim record As New tabella_tipo_indirizzo
        record.id_tipoindirizzo = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value
        record.descrizione = dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value

        If record.id_tipoindirizzo = 0 Then
            ' The id comes from contatore_record before inserting, but it is written back to the
            ' grid only if the insert succeeds. A failed insert therefore leaves 0, and the next
            ' save tries insertion again.
            record.id_tipoindirizzo = mng.contatore_record
            If mng.inserimento_record(record) Then
                dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value = record.id_tipoindirizzo
            End If
        Else
            mng.aggiornamento_record(record)
        End If
    End Sub

    Private Sub btnelimina_Click(sender As Object, e As EventArgs) Handles btnelimina.Click
        If dtgrid.CurrentCell Is Nothing Then Exit Sub
        Dim record As New tabella_tipo_indirizzo
        record.id_tipoindirizzo = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value
        ' A row with id 0 was never stored, so it is left in the grid untouched.
        If record.id_tipoindirizzo > 0 Then
            If mng.elimina_record(record) Then
                carica_tipo_indirizzo()
            End If
        End If
    End Sub
    Private Sub carica_tipo_indirizzo()
        Dim tipo_indirizzo As New List(Of tabella_tipo_indirizzo)
        tipo_indirizzo = mng.elenco_record
        ' Clearing first stops rows from duplicating on reload. A Nothing list leaves the grid
        ' empty.
        dtgrid.Rows.Clear()
        If Not IsNothing(tipo_indirizzo) Then
            For i = 0 To tipo_indirizzo.Count - 1
                dtgrid.Rows.Add(tipo_indirizzo(i).id_tipoindirizzo, tipo_indirizzo(i).descrizione)
            Next
        End If
    End Sub

    Private Sub view_lista_tipo_ind_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        mng = Nothing
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub view_lista_tipo_ind_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Font = New System.Drawing.Font(Me.Font.FontFamily, My.Settings.dimensione_font)
        carica_tipo_indirizzo()
    End Sub

    Private Sub dtgrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick

    End Sub

    Private Sub dtgrid_KeyDown(sender As Object, e As KeyEventArgs) Handles dtgrid.KeyDown

    End Sub

    Private Sub dtgrid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub
End Class
