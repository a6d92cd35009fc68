' Shows the records of tabella_origine_sian in an editable grid and saves or deletes them one row
' at a time through the shared manager in mng. On load, carica_origine fills the grid; Nuovo
' appends a blank row, Salva writes the current row, and Elimina deletes it and then reloads the
' grid. Every handler reads columns 0 to 3 as id, description, carica_origine_specifica and
' id_sian.
Imports ixtelio

Public Class view_lista_origine_sian

    Private mng As New ixtelio.manager_tabella_origine_sian(Module1.stringa_di_connesione)

    Private Sub btnnuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnnuovo.Click

        dtgrid.Rows.Add(0, "")
        dtgrid.Rows(dtgrid.Rows.Count - 1).Selected = True
        ' Moving the current cell to the description cell means a following Salva reads this new
        ' row.
        dtgrid.CurrentCell = dtgrid.Rows(dtgrid.Rows.Count - 1).Cells(1)
        dtgrid.Focus()

    End Sub

    Private Sub btnsalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsalva.Click

        ' Validate commits the cell being edited, so the values read below include the user's last
        ' edit.
        Me.Validate()

        If dtgrid.CurrentCell Is Nothing Then Exit Sub

        Dim rec As New tabella_origine_sian

        rec.id_origine = dtgrid(0, dtgrid.CurrentCell.RowIndex).Value
        rec.descrizione_origine = dtgrid(1, dtgrid.CurrentCell.RowIndex).Value
        rec.carica_origine_specifica = dtgrid(2, dtgrid.CurrentCell.RowIndex).Value

        ' A blank or non-numeric id_sian cell is saved as 0.
        If IsNumeric(dtgrid(3, dtgrid.CurrentCell.RowIndex).Value) Then
            rec.id_sian = dtgrid(3, dtgrid.CurrentCell.RowIndex).Value
        Else
            rec.id_sian = 0
        End If

        ' An id of 0 marks a row added with Nuovo and not yet saved. The new id is written back to
        ' the grid once the insert succeeds, so saving the same row again updates it instead of inserting
        ' it twice.
        If rec.id_origine = 0 Then
            ' The new id comes from the manager's contatore_record before the insert.
            rec.id_origine = mng.contatore_record
            If mng.inserimento_record(rec) Then
                dtgrid(0, dtgrid.CurrentCell.RowIndex).Value = rec.id_origine
            End If
        Else
            mng.aggiornamento_record(rec)
        End If

    End Sub

    Private Sub btnelimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnelimina.Click

        If dtgrid.CurrentCell Is Nothing Then Exit Sub

        Dim rec As New tabella_origine_sian

        rec.id_origine = dtgrid(0, dtgrid.CurrentCell.RowIndex).Value

        ' A Nuovo row that was never saved still has id 0, so it is not sent to the manager and
        ' stays in the grid.
        If rec.id_origine > 0 Then
            If mng.elimina_record(rec) = True Then
                carica_origine()
            End If
        End If

    End Sub

    Private Sub carica_origine()
        Dim arr_rec As New List(Of tabella_origine_sian)

        arr_rec = mng.elenco_record

        ' The grid is cleared first; if elenco_record returns Nothing, it stays empty.
        dtgrid.Rows.Clear()

        If Not IsNothing(arr_rec) Then
            For x As Integer = 0 To arr_rec.Count - 1
                ' The order of these values must match the column indices read in btnsalva_Click.
                dtgrid.Rows.Add(arr_rec(x).id_origine, arr_rec(x).descrizione_origine, arr_rec(x).carica_origine_specifica, arr_rec(x).id_sian)
            Next
        End If
    End Sub

    Private Sub view_lista_origine_sian_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        mng = Nothing
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub view_lista_origine_sian_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Font = New Font(Me.Font.FontFamily, My.Settings.dimensione_font)


        carica_origine()
    End Sub

    Private Sub dtgrid_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub
End Class
