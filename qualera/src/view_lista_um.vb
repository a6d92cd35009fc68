Public Class view_lista_um

    Dim mng As New ixtelio.manager_tabella_unita_misura(stringa_di_connesione)

    Private Sub btnnuovo_Click(sender As System.Object, e As System.EventArgs) Handles btnnuovo.Click

        'aggiunta elemento
        dtgrid.Rows.Add(0, "")

        'focus
        dtgrid.Rows(dtgrid.Rows.Count - 1).Selected = True
        ' Column 1 is used because column 0 is hidden, and a hidden cell cannot become the current
        ' cell.
        dtgrid.CurrentCell = dtgrid.Rows(dtgrid.Rows.Count - 1).Cells(1)

        dtgrid.Focus()

    End Sub

    Private Sub btnsalva_Click(sender As System.Object, e As System.EventArgs) Handles btnsalva.Click

        Validate()

        If dtgrid.CurrentCell Is Nothing Then Exit Sub

        Dim um As New ixtelio.tabella_unita_misura

        ' Column 0 is the hidden id and column 1 the name; id 0 marks a row added with Nuovo and
        ' not yet saved.
        um.id_um = dtgrid(0, dtgrid.CurrentCell.RowIndex).Value
        um.descrizione_um = dtgrid(1, dtgrid.CurrentCell.RowIndex).Value

        'recuperare l'id ed inserire su mysql
        If um.id_um = 0 Then

            'recupero il nuovo id della riga
            um.id_um = mng.contatore_record
            ' Writing the new id back into the row means a second save of the same row updates it
            ' instead of inserting it again.
            'inserisco la riga su mysql
            If mng.inserimento_record(um) Then
                dtgrid(0, dtgrid.CurrentCell.RowIndex).Value = um.id_um
            End If

        Else

            'aggiornamento della riga su mysql
            mng.aggiornamento_record(um)

        End If

    End Sub

    Private Sub btnelimina_Click(sender As System.Object, e As System.EventArgs) Handles btnelimina.Click

        If dtgrid.CurrentCell Is Nothing Then Exit Sub

        Dim um As New ixtelio.tabella_unita_misura

        um.id_um = dtgrid(0, dtgrid.CurrentCell.RowIndex).Value

        ' Unsaved rows have id 0 and are left in the grid, since nothing is stored yet.
        If um.id_um > 0 Then

            If mng.elimina_record(um) Then

                'ricarico la lista
                carica_um()

            End If

        End If

    End Sub

    Private Sub carica_um()

        Dim lista_um As New List(Of ixtelio.tabella_unita_misura)

        'carico la lista
        lista_um = mng.elenco_record

        'ripulisco la griglia
        dtgrid.Rows.Clear()

        'carico le unita di misura
        If IsNothing(lista_um) = False Then

            For i As Integer = 0 To lista_um.Count - 1

                dtgrid.Rows.Add(lista_um(i).id_um, lista_um(i).descrizione_um)

            Next

        End If

    End Sub

    Private Sub view_lista_um_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        mng = Nothing
        ' The result is OK however the window is closed.
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub view_lista_um_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        'font
        Me.Font = New System.Drawing.Font(Me.Font.FontFamily, My.Settings.dimensione_font)

        'carica um
        carica_um()

    End Sub
End Class
