''' <summary>
''' Lists movement registers in a grid, with columns 0 to 7 holding id, description, unit,
''' containers, packaging lot, olives, pomace and the default flag. Loading fills the grid through
''' mng. The new button adds a blank row with id 0, and saving writes the current row, inserting it
''' when its id is 0 and updating it otherwise. Deleting removes the stored record and reloads the
''' grid. carica_registro and the save code share the column order by position, so a change to it
''' must be made in both.
''' </summary>
Public Class view_lista_registro_mov
    ''' <summary>
    ''' Shared by every handler and set to Nothing when the form closes.
    ''' </summary>
    Dim mng As New ixtelio.manager_tabella_registro_movimenti(stringa_di_connesione)
    Private Sub btnsalva_Click(sender As Object, e As EventArgs) Handles btnsalva.Click
        'predefinito
        Me.Validate()

        'controllo che l'utente non metta 2 registri predefinti
        'questo controllo andrà tolto in caso di utilizzo del gestionale da parte di più aziende
        'cioè che abbiamo un database multiareale

        Dim conta_predefiniti As Integer
        ' Counts ticked default cells across all rows, unsaved ones included, before anything is
        ' written; two ticked rows give 2 and the save stops.
        For i = 0 To dtgrid.RowCount - 1
            If dtgrid.Item(7, i).Value = True Then
                conta_predefiniti = conta_predefiniti + 1
            End If
        Next

        If conta_predefiniti > 1 Then
            MsgBox("Attenzione non puoi predefinire più di un registro", MsgBoxStyle.Exclamation, "Errore")
            Exit Sub
        End If

        ' Only the current row is saved; edits in other rows stay unsaved, except a default
        ' cleared there.
        If dtgrid.CurrentCell Is Nothing Then Exit Sub

        Dim obj_registro As New ixtelio.tabella_registro_movimenti

        ' Cells are read by column position, so they must match the order in which carica_registro
        ' adds values.
        obj_registro.id_registro = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value
        obj_registro.descrizione = dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value
        obj_registro.um = dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value
        obj_registro.recipienti = dtgrid.Item(3, dtgrid.CurrentCell.RowIndex).Value
        obj_registro.lotto_confezionamento = dtgrid.Item(4, dtgrid.CurrentCell.RowIndex).Value
        obj_registro.olive = dtgrid.Item(5, dtgrid.CurrentCell.RowIndex).Value
        obj_registro.sansa = dtgrid.Item(6, dtgrid.CurrentCell.RowIndex).Value
        obj_registro.predefinito = dtgrid.Item(7, dtgrid.CurrentCell.RowIndex).Value

        ' Id 0 marks a row made by the new button and not yet stored. The id comes from
        ' mng.contatore_record and goes back into column 0 only if the insert succeeds, so a later
        ' save of that row updates instead of inserting again.
        If obj_registro.id_registro = 0 Then
            obj_registro.id_registro = mng.contatore_record

            If mng.inserimento_record(obj_registro) Then
                dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value = obj_registro.id_registro
            End If
        Else
            mng.aggiornamento_record(obj_registro)
        End If

        ' A default cleared on another stored row is saved too, so only one default is left stored.
        For i = 0 To dtgrid.RowCount - 1
            ' Only stored rows (id above 0) with an unticked grid default qualify. Each is
            ' reloaded, and it is updated only when its stored flag is still True.
            If i <> dtgrid.CurrentCell.RowIndex AndAlso dtgrid.Item(0, i).Value > 0 AndAlso dtgrid.Item(7, i).Value = False Then
                Dim altro As New ixtelio.tabella_registro_movimenti
                altro.id_registro = dtgrid.Item(0, i).Value
                altro = mng.dettagli_record(altro)
                If Not IsNothing(altro) AndAlso altro.predefinito = True Then
                    altro.predefinito = False
                    mng.aggiornamento_record(altro)
                End If
            End If
        Next

    End Sub

    Private Sub btnnuovo_Click(sender As Object, e As EventArgs) Handles btnnuovo.Click
        ' Only id, description and unit are given; the id 0 is what makes the save insert this
        ' row.
        dtgrid.Rows.Add(0, "", "")

        dtgrid.Rows(dtgrid.Rows.Count - 1).Selected = True
        ' Makes the new row current, so the save button reads it, with the cursor on the
        ' description.
        dtgrid.CurrentCell = dtgrid.Rows(dtgrid.Rows.Count - 1).Cells(1)
        dtgrid.Focus()
    End Sub
    Private Sub btnelimina_Click(sender As Object, e As EventArgs) Handles btnelimina.Click
        If dtgrid.CurrentCell Is Nothing Then Exit Sub

        Dim obj_registro As New ixtelio.tabella_registro_movimenti

        obj_registro.id_registro = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value

        ' A row with id 0 exists only in the grid, so nothing is deleted and the row stays.
        If obj_registro.id_registro > 0 Then
            If mng.elimina_record(obj_registro) Then
                'rimuovo dalla griglia
                carica_registro()
            End If
        End If
    End Sub
    Private Sub carica_registro()
        Dim ls_registro As New List(Of ixtelio.tabella_registro_movimenti)

        ls_registro = mng.elenco_record

        ' Clearing first avoids duplicate rows, but unsaved rows in the grid are lost.
        dtgrid.Rows.Clear()

        If Not IsNothing(ls_registro) Then
            For i = 0 To ls_registro.Count - 1
                dtgrid.Rows.Add(ls_registro(i).id_registro, _
                                ls_registro(i).descrizione, _
                                ls_registro(i).um, _
                                ls_registro(i).recipienti, _
                                ls_registro(i).lotto_confezionamento, _
                                ls_registro(i).olive, _
                                ls_registro(i).sansa, _
                                ls_registro(i).predefinito)
            Next
        End If
    End Sub

    Private Sub view_lista_registro_mov_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        mng = Nothing
        ' The result is OK whether or not anything was saved.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub view_lista_registro_mov_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'carico lo stile del font
        Me.Font = New Font(Me.Font.FontFamily, My.Settings.dimensione_font)

        carica_registro()
    End Sub

    Private Sub dtgrid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub
End Class
