' Shows the cultivar records in a two-column grid (id, description) and lets the user add, save
' and delete them through the manager field. On load the grid is filled from elenco_record. A new
' row carries id 0 until it is saved. Saving the current row inserts it when its id is 0 and
' updates it otherwise.
Imports ixtelio
Public Class view_lista_cultivar
    Private mng As New manager_tabella_cultivar(stringa_di_connesione)
    '-----------------------------------------AGGIUNGI--------------------------------------------\
    Private Sub btnnuovo_Click(sender As Object, e As EventArgs) Handles btnnuovo.Click
        ' Id 0 marks the row as unsaved, which is what the save handler tests to choose insert
        ' over update.
        dtgrid.Rows.Add(0, "")
        dtgrid.Rows(dtgrid.Rows.Count - 1).Selected = True
        dtgrid.CurrentCell = dtgrid.Rows(dtgrid.Rows.Count - 1).Cells(1)
        dtgrid.Focus()
    End Sub
    '-----------------------------------SALVA----------------------------------------------------------\\
    Private Sub btnsalva_Click(sender As Object, e As EventArgs) Handles btnsalva.Click
        ' Validate commits any cell edit still in progress, so the typed description is read
        ' rather than the old value.
        Me.Validate()
        If dtgrid.CurrentCell Is Nothing Then Exit Sub
        Dim cultivar As New tabella_cultivar
        cultivar.id_cultivar = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value
        cultivar.descrizione_cultivar = dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value
        If cultivar.id_cultivar = 0 Then
            ' The new id comes from contatore_record before the insert, and is written to the grid
            ' only if the insert reports success.
            cultivar.id_cultivar = mng.contatore_record
            ' Writing the new id back once the insert succeeds makes a second save of this row an
            ' update rather than a second insert.
            If mng.inserimento_record(cultivar) Then
                dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value = cultivar.id_cultivar
            End If
        Else
            mng.aggiornamento_record(cultivar)
        End If
    End Sub
    '---------------------------------------------ELIMINA-------------------------------------------------------------------------\\
    Private Sub btnelimina_Click(sender As Object, e As EventArgs) Handles btnelimina.Click
        If dtgrid.CurrentCell Is Nothing Then Exit Sub
        Dim cultivar As New tabella_cultivar
        cultivar.id_cultivar = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value

        ' Rows still at id 0 exist only in the grid, so nothing is deleted for them. After a
        ' successful delete the grid is reloaded, which also drops any unsaved new rows.
        If cultivar.id_cultivar > 0 AndAlso mng.elimina_record(cultivar) = True Then
            carica_cultivar()
        End If

    End Sub


    Private Sub carica_cultivar()
        Dim elenco As New List(Of tabella_cultivar)
        elenco = mng.elenco_record()
        ' When elenco_record returns Nothing the grid is left empty.
        dtgrid.Rows.Clear()
        If IsNothing(elenco) = False Then
            For i As Integer = 0 To elenco.Count - 1
                dtgrid.Rows.Add(elenco(i).id_cultivar, elenco(i).descrizione_cultivar)
            Next i
        End If
    End Sub

    Private Sub view_lista_cultivar_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        mng = Nothing

        ' OK is set on every close, whatever way the form was closed.
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub


    Private Sub view_lista_cultivar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Font = New Font(Me.Font.FontFamily, My.Settings.dimensione_font)
        carica_cultivar()
    End Sub

    Private Sub dtgrid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub
End Class
