' Form that keeps the list of aspects in a grid whose columns are the hidden id, the description
' and the default flag, an order every handler relies on. Load fills the grid from the manager,
' and Nuovo adds an unsaved row with id 0. Salva inserts or updates only the current row, then
' clears the stored default of other rows unchecked in the grid. Elimina deletes the current
' stored row and reloads. All handlers share one manager, which is released when the form closes.
Imports ixtelio
Public Class view_lista_aspetto
    ''' <summary>
    ''' Shared by every handler and set to Nothing on FormClosed.
    ''' </summary>
    Private mng As New manager_tabella_aspetto(stringa_di_connesione)

    Private Sub btnsalva_Click(sender As System.Object, e As System.EventArgs) Handles btnsalva.Click
        Me.Validate()
        Dim rec2 As tabella_aspetto
        Dim conta As Integer
        ' Counts checked default cells in the whole grid. With two rows checked, conta is 2 and
        ' the save stops before anything is written.
        For i = 0 To Me.dtgrid.RowCount - 1
            If dtgrid.Item(2, i).Value = True Then
                conta += 1
            End If
        Next

        If conta > 1 Then
            MsgBox("Attenzione non puoi predefinire più di un'aspetto", MsgBoxStyle.Exclamation, "Errore")
            Exit Sub
        End If

        ' Only the row holding the current cell is saved, and of the other rows only a default cleared
        ' in the grid.
        If dtgrid.CurrentCell Is Nothing Then
            Exit Sub
        End If
        rec2 = New tabella_aspetto
        rec2.id_aspetto = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value
        rec2.descrizione_aspetto = dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value
        rec2.predfinito = dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value

        ' Id 0 marks a row added with Nuovo. Writing the new id back into the hidden cell once the
        ' insert succeeds makes a second save update it instead of inserting again.
        If rec2.id_aspetto = 0 Then
            rec2.id_aspetto = mng.contatore_record
            If mng.inserimento_record(rec2) Then
                dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value = rec2.id_aspetto
            End If
        Else
            mng.aggiornamento_record(rec2)
        End If
        ' A default cleared on another stored row is saved too, so only one default is left stored.
        For i = 0 To dtgrid.RowCount - 1
            If i <> dtgrid.CurrentCell.RowIndex AndAlso dtgrid.Item(0, i).Value > 0 AndAlso dtgrid.Item(2, i).Value = False Then
                Dim altro As New tabella_aspetto
                altro.id_aspetto = dtgrid.Item(0, i).Value
                ' The stored record is read back, so only a row still stored as default is
                ' rewritten, and a Nothing result skips the row.
                altro = mng.dettagli_record(altro)
                If Not IsNothing(altro) AndAlso altro.predfinito = True Then
                    altro.predfinito = False
                    mng.aggiornamento_record(altro)
                End If
            End If
        Next

    End Sub

    Private Sub btnnuovo_Click(sender As System.Object, e As System.EventArgs) Handles btnnuovo.Click
        ' The new row gets id 0, an empty description and no default. The current cell moves to
        ' the description, so Salva then treats this row as the current one.
        Me.dtgrid.Rows.Add(0, "", False)
        Me.dtgrid.Rows(Me.dtgrid.Rows.Count - 1).Selected = True
        Me.dtgrid.CurrentCell = Me.dtgrid.Rows(Me.dtgrid.Rows.Count - 1).Cells(1)
        Me.dtgrid.Focus()
    End Sub

    Private Sub btnelimina_Click(sender As System.Object, e As System.EventArgs) Handles btnelimina.Click
        Dim rec2 As tabella_aspetto
        If dtgrid.CurrentCell Is Nothing Then
            Exit Sub
        End If
        rec2 = New tabella_aspetto
        rec2.id_aspetto = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value
        ' A row with id 0 exists only in the grid, so nothing happens for it. After a successful
        ' delete, the reload also drops any unsaved rows.
        If rec2.id_aspetto > 0 Then
            If mng.elimina_record(rec2) = True Then
                carica_aspetto()
            End If
        End If
    End Sub

    Private Sub carica_aspetto()
        Dim lst As New List(Of tabella_aspetto)
        lst = mng.elenco_record
        ' The grid is cleared first, so a Nothing list leaves it empty.
        dtgrid.Rows.Clear()
        If IsNothing(lst) = False Then
            For i = 0 To lst.Count - 1
                Me.dtgrid.Rows.Add(lst(i).id_aspetto, _
                                    lst(i).descrizione_aspetto, _
                                    lst(i).predfinito)
            Next

        End If

    End Sub

    Private Sub view_lista_aspetto_FormClosed(sender As System.Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        mng = Nothing
        ' OK is set on every close, whatever was saved.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub view_lista_aspetto_Leave(sender As System.Object, e As System.EventArgs) Handles Me.Leave

    End Sub

    Private Sub view_lista_aspetto_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Me.Font = New Font(Me.Font.FontFamily, My.Settings.dimensione_font)
        carica_aspetto()
    End Sub

    Private Sub dtgrid_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub
End Class
