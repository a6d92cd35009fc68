' Shows category records in a grid and lets the user add, save and delete them one row at a time
' through one manager object built from the connection string. Load sets the font and fills the
' grid through carica_categorie. New adds a blank row with id 0. Save writes the row holding the
' current cell. Delete removes a saved row and reloads the grid.
Imports ixtelio

Public Class view_lista_categorie_sian

    Dim mng As New manager_tabella_categoria_sian(stringa_di_connesione)

    Private Sub btnnuovo_Click(sender As Object, e As EventArgs) Handles btnnuovo.Click

        ' Only the id and description are given, so the third column (id_sian) stays empty, and
        ' btnsalva turns that into 0.
        dtgrid.Rows.Add(0, "")
        dtgrid.Rows(dtgrid.Rows.Count - 1).Selected = True
        ' Putting the current cell on the description of the new row makes btnsalva act on this
        ' row.
        dtgrid.CurrentCell = dtgrid.Rows(dtgrid.Rows.Count - 1).Cells(1)
        dtgrid.Focus()

    End Sub

    Private Sub btnsalva_Click(sender As Object, e As EventArgs) Handles btnsalva.Click
        ' Validate commits the cell being edited, so the values read below include what was just
        ' typed.
        Me.Validate()

        If dtgrid.CurrentCell Is Nothing Then Exit Sub

        Dim tblcategoria As New tabella_categorie_sian

        tblcategoria.id_categoria = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value
        tblcategoria.descrizione_categoria = dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value

        ' A blank or non-numeric third cell, such as "abc" or a new row, stores id_sian as 0.
        If IsNumeric(dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value) Then
            tblcategoria.id_sian = dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value
        Else
            tblcategoria.id_sian = 0
        End If

        ' An id of 0 marks a row not yet saved. It takes the id from contatore_record and writes
        ' it back to the grid once the insert succeeds, so saving the same row again updates it instead of
        ' inserting a duplicate.
        If tblcategoria.id_categoria = 0 Then
            tblcategoria.id_categoria = mng.contatore_record()
            If mng.inserimento_record(tblcategoria) Then
                dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value = tblcategoria.id_categoria
            End If
        Else
            mng.aggiornamento_record(tblcategoria)
        End If

    End Sub


    Private Sub btnelimina_Click(sender As Object, e As EventArgs) Handles btnelimina.Click

        If dtgrid.CurrentCell Is Nothing Then Exit Sub

        Dim tabella As New tabella_categorie_sian

        tabella.id_categoria = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value

        ' A row with id 0 was never inserted, so nothing is deleted and the grid is left as it is.
        If tabella.id_categoria > 0 Then

            If mng.elimina_record(tabella) Then
                carica_categorie()
            End If
        End If
    End Sub


    Private Sub carica_categorie()

        Dim lista_categorie As New List(Of tabella_categorie_sian)

        lista_categorie = mng.elenco_record()

        Me.dtgrid.Rows.Clear()

        ' If elenco_record returns Nothing, the grid stays empty after the clear.
        If Not IsNothing(lista_categorie) Then
            For i = 0 To lista_categorie.Count - 1

                dtgrid.Rows.Add(lista_categorie(i).id_categoria, lista_categorie(i).descrizione_categoria, lista_categorie(i).id_sian)

            Next
        End If
    End Sub

    Private Sub view_lista_categorie_sian_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        mng = Nothing
        ' OK is set however the form was closed.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub view_lista_categorie_sian_Load(sender As Object, e As EventArgs) Handles Me.Load

        Me.Font = New Font(Me.Font.FontFamily, My.Settings.dimensione_font)

        carica_categorie()

    End Sub

    Private Sub dtgrid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub
End Class
