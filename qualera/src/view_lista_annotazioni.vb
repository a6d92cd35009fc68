''' <summary>
''' A form that shows annotation rows in a two-column grid (id in column 0, description in column 1)
''' and lets the user add, save and delete them through one shared manager built from the connection
''' string. Load sets the font and fills the grid. Delete reloads the whole grid after a successful
''' removal, while save writes only the current row and edits it in place. Double-click or Enter
''' sets DialogResult to OK, leaving the current row selected.
''' </summary>
Public Class view_lista_annotazioni

    ''' <summary>
    ''' One manager instance serves every handler and is dropped when the form closes.
    ''' </summary>
    Dim mng As New ixtelio.manager_tabella_annotazione_rigo(stringa_di_connesione)

    Private Sub btnnuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnnuovo.Click
        Me.dtgrid.Rows.Add(0, "")
        ' The new row is selected and its description cell made current, so typing goes straight
        ' into it and save reads this row.
        dtgrid.Rows(dtgrid.Rows.Count - 1).Selected = True
        Me.dtgrid.CurrentCell = dtgrid.Rows(dtgrid.Rows.Count - 1).Cells(1)
        Me.dtgrid.Focus()
    End Sub

    Private Sub btnsalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsalva.Click

        ' Validate commits a pending cell edit, so the values read below are the ones the user
        ' typed.
        Me.Validate()

        If dtgrid.CurrentCell Is Nothing Then Exit Sub

        Dim tabella As New ixtelio.tabella_annotazione_rigo

        ' Only the current row is written; edits in other rows are not saved by this click.
        tabella.id_annotazione = CInt(dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value)
        tabella.descrizione_annotazione = CStr(dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value)

        If tabella.id_annotazione = 0 Then

            ' Id 0 marks a row added with Nuovo that is not stored yet. The new id is written back
            ' into the grid once the insert succeeds, so a second save of the same row updates it
            ' instead of inserting it again.
            tabella.id_annotazione = mng.contatore_record()
            If mng.inserimento_record(tabella) Then
                dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value = tabella.id_annotazione
            End If
        Else
            mng.aggiornamento_record(tabella)
        End If

    End Sub

    Private Sub btnelimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnelimina.Click

        If dtgrid.CurrentCell Is Nothing Then Exit Sub

        Dim tabella As New ixtelio.tabella_annotazione_rigo

        tabella.id_annotazione = CInt(dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value)

        ' An id of 0 exists only in the grid, so nothing is deleted; the reload that follows
        ' success also discards such unsaved rows.
        If tabella.id_annotazione > 0 Then
            If mng.elimina_record(tabella) Then
                carica_annotazioni()
            End If
        End If

    End Sub

    Private Sub carica_annotazioni()

        Dim lista_registri As New List(Of ixtelio.tabella_annotazione_rigo)
        lista_registri = mng.elenco_record()

        ' Clearing before the null check means a Nothing list leaves the grid empty.
        Me.dtgrid.Rows.Clear()

        If Not IsNothing(lista_registri) Then
            For i = 0 To lista_registri.Count - 1

                Me.dtgrid.Rows.Add(lista_registri(i).id_annotazione, lista_registri(i).descrizione_annotazione)

            Next
        End If
    End Sub

    Private Sub view_lista_annotazioni_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        mng = Nothing
    End Sub

    Private Sub view_lista_annotazioni_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Font = New System.Drawing.Font(Me.Font.FontFamily, CSng(My.Settings.dimensione_font))
        carica_annotazioni()
    End Sub

    Private Sub dtgrid_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
        ' Setting DialogResult closes the form when it is shown modally.
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub dtgrid_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtgrid.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            ' Handled suppresses the grid's default Enter move to the next row, so the current row
            ' stays the chosen one.
            e.Handled = True
            DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub dtgrid_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub
End Class
