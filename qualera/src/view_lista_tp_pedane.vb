' Shows the records kept by manager_tabella_pedane in a three-column grid (id, description,
' default flag), and lets the user add, save and delete them or close the form with OK.
' carica_pedane fills the grid on load and again after a successful delete. Save and delete act on
' the row of the current cell. An id of 0 marks a row not yet stored.
Imports ixtelio

Public Class view_lista_tp_pedane

    Private mng As New manager_tabella_pedane(stringa_di_connesione)

    Private Sub view_lista_tp_pedane_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        mng = Nothing
    End Sub

    Private Sub view_lista_tp_pedane_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        ' Keeps the form's font family but takes the size from the user settings.
        Me.Font = New System.Drawing.Font(Me.Font.FontFamily, My.Settings.dimensione_font)

        carica_pedane()

    End Sub

    Private Sub btnsalva_Click(sender As Object, e As EventArgs) Handles btnsalva.Click

        Dim tot_pred As Int32


        ' Commits any pending cell edit, so the checkbox values read below are current.
        Me.Validate()

        For riga = 0 To Me.dtgrid.RowCount - 1

            ' Column 2 holds the default flag; with two ticked rows tot_pred reaches 2 and nothing
            ' is saved.
            If dtgrid.Item(2, riga).Value = True Then
                tot_pred += 1
            End If

        Next


        ' The check counts defaults across every row in the grid. The current row is saved next,
        ' and of the other rows only a default cleared in the grid.
        If tot_pred > 1 Then
            MsgBox("Attenzione non puoi predefinire più di un tipo pedane", MsgBoxStyle.Exclamation, "Errore")
            Exit Sub
        End If

        If dtgrid.CurrentCell Is Nothing Then Exit Sub

        Dim tab_ped As New tabella_pedane
        tab_ped.id = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value
        tab_ped.descrizione = dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value
        tab_ped.predefinito = dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value

        ' A new id comes from contatore_record1 and is written back to the grid only if the insert
        ' succeeds, so after a failed insert the row keeps 0 and is inserted again on the next
        ' save.
        If tab_ped.id = 0 Then
            tab_ped.id = mng.contatore_record1
            If mng.inserimento_record(tab_ped) Then
                dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value = tab_ped.id
            End If
        Else
            mng.aggiornamento_record(tab_ped)
        End If

        ' A default cleared on another stored row is saved too, so only one default is left stored.
        For riga = 0 To Me.dtgrid.RowCount - 1
            ' Rows with id 0 are skipped because they have no stored record; reloading through
            ' dettagli_record means only a default that is actually stored gets rewritten.
            If riga <> dtgrid.CurrentCell.RowIndex AndAlso dtgrid.Item(0, riga).Value > 0 AndAlso dtgrid.Item(2, riga).Value = False Then
                Dim altra As New tabella_pedane
                altra.id = dtgrid.Item(0, riga).Value
                altra = mng.dettagli_record(altra)
                If Not IsNothing(altra) AndAlso altra.predefinito = True Then
                    altra.predefinito = False
                    mng.aggiornamento_record(altra)
                End If
            End If
        Next


    End Sub


    Private Sub btnnuovo_Click(sender As Object, e As EventArgs) Handles btnnuovo.Click
        ' Id 0 and an unticked default mark the row as new for btnsalva_Click.
        Me.dtgrid.Rows.Add(New Object() {0, "", False})

        Me.dtgrid.Rows(Me.dtgrid.Rows.Count - 1).Selected = True
        ' Making this row current is what lets the next save act on it.
        Me.dtgrid.CurrentCell = Me.dtgrid.Rows(Me.dtgrid.Rows.Count - 1).Cells(1)
        Me.dtgrid.Focus()

    End Sub

    Private Sub btnelimina_Click(sender As Object, e As EventArgs) Handles btnelimina.Click

        If dtgrid.CurrentCell Is Nothing Then Exit Sub

        Dim tab_ped As New tabella_pedane

        tab_ped.id = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value

        ' A row never saved (id 0) is not deleted and stays in the grid, since the grid is
        ' reloaded only after a successful delete.
        If tab_ped.id > 0 Then
            If mng.elimina_record(tab_ped) Then
                carica_pedane()
            End If
        End If

    End Sub

    Private Sub carica_pedane()
        Dim elenco As New List(Of tabella_pedane)
        elenco = mng.elenco_record

        ' If elenco_record returns Nothing, the grid is left empty.
        Me.dtgrid.Rows.Clear()

        If Not IsNothing(elenco) Then

            For x = 0 To elenco.Count - 1
                Me.dtgrid.Rows.Add(New Object() {elenco(x).id, elenco(x).descrizione, elenco(x).predefinito})
            Next


        End If
    End Sub


    Private Sub dtgrid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub

    Private Sub dtgrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick

        ' Setting DialogResult closes the form with OK when it is shown modally.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub dtgrid_KeyDown(sender As Object, e As KeyEventArgs) Handles dtgrid.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Marking the key handled stops the grid from also moving to the next row on Enter.
            e.Handled = True
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub
End Class
