' Shows the contacts linked to one id_anag key in a grid and closes the form with OK when the user
' double-clicks a cell or presses Enter in the grid. The constructor stores the key in a
' tabella_contatti filter, and on Load the manager_tabella_contatti query receives that filter and
' adds one row per returned record.
Imports ixtelio
Public Class view_lista_contatti
    Dim info_ind As tabella_contatti
    Private Sub view_lista_contatti_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Font = New Font(Me.Font.FontFamily, My.Settings.dimensione_font)
        Dim manager_info_indirizzo As New manager_tabella_contatti(stringa_di_connesione)
        Dim lista_info_ind As New List(Of tabella_contatti)

        lista_info_ind = manager_info_indirizzo.elenco_record(Me.info_ind)

        ' If the query returns Nothing, the grid stays empty; an empty list gives an upper bound
        ' of -1, so the loop never runs.
        If Not IsNothing(lista_info_ind) Then
            Dim totale_record As Integer = (lista_info_ind.Count - 1)
            For i As Integer = 0 To totale_record
                dtgrid.Rows.Add(lista_info_ind(i).id_contatto, lista_info_ind(i).referente, lista_info_ind(i).seleziona)
            Next
        End If

    End Sub
    ''' <summary>
    ''' Only fk_anagrafica is set on the filter, and it must be set before Load, which passes this
    ''' object to elenco_record.
    ''' </summary>
    Public Sub New(id_anag As Integer)
        Me.info_ind = New tabella_contatti
        Me.info_ind.fk_anagrafica = id_anag
        InitializeComponent()
    End Sub

    Private Sub dtgrid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub

    Private Sub dtgrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Private Sub dtgrid_KeyDown(sender As Object, e As KeyEventArgs) Handles dtgrid.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Handled stops the grid's own Enter handling, such as moving to the next row; setting
            ' DialogResult then ends a modal ShowDialog call.
            e.Handled = True
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

End Class
