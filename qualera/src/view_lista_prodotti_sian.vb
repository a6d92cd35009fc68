Imports ixtelio
''' <summary>
''' Elenco prodotti con i dati sian (tipologia, registro, giacenza). Chi la apre con ShowDialog
''' legge l'id del prodotto scelto dalla colonna 0 della riga corrente di dtgrid.
''' </summary>
Public Class view_lista_prodotti_sian

    ''' <summary>
    ''' Only the field matching the checked radio button gets the search text. The match mode is
    ''' "contains" unless "starts with" or "ends with" is chosen. Any error restores the cursor and
    ''' shows its message.
    ''' </summary>
    Private Sub carica_prodotti()
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim lp As List(Of tabella_articoli)
            Dim mgpr As New manager_tabella_articoli(stringa_di_connesione)
            Dim pd As New tabella_articoli
            If rbcodice.Checked Then
                pd.codice = Me.txtcerca.Text
            End If
            If rbdescrizione.Checked Then
                pd.descrizione = Me.txtcerca.Text
            End If
            If rbbarcode.Checked Then
                pd.barcode = Me.txtcerca.Text
            End If

            Dim voce As manager_tabella_articoli.voci = manager_tabella_articoli.voci.contegono
            If rbinizia.Checked Then
                voce = manager_tabella_articoli.voci.iniziano
            End If
            If rbfiniscono.Checked Then
                voce = manager_tabella_articoli.voci.finiscono
            End If

            lp = mgpr.elenco_record_1(pd, 0, voce)
            mgpr = Nothing

            ' The counter is reset and the grid cleared before filling, so a Nothing result shows
            ' 0 and an empty grid.
            Me.tlsntrovati.Text = 0
            Me.dtgrid.Rows.Clear()

            If Not IsNothing(lp) Then
                Me.tlsntrovati.Text = CStr(lp.Count)
                For c = 0 To lp.Count - 1
                    ' Column 0 must stay id_prodotto because callers read the chosen id from it.
                    Me.dtgrid.Rows.Add(New Object() {lp(c).id_prodotto, lp(c).codice, lp(c).descrizione, lp(c).descrizione_cultivar, lp(c).descrizione_registro, lp(c).giacenza})
                Next
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    Private Sub view_lista_prodotti_sian_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Font = New Drawing.Font(Me.Font.FontFamily, CSng(My.Settings.dimensione_font))
        ' Loads the list on open, using whatever is in the search box.
        carica_prodotti()
    End Sub

    Private Sub txtcerca_KeyDown(sender As Object, e As KeyEventArgs) Handles txtcerca.KeyDown
        If e.KeyCode = Keys.Enter Then
            carica_prodotti()
            ' Moving focus to the grid lets a second Enter pick the current row.
            dtgrid.Focus()
        End If
    End Sub

    Private Sub dtgrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
        ' RowIndex >= 0 ignores double clicks on the header. Setting DialogResult closes the modal
        ' dialog.
        If dtgrid.RowCount > 0 And e.RowIndex >= 0 Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub dtgrid_KeyDown(sender As Object, e As KeyEventArgs) Handles dtgrid.KeyDown
        If e.KeyCode = Keys.Enter And dtgrid.RowCount > 0 Then
            ' Handled keeps Enter from moving to the next row, so the current row is still the
            ' chosen one.
            e.Handled = True
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub view_lista_prodotti_sian_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape returns Cancel, and callers act only on OK.
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If
    End Sub
End Class
