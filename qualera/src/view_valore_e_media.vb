' Values warehouse movements over a date range and shows them in a grid for review and printing.
' The filter handler asks the movements manager for purchases or sales, grouped by category or
' detailed, fills the grid and totals it. The period button copies dates from a dialog into the
' two date pickers. The print handler rebuilds the records from the grid columns, so it prints
' whatever the last filter loaded.
Imports ixtelio

Public Class view_valore_e_media
    Private Sub btnfiltra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnfiltra.Click
        Dim mydb As New manager_tabella_movimenti_magazzino(Module1.stringa_di_connesione)
        Dim prezzo_medio As Double
        Dim dal As DateTime
        Dim al As DateTime
        Dim q As Double
        Dim lista As New List(Of tabella_movimenti_magazzino)
        dal = txtdal.Value
        al = txtal.Value
        ' If neither purchases nor sales is checked, lista stays the empty new list, so the grid
        ' is only cleared and both totals show zero.
        If rbacquisti.Checked = True Then
            If rbpercategoria.Checked Then
                lista = mydb.valorizza_magazzino_carico(dal, al, True)
            End If

            If rbdettagliato.Checked Then
                lista = mydb.valorizza_magazzino_carico(dal, al, False)
            End If
        End If


        If rbvendite.Checked = True Then
            If rbpercategoria.Checked Then
                lista = mydb.valorizza_magazzino_scarico(dal, al, True)
            End If
            If rbdettagliato.Checked Then
                lista = mydb.valorizza_magazzino_scarico(dal, al, False)
            End If
        End If


        dtgrid_rag.Rows.Clear()
        If IsNothing(lista) = False Then
            For i = 0 To lista.Count - 1
                ' Column order here (description, quantity, total, average price) must match the
                ' column indexes 0 to 3 read back by the print handler.
                dtgrid_rag.Rows.Add(lista(i).descrizione_articolo, lista(i).giacenza, lista(i).totale_euro, lista(i).prezzo_medio)
                q = q + lista(i).giacenza
                ' Despite its name, prezzo_medio accumulates totale_euro: rows of 10 and 15 give
                ' 25.
                prezzo_medio = prezzo_medio + lista(i).totale_euro
            Next
        End If

        mydb = Nothing
        ' C2 formats the total as currency with two decimals in the current culture.
        Me.lbltotale.Text = "Totale Euro: " + prezzo_medio.ToString("C2") + " Tot. Qtà: " & q
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try

            Dim view As New view_periodo
            view.Location = New Point(dtgrid_rag.Width, txtdal.Top + 150)
            If view.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Dates are copied only when the dialog returns OK.
                txtdal.Text = view.txtdal.Text
                txtal.Text = view.txtal.Text
            End If
            view.Dispose()
            view = Nothing
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Dim lista As New List(Of tabella_movimenti_magazzino)
        For i = 0 To dtgrid_rag.Rows.Count - 1
            Dim temp As New tabella_movimenti_magazzino
            temp.descrizione_articolo = dtgrid_rag.Item(0, i).Value
            temp.giacenza = dtgrid_rag.Item(1, i).Value
            temp.totale_euro = dtgrid_rag.Item(2, i).Value
            temp.prezzo_medio = dtgrid_rag.Item(3, i).Value
            lista.Add(temp)
            temp = Nothing
        Next
        ' The period text is built from the date pickers' displayed text.
        Dim periodo As String = "Dal " + txtdal.Text + " al " + txtal.Text
        Dim tipo As String = ""
        If rbacquisti.Checked Then
            tipo = "Acquisti"
        End If

        If rbvendite.Checked Then
            tipo = "Vendite"
        End If

        Dim tipo_tot As String = ""
        If rbdettagliato.Checked = True Then
            tipo_tot = "dettaglio"
        End If
        If rbpercategoria.Checked = True Then
            tipo_tot = "categoria"
        End If

        ' Printing is skipped when the grid has no rows.
        If lista.Count > 0 Then
            stampa_valore_magazzino(lista, periodo, tipo, tipo_tot)
            lista = Nothing
        End If
    End Sub
End Class
