''' <summary>
''' Lists and edits the sub-packaging rows of one packaging record in a grid. The constructor stores
''' the parent id, shows the parent's description and fills the grid through carica, which filters
''' by that id. Save writes only the current row: an id of 0 means a new row to insert, any other id
''' means an update. Delete removes the current row by id and reloads the grid. Double-click or
''' Enter closes the form with OK, and while columns 2 or 3 are edited, a typed "." becomes ",".
''' </summary>
Public Class view_lista_sottoimballi
    Dim id_imballo As Integer
    Dim ds_imballo As String
    ''' <summary>
    ''' Shared by save, delete and carica, and released when the form closes.
    ''' </summary>
    Private mng As New ixtelio.manager_tabella_sottoimballi(stringa_di_connesione)
    Sub New(idimballo As Integer)

        ' This call is required by the designer.
        InitializeComponent()
        id_imballo = idimballo
        Dim ele As New ixtelio.tabella_imballi

        ele.id_imballo = id_imballo

        ' This local manager hides the field and is used only to read the parent's description.
        Dim mng As New ixtelio.manager_tabella_imballi(stringa_di_connesione)

        ele = mng.dettagli_record(ele)

        Label1.Text = ele.descrizione_imballo
        ele = Nothing
        mng = Nothing

        ' Must run after id_imballo is set, because carica filters the list by it.
        carica()

    End Sub

    Private Sub btnsalva_Click(sender As System.Object, e As System.EventArgs) Handles btnsalva.Click
        ' Validate commits a pending cell edit so the values read below are current.
        Me.Validate()
        If dtgrid.CurrentCell Is Nothing Then Exit Sub

        Dim ele As New ixtelio.tabella_sottoimballi
        ele.id_sottoimballo = CType(dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value, Integer)
        ele.fk_imballo = id_imballo
        ele.descrizione_sotto_imballo = CType(dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value, String)
        ' A blank or non-numeric weight such as "abc" is saved as 0.
        If IsNumeric(dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value) Then
            ele.peso_netto = dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value
        Else
            ele.peso_netto = 0
        End If

        If IsNumeric(dtgrid.Item(3, dtgrid.CurrentCell.RowIndex).Value) Then
            ele.peso_lordo = dtgrid.Item(3, dtgrid.CurrentCell.RowIndex).Value
        Else
            ele.peso_lordo = 0
        End If

        ' An id of 0 marks a row added by btnnuovo that has not been saved yet.
        If ele.id_sottoimballo = 0 Then
            ele.id_sottoimballo = mng.contatore_record
            ' The new id goes into the grid before the insert, so saving again updates the row. If
            ' the insert fails, it is reset to 0 so the next save retries the insert.
            dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value = ele.id_sottoimballo
            If mng.inserimento_record(ele) = False Then
                dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value = 0
            End If
        Else
            mng.aggiornamento_record(ele)
        End If
    End Sub

    Private Sub btnnuovo_Click(sender As System.Object, e As System.EventArgs) Handles btnnuovo.Click
        ' The values follow the column order id, description, net weight, gross weight, and the id
        ' of 0 marks the row as unsaved.
        dtgrid.Rows.Add(0, "", 0, 0)
        dtgrid.Rows(dtgrid.Rows.Count - 1).Selected = True
        ' Starting on the description column lets typing begin there.
        dtgrid.CurrentCell = dtgrid.Rows(dtgrid.Rows.Count - 1).Cells(1)
        dtgrid.Focus()
    End Sub

    Private Sub btnelimina_Click(sender As System.Object, e As System.EventArgs) Handles btnelimina.Click
        Dim ele As New ixtelio.tabella_sottoimballi
        If dtgrid.CurrentCell Is Nothing Then Exit Sub
        ele.id_sottoimballo = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value
        ' A row with id 0 exists only in the grid, so nothing is deleted. The grid reloads only
        ' after a successful delete.
        If ele.id_sottoimballo > 0 Then
            If mng.elimina_record(ele) = True Then
                carica()
            End If
        End If
    End Sub
    Private Sub carica()
        Dim lista As New List(Of ixtelio.tabella_sottoimballi)
        Dim ele As New ixtelio.tabella_sottoimballi
        ele.fk_imballo = id_imballo
        lista = mng.elenco_record(ele)
        ele = Nothing

        ' The grid is cleared even when lista is Nothing, which leaves it empty.
        dtgrid.Rows.Clear()
        If Not IsNothing(lista) Then
            For a = 0 To lista.Count - 1
                dtgrid.Rows.Add(lista(a).id_sottoimballo, lista(a).descrizione_sotto_imballo, lista(a).peso_netto, lista(a).peso_lordo)
            Next
            lista = Nothing
        End If
    End Sub

    Private Sub view_lista_sottoimballi_FormClosed(sender As System.Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        mng = Nothing
    End Sub

    Private Sub view_lista_sottoimballi_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Font = New Drawing.Font(Me.Font.FontFamily, My.Settings.dimensione_font)
    End Sub

    Private Sub dtgrid_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub dtgrid_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub

    Private Sub dtgrid_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dtgrid.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Handled stops the grid from moving to the next row as the dialog closes.
            e.Handled = True
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub
    Private Sub dtgrid_EditingControlShowing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dtgrid.EditingControlShowing
        ' controllo netto 
        RemoveHandler e.Control.KeyPress, AddressOf TryNumeric

        If dtgrid.CurrentCellAddress.X = 2 Then 'my key press event  
            AddHandler e.Control.KeyPress, AddressOf TryNumeric
        End If

        If dtgrid.CurrentCellAddress.X = 3 Then 'my key press event  
            AddHandler e.Control.KeyPress, AddressOf TryNumeric
        End If
    End Sub
    Private Shared Sub TryNumeric(ByVal s As Object, ByVal e As KeyPressEventArgs)

        ' A "." typed in the weight columns becomes "," so the value uses a comma decimal
        ' separator.
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If

    End Sub

End Class
