''' <summary>
''' Shows in a two-column grid (id, description) the subcategories of the category id given to the
''' constructor, and lets the user add, save and delete them through a manager built from the
''' connection string. Load fills the grid from the manager's list filtered by that category. New
''' adds an unsaved row with id 0. Save inserts or updates only the current row, and delete removes
''' it by id and reloads the grid. Closing the form or double-clicking a cell sets the dialog result
''' to OK.
''' </summary>
Public Class view_lista_sottocategorie

    Private mng As New ixtelio.manager_tabella_sottocategoria(stringa_di_connesione)
    Private idcat_ut As Integer

    Public Sub New(ByVal idcat As Integer)

        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        idcat_ut = idcat
    End Sub

    Private Sub btnnuovo_Click(sender As Object, e As EventArgs) Handles btnnuovo.Click
        ' Id 0 marks a row as not yet stored, which save uses to choose insert over update.
        dtgrid.Rows.Add(0, "")
        dtgrid.Rows(dtgrid.Rows.Count - 1).Selected = True
        dtgrid.CurrentCell = dtgrid.Rows(dtgrid.Rows.Count - 1).Cells(1)
        dtgrid.Focus()
    End Sub

    Private Sub btnsalva_Click(sender As Object, e As EventArgs) Handles btnsalva.Click
        ' Validate commits the cell still being edited, so the values read below are current.
        Me.Validate()
        If dtgrid.CurrentCell Is Nothing Then Exit Sub
        Dim nuovo_record As New ixtelio.tabella_sottocategoria
        nuovo_record.id_sottocategoria = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value
        nuovo_record.descrizione_sottocategoria = dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value
        nuovo_record.fk_idcategoria = idcat_ut

        ' A new row has id 0, so it is inserted with an id from contatore_record, which is then
        ' written back to the grid. A second save on the same row then updates it instead of
        ' inserting again.
        If nuovo_record.id_sottocategoria = 0 Then
            nuovo_record.id_sottocategoria = mng.contatore_record
            If mng.inserimento_record(nuovo_record) Then
                dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value = nuovo_record.id_sottocategoria
            End If
        Else
            mng.aggiornamento_record(nuovo_record)
        End If

    End Sub


    Private Sub btnelimina_Click(sender As Object, e As EventArgs) Handles btnelimina.Click
        If dtgrid.CurrentCell Is Nothing Then Exit Sub
        Dim el_record As New ixtelio.tabella_sottocategoria
        el_record.id_sottocategoria = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value
        ' Rows with id 0 were never stored, so nothing is deleted for them.
        If el_record.id_sottocategoria > 0 Then
            If mng.elimina_record(el_record) Then
                carica_sottocategorie()
            End If
        End If
    End Sub

    Private Sub carica_sottocategorie()
        Dim lista_subcat As New List(Of ixtelio.tabella_sottocategoria)
        Dim filtro As New ixtelio.tabella_sottocategoria
        filtro.fk_idcategoria = idcat_ut
        lista_subcat = mng.elenco_record(filtro)
        ' Clearing first keeps a reload after a delete from duplicating rows.
        dtgrid.Rows.Clear()
        If Not IsNothing(lista_subcat) Then
            For i = 0 To lista_subcat.Count - 1
                dtgrid.Rows.Add(lista_subcat(i).id_sottocategoria, lista_subcat(i).descrizione_sottocategoria)
            Next
        End If
    End Sub

    Private Sub view_lista_sottocategorie_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        mng = Nothing
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub dtgrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub view_lista_sottocategorie_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Font = New Font(Me.Font.FontFamily, My.Settings.dimensione_font)
        carica_sottocategorie()
    End Sub

    Private Sub dtgrid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub

End Class
