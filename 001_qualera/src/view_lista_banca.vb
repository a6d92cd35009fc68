''' <summary>
''' Picker over the banca table, written like view_lista_tipi_pagamenti: column 0 holds the hidden
''' id and column 1 the name, which is what the callers read from the current row.
''' </summary>
Public Class view_lista_banca

    Private Sub view_lista_banca_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Font = New Drawing.Font(Me.Font.FontFamily, My.Settings.dimensione_font)

        Dim manager As New ixtelio.manager_tabella_banca(stringa_di_connesione)

        Dim lista As New List(Of ixtelio.tabella_banche)

        lista = manager.elenco_record()

        ' A Nothing list (no rows or an error) leaves the grid empty.
        If Not IsNothing(lista) Then

            For i As Integer = 0 To lista.Count - 1

                Me.dtgrid.Rows.Add(lista(i).id_banca, lista(i).descrizione_banca, lista(i).iban)

            Next

        End If

        manager = Nothing
        lista = Nothing

    End Sub

    Private Sub dtgrid_CellDoubleClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
        ' A double-click on the header row (index -1) selects nothing.
        If e.RowIndex >= 0 Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub dtgrid_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dtgrid.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter And dtgrid.RowCount > 0 Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub
End Class
