' A form that reports article stock per fund. The product search dialog stores the chosen
' article's key in the shared info record and preselects one of three radio options from the
' article's flags. The filter button needs both to be set. It passes the option to the manager as
' 1, 2 or 3, fills the grid and colors rows whose after-stock is negative. It also keeps the
' result for the print button.
Imports ixtelio

Public Class view_vista_riepilogo_fondi

    ''' <summary>
    ''' Only the product search sets fk_articolo here, so it stays 0 and the filter refuses to run
    ''' until an article is picked.
    ''' </summary>
    Private info As New tabella_movimenti_magazzino
    ''' <summary>
    ''' Starts as an empty list, so printing before a filter sends no rows; a filter that returns
    ''' Nothing leaves the previous result in place.
    ''' </summary>
    Private lststampa As New List(Of tabella_movimenti_magazzino)

    Private Sub btnfiltra_Click(sender As System.Object, e As System.EventArgs) Handles btnfiltra.Click
        Dim num As Integer
        My.Application.DoEvents()

        If info.fk_articolo = 0 Then
            MsgBox("Specificare il tipo di articolo", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
        If Not RadioButton1.Checked And Not RadioButton2.Checked And Not RadioButton3.Checked Then
            MsgBox("Specificare il riferimento articolo del fondo", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        dtgrid.Rows.Clear()

        Dim lst As New List(Of tabella_movimenti_magazzino)
        Dim manager As New manager_tabella_movimenti_magazzino(stringa_di_connesione)

        ' RadioButton1 maps to 1, RadioButton2 to 2 and RadioButton3 to 3; the validation above
        ' ensures at least one is checked.
        Dim preferenza As Integer
        If RadioButton1.Checked Then
            preferenza = 1
        End If
        If RadioButton2.Checked Then
            preferenza = 2
        End If
        If RadioButton3.Checked Then
            preferenza = 3
        End If
        lst = manager.giacenza_articoli_per_fondi(info, preferenza)

        'carico datagrid
        If Not IsNothing(lst) Then
            For num = 0 To lst.Count - 1
                dtgrid.Rows.Add(lst(num).fkfondo, lst(num).descrizione_fondo, lst(num).denominazione_anagrafica, lst(num).descrizione_articolo, lst(num).giacenza, lst(num).plafon_fondo, lst(num).giacenza_dopo)
                If lst(num).giacenza_dopo < 0 Then
                    ' Row index num lines up with the list index because the grid was cleared
                    ' before the loop and rows are added in list order.
                    dtgrid.Rows(num).DefaultCellStyle.BackColor = Color.Red
                End If
            Next
            lststampa = lst
            Me.Cursor = Cursors.Default

            'VERIFICA ECCEDENZE
            For num = 0 To lst.Count - 1
                If lst(num).giacenza_dopo < 0 Then
                    MsgBox("Attenzione rilevata giacenza negativa", MsgBoxStyle.Critical, "DrateZo")
                    Exit For
                End If
            Next

            lst = Nothing
        End If

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmbregistro_SelectedIndexChanged(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub btncercaprodotto_Click(sender As System.Object, e As System.EventArgs) Handles btncercaprodotto.Click
        Dim lst As view_lista_prodotti_sian = Nothing
        Try
            lst = New view_lista_prodotti_sian
            Dim info As New tabella_articoli
            Dim manager As New manager_tabella_articoli(stringa_di_connesione)

            If lst.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The product id is read from the first column of the dialog's current row.
                info.id_prodotto = CInt(lst.dtgrid.Item(0, lst.dtgrid.CurrentCell.RowIndex).Value)

                info = manager.dettagli_record(info)

                Me.info.fk_articolo = info.id_prodotto
                cmbprodotti.Text = info.descrizione

                If info.descrizione_cultivar <> "" Then
                    cmbprodotti.Text = cmbprodotti.Text & vbNewLine & info.descrizione_cultivar
                End If

                ' The flags are checked in order, so if several are true the last one wins; if
                ' none is true the current radio choice stays.
                If info.pred_acqua = True Then
                    RadioButton1.Checked = True
                    RadioButton2.Checked = False
                    RadioButton3.Checked = False
                End If
                If info.pred_dop = True Then
                    RadioButton1.Checked = False
                    RadioButton2.Checked = True
                    RadioButton3.Checked = False
                End If
                If info.pred_bio = True Then
                    RadioButton1.Checked = False
                    RadioButton2.Checked = False
                    RadioButton3.Checked = True
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        Finally
            ' The dialog is disposed on every path, including when loading the details throws.
            If lst IsNot Nothing Then lst.Dispose()
        End Try
    End Sub

    Private Sub ToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton1.Click
        stampa_riepilogo_fondi(lststampa)
    End Sub

End Class
