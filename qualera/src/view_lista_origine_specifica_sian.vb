' Lets the user browse, add, edit and delete specific-origin records with their SIAN code in a
' grid, and pick one by closing the dialog with OK. carica fills the grid from
' manager_tabella_origine_specifica_sian, with columns in the order id, description, id_sian,
' which every handler reads by index. A row whose id is 0 counts as unsaved: the save handler
' inserts it and the delete handler skips it.
Imports ixtelio

Public Class view_lista_origine_specifica_sian
    Private Sub view_lista_origine_specifica_sian_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    Private Sub view_lista_origine_specifica_sian_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Font = New Font(Me.Font.FontFamily, My.Settings.dimensione_font)
        carica()
    End Sub

#Region "sub"

    ''' <summary>
    ''' Clears the grid before reloading so that repeated calls, such as after a delete, do not
    ''' duplicate rows. If elenco_record returns Nothing, the grid is left empty.
    ''' </summary>
    Private Sub carica()
        dtgriorspsian.Rows.Clear()

        Dim listaorigini As New List(Of tabella_origine_specifica_sian)
        Dim mngorigini As New manager_tabella_origine_specifica_sian(stringa_di_connesione)

        listaorigini = mngorigini.elenco_record

        If Not IsNothing(listaorigini) Then
            For y = 0 To listaorigini.Count - 1
                dtgriorspsian.Rows.Add(listaorigini(y).id_origine_specifica, listaorigini(y).descrizione_origine_specifica, listaorigini(y).id_sian)
            Next
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Setting DialogResult closes a form shown with ShowDialog and hands the current row back to
    ''' the caller.
    ''' </summary>
    Private Sub dtgriorspsian_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgriorspsian.CellDoubleClick
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btnnuovo_Click(sender As Object, e As EventArgs) Handles btnnuovo.Click
        ' The 0 id marks the row as new, so the save handler takes the insert path for it.
        dtgriorspsian.Rows.Add(0, "", "")
        dtgriorspsian.Rows(dtgriorspsian.Rows.Count - 1).Selected = True
        dtgriorspsian.CurrentCell = dtgriorspsian.Rows(dtgriorspsian.Rows.Count - 1).Cells(1)
        dtgriorspsian.Focus()
    End Sub

    Private Sub btnsalva_Click(sender As Object, e As EventArgs) Handles btnsalva.Click
        ' Validate commits a cell still being edited, so the values read below are the ones on
        ' screen.
        Me.Validate()
        If dtgriorspsian.CurrentCell Is Nothing Then Exit Sub

        Dim nuova_unita_misura_sian As New tabella_origine_specifica_sian
        nuova_unita_misura_sian.id_origine_specifica = dtgriorspsian.Item(0, dtgriorspsian.CurrentCell.RowIndex).Value
        nuova_unita_misura_sian.descrizione_origine_specifica = dtgriorspsian.Item(1, dtgriorspsian.CurrentCell.RowIndex).Value
        ' A blank or non-numeric code, such as the empty string of a new row, is stored as 0.
        If IsNumeric(dtgriorspsian.Item(2, dtgriorspsian.CurrentCell.RowIndex).Value) Then
            nuova_unita_misura_sian.id_sian = dtgriorspsian.Item(2, dtgriorspsian.CurrentCell.RowIndex).Value
        Else
            nuova_unita_misura_sian.id_sian = 0
        End If

        Dim mngunitsian As New manager_tabella_origine_specifica_sian(stringa_di_connesione)

        If nuova_unita_misura_sian.id_origine_specifica = 0 Then
            nuova_unita_misura_sian.id_origine_specifica = mngunitsian.contatore_record
            If mngunitsian.inserimento_record(nuova_unita_misura_sian) Then
                ' Writing the new id back into the grid makes a later save of the same row take
                ' the update path instead of inserting again.
                dtgriorspsian.Item(0, dtgriorspsian.CurrentCell.RowIndex).Value = nuova_unita_misura_sian.id_origine_specifica
            End If
        Else
            mngunitsian.aggiornamento_record(nuova_unita_misura_sian)
        End If
    End Sub

    Private Sub dtgriorspsian_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgriorspsian.CellContentClick

    End Sub

    Private Sub btnelimina_Click(sender As Object, e As EventArgs) Handles btnelimina.Click
        If dtgriorspsian.CurrentCell Is Nothing Then Exit Sub
        Dim unita_sian_da_eliminare As New tabella_origine_specifica_sian
        unita_sian_da_eliminare.id_origine_specifica = dtgriorspsian.Item(0, dtgriorspsian.CurrentCell.RowIndex).Value

        ' Rows still at id 0 were never saved, so nothing is sent to the database and the row
        ' stays in the grid.
        If unita_sian_da_eliminare.id_origine_specifica > 0 Then
            Dim mngunitsian As New manager_tabella_origine_specifica_sian(stringa_di_connesione)
            If mngunitsian.elimina_record(unita_sian_da_eliminare) Then
                carica()
            End If
        End If
    End Sub

    Private Sub dtgriorspsian_KeyDown(sender As Object, e As KeyEventArgs) Handles dtgriorspsian.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Marking the key handled stops the grid's default Enter behaviour of moving down a
            ' row before the dialog closes.
            e.Handled = True
            DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub
End Class
