' Lists tipo_corrispettivo records as id and descrizione rows in a grid and lets the user add,
' save and delete them through one manager shared by all handlers. Load sets the font and fills
' the grid. New rows carry id 0, and the save handler uses that to choose between insert and
' update. A successful delete reloads the whole grid from the manager.
Imports ixtelio

Public Class view_lista_tipocorrispettivo

    Private mng As New manager_tabella_tipo_corrispettivo(stringa_di_connesione)

    Private Sub btnnuovo_Click(sender As Object, e As EventArgs) Handles btnnuovo.Click

        ' A zero id marks the row as not yet stored, which makes btnsalva insert it instead of
        ' updating it.
        dtgrid.Rows.Add(0, "")
        dtgrid.Rows.Item(dtgrid.Rows.Count - 1).Selected = True
        dtgrid.CurrentCell = dtgrid.Rows(dtgrid.Rows.Count - 1).Cells(1)
        dtgrid.Focus()


    End Sub

    Private Sub btnsalva_Click(sender As Object, e As EventArgs) Handles btnsalva.Click
        ' Validate commits any cell still being edited, so the descrizione read below holds the
        ' text just typed.
        Me.Validate()

        If dtgrid.CurrentCell Is Nothing Then Exit Sub

        Dim tab As New tabella_tipo_corrispettivo
        tab.id_tipocorrispettivo = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value
        tab.descrizione = dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value


        If tab.id_tipocorrispettivo = 0 Then

            ' The id is written back to the grid only when the insert succeeds; otherwise the row
            ' stays at 0 and the next save tries the insert again.
            tab.id_tipocorrispettivo = mng.contatore_record
            If mng.inserimento_record(tab) Then
                dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value = tab.id_tipocorrispettivo
            End If
        Else
            mng.aggiornamento_record(tab)
        End If

    
    End Sub

    Private Sub btnelimina_Click(sender As Object, e As EventArgs) Handles btnelimina.Click
        If dtgrid.CurrentCell Is Nothing Then Exit Sub
        Dim tab As New tabella_tipo_corrispettivo
        tab.id_tipocorrispettivo = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value

        ' Rows still at id 0 were never stored, so nothing is sent to the manager and the row
        ' stays in the grid.
        If tab.id_tipocorrispettivo > 0 Then
            If mng.elimina_record(tab) Then
                carica_tipo_corrispettivo()
            End If
        End If
    End Sub

    Private Sub carica_tipo_corrispettivo()

        Dim list_tab As New List(Of tabella_tipo_corrispettivo)
        list_tab = mng.elenco_record
        ' Clearing also drops unsaved rows with id 0 that the user added.
        dtgrid.Rows.Clear()
        If Not IsNothing(list_tab) Then
            For i As Integer = 0 To list_tab.Count - 1
                dtgrid.Rows.Add(list_tab(i).id_tipocorrispettivo, list_tab(i).descrizione)
            Next
        End If

    End Sub

    Private Sub view_lista_tipocorrispettivo_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        mng = Nothing
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub view_lista_tipocorrispettivo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Font = New Font(Me.Font.FontFamily, My.Settings.dimensione_font)
        carica_tipo_corrispettivo()
    End Sub
End Class
