' Shows the maintenance types in a grid with id, description and days-to-expiry columns, and lets
' the user add, save and delete them. Every handler goes through one manager built with the
' connection string. Loading the form fills the grid from the manager. A row whose id is 0 has not
' been stored yet, and saving uses that to choose between insert and update. A double-click or
' Enter closes the form with an OK result.
Imports ixtelio

Public Class viewdettaglimanutenzioni

    Private mng As managertipomanutenzione = New managertipomanutenzione(stringa_di_connesione)


    Private Sub btnnuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnnuovo.Click
        ' Id 0 marks the row as unsaved, so the save handler will insert it rather than update it.
        dtgrid.Rows.Add(0, "")
        dtgrid.Rows(dtgrid.Rows.Count - 1).Selected = True
        ' Focus goes to column 1 so the user starts typing the description.
        dtgrid.CurrentCell = dtgrid.Rows(dtgrid.Rows.Count - 1).Cells(1)
        dtgrid.Focus()
    End Sub

    Private Sub btnsalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsalva.Click
        ' Validate commits the edit in progress, so the cells read below hold what was typed.
        Me.Validate()

        Dim record As tabellatipomanutenzioni = New tabellatipomanutenzioni()
        record.idtipomanutenzione = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value
        record.dstipomanutenzione = dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value
        ' An empty or non-numeric value such as "abc" is stored as 0 days.
        If IsNumeric(dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value) = True Then
            record.giorniscadenza = dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value
        Else
            record.giorniscadenza = 0
        End If

        If record.idtipomanutenzione = 0 Then
            ' The new id is written back to the grid only if the insert succeeds. A failed insert
            ' leaves 0, so the next save tries the insert again.
            record.idtipomanutenzione = mng.contatore_record()
            If mng.inserimento_record(record) Then
                dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value = record.idtipomanutenzione
            End If
        Else
            mng.aggiornamento_record(record)
        End If
    End Sub

    Private Sub btnelimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnelimina.Click
        Dim record As tabellatipomanutenzioni = New tabellatipomanutenzioni()
        record.idtipomanutenzione = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value

        ' A row with id 0 was never stored, so there is nothing to delete. The grid reloads only
        ' after a successful delete.
        If (record.idtipomanutenzione > 0) Then
            If mng.elimina_record(record) = True Then
                carica_tipi_di_manutenzioni()
            End If
        End If
    End Sub


    Private Sub carica_tipi_di_manutenzioni()
        Dim lista_record_tabella As List(Of tabellatipomanutenzioni) = New List(Of tabellatipomanutenzioni)
        lista_record_tabella = mng.elenco_record()
        ' The grid is cleared first, so if the manager returns Nothing it stays empty.
        dtgrid.Rows.Clear()

        If IsNothing(lista_record_tabella) = False Then
            For i = 0 To lista_record_tabella.Count - 1
                dtgrid.Rows.Add(lista_record_tabella(i).idtipomanutenzione, lista_record_tabella(i).dstipomanutenzione, lista_record_tabella(i).giorniscadenza)
            Next
        End If

    End Sub

    Private Sub viewdettaglimanutenzioni_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        carica_tipi_di_manutenzioni()
    End Sub

    Private Sub dtgrid_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub

    Private Sub dtgrid_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub dtgrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtgrid.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            ' Marking Enter as handled stops the grid from moving to the next row before the form
            ' closes.
            e.Handled = True
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub dtgrid_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtgrid.KeyPress

    End Sub
End Class
