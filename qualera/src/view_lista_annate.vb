' A form for listing "annate" in a two-column grid (id, description), where rows can be saved,
' added or deleted through one shared manager built from the connection string. Load sets the font
' and fills the grid. A new row carries id 0, so Save inserts it with an id taken from the
' manager's counter and writes that id back into the grid. Any other id is updated. Delete asks
' for confirmation twice and then reloads the grid.
Imports ixtelio
Public Class view_lista_annate
    ''' <summary>
    ''' Shared by every handler for all database calls.
    ''' </summary>
    Dim mng As New manager_tabella_annata(stringa_di_connesione)

    Private Sub btnsalva_Click(sender As Object, e As EventArgs) Handles btnsalva.Click

        ' Commits an edit still in progress in the grid before the cells are read.
        Me.Validate()
        If dtgrid.CurrentCell Is Nothing Then Exit Sub
        Dim tabella As New ixtelio.tabella_annata
        tabella.id_annata = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value
        tabella.descrizione_annata = dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value

        ' Id 0 marks a row added by btnnuovo and not yet stored.
        If tabella.id_annata = 0 Then
            'inserimento record
            'recupero contatore
            tabella.id_annata = mng.contatore_record()
            If mng.inserimento_record(tabella) Then
                ' Writes the id back so a second save on the same row updates instead of inserting
                ' again.
                dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value = tabella.id_annata
            End If
        Else
            mng.aggiornamento_record(tabella)
        End If

    End Sub

    Private Sub btnnuovo_Click(sender As Object, e As EventArgs) Handles btnnuovo.Click
        'inserimento nuovo record
        dtgrid.Rows.Add(0, "")
        dtgrid.Rows(dtgrid.Rows.Count - 1).Selected = True
        ' Puts the cursor on the description column, since the id cell is filled by the save.
        dtgrid.CurrentCell = dtgrid.Rows(dtgrid.Rows.Count - 1).Cells(1)
        dtgrid.Focus()
    End Sub

    Private Sub btnelimina_Click(sender As Object, e As EventArgs) Handles btnelimina.Click
        Dim scelta As Integer = MsgBox("Sei sicuro di voler eliminare tutte le operazioni", MsgBoxStyle.YesNo, "Conferma")
        If scelta = vbYes Then
            If dtgrid.CurrentCell Is Nothing Then Exit Sub
            Dim tabella As New ixtelio.tabella_annata
            tabella.id_annata = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value
            ' Only rows with a stored id are deleted; unsaved rows are skipped.
            If tabella.id_annata > 0 Then

                scelta = MsgBox("Sei proprio sicuro di voler eliminare tutte le operazioni", MsgBoxStyle.YesNo, "Conferma")
                If scelta = vbYes Then
                    'eliminazione record
                    If mng.elimina_record(tabella) Then
                        ' Reloads from the manager instead of removing the grid row.
                        carica_annate()
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub carica_annate()
        'carica annate nel data grid
        Dim elenco As New List(Of ixtelio.tabella_annata)
        elenco = mng.elenco_record
        ' Clears first so a reload doesn't duplicate rows; if Nothing comes back, the grid stays
        ' empty.
        dtgrid.Rows.Clear()
        If IsNothing(elenco) = False Then
            For i = 0 To elenco.Count - 1
                dtgrid.Rows.Add(elenco.Item(i).id_annata, elenco.Item(i).descrizione_annata)
            Next
        End If
    End Sub

    Private Sub dtgrid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub

    Private Sub dtgrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
        mng = Nothing
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub view_lista_annate_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape disposes the form directly without setting a DialogResult.
            Me.Dispose()
        End If
    End Sub

    Private Sub view_lista_annate_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Font = New Font(Me.Font.FontFamily, My.Settings.dimensione_font)
        carica_annate()
    End Sub

    Private Sub dtgrid_KeyDown(sender As Object, e As KeyEventArgs) Handles dtgrid.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Handled stops the grid from moving to the next row on Enter.
            e.Handled = True
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub
End Class
