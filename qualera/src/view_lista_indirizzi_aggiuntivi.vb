' Lists the additional addresses linked to one id_anag key in a grid and closes with OK on a
' double-click or the Enter key. The constructor puts the key into a tabella_indirizzi_aggiuntivi
' filter, and the Load handler passes that filter to
' manager_tabella_indirizzi_aggiuntivi.elenco_record, then writes each returned record into the
' grid.
Imports ixtelio
Public Class view_lista_indirizzi_aggiuntivi
    Dim info_ind As tabella_indirizzi_aggiuntivi

    Private Sub view_lista_indirizzi_aggiuntivi_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Font = New Font(Me.Font.FontFamily, My.Settings.dimensione_font)
        Dim manager_info_indirizzo As New manager_tabella_indirizzi_aggiuntivi(stringa_di_connesione)
        Dim lista_info_ind As New List(Of tabella_indirizzi_aggiuntivi)

        lista_info_ind = manager_info_indirizzo.elenco_record(Me.info_ind)

        ' A Nothing result leaves the grid empty; an empty list makes totale_record -1, so no rows
        ' are added.
        If Not IsNothing(lista_info_ind) Then
            Dim totale_record As Integer = (lista_info_ind.Count - 1)
            For i As Integer = 0 To totale_record
                ' Rows.Add fills cells by position, so these four values must stay in the same
                ' order as the grid's columns.
                dtgrid.Rows.Add(lista_info_ind(i).id_indirizzo_aggiuntivo, lista_info_ind(i).descrizione_tipoindirizzo, lista_info_ind(i).denominazione, lista_info_ind(i).predefinisci_indirizzo)
            Next
        End If

    End Sub

    ''' <summary>
    ''' The key is only read in Load, so it can be set here after InitializeComponent without
    ''' changing the result.
    ''' </summary>
    Public Sub New(ByVal id_anag As Integer)
        Me.info_ind = New tabella_indirizzi_aggiuntivi
        InitializeComponent()
        Me.info_ind.fk_anagrafica = id_anag
    End Sub

    Private Sub dtgrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
        Me.DialogResult = Windows.Forms.DialogResult.OK
       
    End Sub

    Private Sub dtgrid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub

    Private Sub dtgrid_KeyDown(sender As Object, e As KeyEventArgs) Handles dtgrid.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Marking the key as handled keeps the grid from moving to the next row before the
            ' dialog ends with OK.
            e.Handled = True
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub
End Class
