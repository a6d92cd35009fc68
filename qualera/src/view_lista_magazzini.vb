''' <summary>
''' Shows the warehouse table in an editable grid and saves, adds or deletes rows through one shared
''' manager. The grid is filled on load, and it is reloaded after each delete. A row with id 0 has
''' not been stored yet, so saving it inserts a record and deleting it does nothing. Saving allows
''' at most one default warehouse across the grid. Double click or Enter sets DialogResult to OK, so
''' a caller showing the form modally can read the current row.
''' </summary>
Public Class view_lista_magazzini

    ''' <summary>
    ''' Built with the connection string when the form is created and shared by every handler; it is
    ''' set to Nothing when the form closes.
    ''' </summary>
    Dim mng As New ixtelio.manager_tabella_magazzini(stringa_di_connesione)

    Private Sub btnsalva_Click(sender As Object, e As EventArgs) Handles btnsalva.Click

        ' Validates the control being edited before column 3 is read, so a checkbox the user just
        ' changed is counted.
        Me.Validate()

        Dim i As Integer
        Dim conteggio_predefinito As Integer

        ' Counts the ticked default cells; with two ticked rows the count is 2 and nothing is
        ' saved.
        For i = 0 To dtgrid.RowCount - 1
            If dtgrid.Item(3, i).Value = True Then
                conteggio_predefinito += 1
            End If
        Next

        If conteggio_predefinito > 1 Then
            MsgBox("Attenzione non puoi predefinire più di un record", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If

        If dtgrid.CurrentCell Is Nothing Then
            Exit Sub
        End If

        Dim rec As New ixtelio.tabella_magazzini

        ' The current row is saved; columns are id, name, Sian code, default.
        rec.id_magazzino = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value
        rec.denominazione = dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value
        rec.id_sian = dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value
        rec.predefinito = dtgrid.Item(3, dtgrid.CurrentCell.RowIndex).Value
        ' Read before the insert or update, so it holds the default as stored before this save.
        Dim vecchio As ixtelio.tabella_magazzini = If(rec.predefinito, mng.record_predefinito(), Nothing)
        Dim salvato As Boolean

        If rec.id_magazzino = 0 Then

            ' Id 0 marks a row added by btnnuovo; it gets its id from the manager's counter.
            rec.id_magazzino = mng.contatore_record
            ' Writes the new id back into the grid once stored, so saving the same row again updates it
            ' instead of inserting a second record.
            salvato = mng.inserimento_record(rec)
            If salvato Then dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value = rec.id_magazzino

        Else
            salvato = mng.aggiornamento_record(rec)
        End If

        ' Once this row is saved as the default, the warehouse stored as default before (unticked
        ' in the grid, or the count above stops the save) loses the flag in storage too.
        If salvato AndAlso rec.predefinito AndAlso Not IsNothing(vecchio) AndAlso vecchio.id_magazzino <> rec.id_magazzino Then
            vecchio.predefinito = False
            mng.aggiornamento_record(vecchio)
        End If


    End Sub

    Private Sub btnnuovo_Click(sender As Object, e As EventArgs) Handles btnnuovo.Click

        ' The new row is added with id 0, so btnsalva will insert it. The current cell is set to
        ' the name column so typing starts there.
        dtgrid.Rows.Add(0, "", "", False)
        dtgrid.Rows(dtgrid.Rows.Count - 1).Selected = True
        dtgrid.CurrentCell = dtgrid.Rows(dtgrid.Rows.Count - 1).Cells(1)
        dtgrid.Focus()
    End Sub

    Private Sub btnelimina_Click(sender As Object, e As EventArgs) Handles btnelimina.Click

        If dtgrid.CurrentCell Is Nothing Then
            Exit Sub
        End If

        Dim rec As New ixtelio.tabella_magazzini

        rec.id_magazzino = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value

        ' A row with id 0 was never stored, so it is left in the grid and nothing is deleted.
        If rec.id_magazzino > 0 Then
            If mng.elimina_record(rec) Then
                ' Reloading after a delete also drops any unsaved new rows.
                carica_magazzini()
            End If
        End If

    End Sub

    Private Sub carica_magazzini()


        Dim elenco As New List(Of ixtelio.tabella_magazzini)

        elenco = mng.elenco_record

        ' The grid is cleared before the Nothing check, so a missing list leaves it empty.
        dtgrid.Rows.Clear()

        If IsNothing(elenco) = False Then

            For i = 0 To elenco.Count - 1

                dtgrid.Rows.Add(elenco.Item(i).id_magazzino, elenco.Item(i).denominazione,
                                elenco.Item(i).id_sian, elenco.Item(i).predefinito)
            Next

        End If


    End Sub

    Private Sub view_lista_magazzini_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

        mng = Nothing

    End Sub

    Private Sub view_lista_magazzini_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape Then
            ' Escape disposes the form without setting a DialogResult.
            Me.Dispose()

        End If

    End Sub

    Private Sub view_lista_magazzini_Load(sender As Object, e As EventArgs) Handles Me.Load

        Me.Font = New System.Drawing.Font(Me.Font.FontFamily, My.Settings.dimensione_font)

        carica_magazzini()

    End Sub

    Private Sub dtgrid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub

    Private Sub dtgrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick

        Me.DialogResult = Windows.Forms.DialogResult.OK


    End Sub

    Private Sub dtgrid_KeyDown(sender As Object, e As KeyEventArgs) Handles dtgrid.KeyDown

        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            ' Handled keeps the grid from also acting on Enter.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If

    End Sub
End Class
