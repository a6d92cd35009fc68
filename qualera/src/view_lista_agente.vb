''' <summary>
''' Lists agent records in a grid and lets the user add, save and delete them through one manager
''' object built from the connection string. Load fills the grid from the manager, the new button
''' appends a blank row with id 0, and save writes the current row as an insert or an update
''' depending on that id. Delete removes the current stored row and reloads the grid. Loading and
''' saving share the grid's column order, and closing the form or double-clicking a cell sets
''' DialogResult to OK.
''' </summary>
Public Class view_lista_agente

    ''' <summary>
    ''' One manager serves every handler for the form's lifetime and is set to Nothing on close.
    ''' </summary>
    Dim mng As New ixtelio.manager_tabella_agenti(stringa_di_connesione)

    Private Sub btnnuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnnuovo.Click
        ' The id 0 marks the row as not yet stored, which is how save later chooses to insert it.
        dtgrid.Rows.Add(0, "")

        dtgrid.Rows(dtgrid.Rows.Count - 1).Selected = True
        ' Placing the current cell on the new row makes it the row the next save writes.
        dtgrid.CurrentCell = dtgrid.Rows(dtgrid.Rows.Count - 1).Cells(1)
        dtgrid.Focus()
    End Sub

    Private Sub btnsalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsalva.Click
        Me.Validate()

        'verifico che non ci siano più righe impostate come predefinite, se ce ne dovessero essere più di una, allora errore
        Dim numero_pred As Integer
        For index_rec = 0 To dtgrid.RowCount - 1
            ' An empty default cell is not counted; with two rows ticked the count reaches 2 and
            ' nothing is saved.
            If dtgrid.Item(3, index_rec).Value = True Then numero_pred = numero_pred + 1
        Next


        If numero_pred > 1 Then
            MsgBox("Attenzione non puoi predefinire più di un record", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If


        If dtgrid.CurrentCell Is Nothing Then Exit Sub
        Dim riga_da_salvare As New ixtelio.tabella_agenti
        ' Only the row holding the current cell is saved, and of the other rows only a default cleared
        ' in the grid. Columns are read by index: 0 id, 1 code,
        ' 2 name, 3 default flag.
        riga_da_salvare.id_gente = CInt(dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value)
        riga_da_salvare.codice_agente = CStr(dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value)
        riga_da_salvare.denominazione_agente = CStr(dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value)
        riga_da_salvare.predefinito = CBool(dtgrid.Item(3, dtgrid.CurrentCell.RowIndex).Value)

        If riga_da_salvare.id_gente = 0 Then
            'devo inserire
            riga_da_salvare.id_gente = mng.contatore_record()
            If mng.inserimento_record(riga_da_salvare) Then
                dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value = riga_da_salvare.id_gente
            End If

        Else
            'devo aggiornare
            mng.aggiornamento_record(riga_da_salvare)
        End If
        ' A default cleared on another stored row is saved too, so only one default is left stored.
        For i = 0 To dtgrid.RowCount - 1
            ' Rows with id 0 are skipped because they are not stored yet, and rows still ticked
            ' are left alone.
            If i <> dtgrid.CurrentCell.RowIndex AndAlso dtgrid.Item(0, i).Value > 0 AndAlso dtgrid.Item(3, i).Value = False Then
                Dim altro As New ixtelio.tabella_agenti
                altro.id_gente = dtgrid.Item(0, i).Value
                ' The stored record is read first, so a write happens only where the database
                ' still holds the flag as True.
                altro = mng.dettagli_record(altro)
                If Not IsNothing(altro) AndAlso altro.predefinito = True Then
                    altro.predefinito = False
                    mng.aggiornamento_record(altro)
                End If
            End If
        Next
    End Sub

    Private Sub btnelimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnelimina.Click

        If dtgrid.CurrentCell Is Nothing Then Exit Sub
        Dim riga_da_eliminare As New ixtelio.tabella_agenti
        riga_da_eliminare.id_gente = CInt(dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value)

        If riga_da_eliminare.id_gente > 0 Then

            ' The grid is reloaded only if the delete succeeds; a row with id 0 is never sent to
            ' the manager.
            If mng.elimina_record(riga_da_eliminare) = True Then carica_agenti()

        End If

    End Sub

    Private Sub carica_agenti()

        Dim elenco_tipi As New List(Of ixtelio.tabella_agenti)
        elenco_tipi = mng.elenco_record()

        ' Clearing and rebuilding drops any row that has not been saved.
        dtgrid.Rows.Clear()

        If Not IsNothing(elenco_tipi) Then
            For riga_caricamento = 0 To elenco_tipi.Count - 1
                'popolo il datagrid con l'elenco corrente
                dtgrid.Rows.Add(elenco_tipi.Item(riga_caricamento).id_gente, _
                                elenco_tipi.Item(riga_caricamento).codice_agente, _
                                elenco_tipi.Item(riga_caricamento).denominazione_agente, _
                                elenco_tipi.Item(riga_caricamento).predefinito)
            Next
        End If


    End Sub

    Private Sub view_lista_agente_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        mng = Nothing
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub view_lista_agente_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'setto il font dell'applicazione
        Me.Font = New Font(Me.Font.FontFamily, CSng(My.Settings.dimensione_font))


        carica_agenti()

    End Sub

    Private Sub dtgrid_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub

    Private Sub dtgrid_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
        ' Setting DialogResult on a form shown modally closes it.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
