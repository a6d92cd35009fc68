''' <summary>
''' Shows a list of cash-register entries (corrispettivi) for a chosen date range, with optional
''' payment-type and entry-type filters, and totals them. On load it fills the date boxes with the
''' current month and fills both combo boxes through database managers. When the user commits a
''' combo selection, the chosen id is written into the shared infcerca object. The filter button
''' passes those ids and the date texts to the corrispettivi manager. The grid rows then feed both
''' the totals label and the print button. Double-click or Enter in the grid closes the form with
''' OK.
''' </summary>
Public Class view_lista_corrispettivi
    ''' <summary>
    ''' Holds the current filter ids (fktipopag and fk_tipocorrispettivo); combo commits set them,
    ''' and a failed payment load resets fktipopag to 0.
    ''' </summary>
    Dim infcerca As New ixtelio.tabella_corrispettivi
    
    ''carica i tipi di pagamanti
    Private Sub carica_tipi_pagamenti()
        Try
            cmbpag.Items.Clear()
            Dim managerdb As New ixtelio.manager_tabella_tipi_pagamenti(stringa_di_connesione)
            Dim listadb As New List(Of ixtelio.tabella_tipi_pagamenti)
            listadb = managerdb.elenco_record()
            If Not IsNothing(listadb) Then
                cmbpag.DisplayMember = "descrizione_pagamento"
                ' A blank first item with value 0 lets the user clear the filter; items are
                ' anonymous objects, so DisplayMember must match the property name and handlers
                ' read .value late-bound.
                cmbpag.Items.Add(New With {.descrizione_pagamento = "", .value = 0})
                Dim c As Integer
                For c = 0 To listadb.Count - 1
                    cmbpag.Items.Add(New With {.descrizione_pagamento = listadb(c).descrizione_pagamento, .value = listadb(c).id_pagamento})
                Next
            Else
                infcerca.fktipopag = 0

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            cmbpag.Items.Clear()
            infcerca.fktipopag = 0
        End Try
    End Sub
    Private Sub carica_tipospese()
        Try
            cmbtipo.Items.Clear()
            Dim managerdb As New ixtelio.manager_tabella_tipo_corrispettivo(stringa_di_connesione)
            Dim listadb As New List(Of ixtelio.tabella_tipo_corrispettivo)
            listadb = managerdb.elenco_record()
            If Not IsNothing(listadb) Then
                cmbtipo.DisplayMember = "descrizione_corr"
                ' The record's descrizione is copied into a property named descrizione_corr so
                ' that it matches DisplayMember set just above.
                cmbtipo.Items.Add(New With {.descrizione_corr = "", .value = 0})
                Dim x As Integer
                For x = 0 To listadb.Count - 1
                    cmbtipo.Items.Add(New With {.descrizione_corr = listadb(x).descrizione, .value = listadb(x).id_tipocorrispettivo})
                Next
            Else
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            cmbtipo.Items.Clear()
        End Try
    End Sub

    Private Sub view_lista_corrispettivi_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim dt As DateTime = DateTime.Now
        dt = dt.AddMonths(1)
        ' DateSerial with day 0 gives the last day of the month before, so adding a month first
        ' gives the end of the current month, e.g. 15 March becomes 15 April, then day 0 of April
        ' gives 31 March.
        dt = DateSerial(dt.Year, dt.Month, 0)
        ' The month is not zero-padded, so month 3 produces "01/3/" followed by the year.
        txtdal.Text = "01/" & System.DateTime.Now.Month & "/" & System.DateTime.Now.Year
        txtal.Text = dt
        carica_tipi_pagamenti()
        carica_tipospese()
    End Sub

    Private Sub cmbpag_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbpag.SelectedIndexChanged

    End Sub

    Private Sub cmbpag_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbpag.SelectionChangeCommitted
        ' The value is the id stored when the list was filled; picking the blank item gives 0.
        infcerca.fktipopag = cmbpag.SelectedItem.value
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Try
            Dim a As New view_periodo

            a.Location = New Point(dtgrid.Width, txtdal.Top + 150)
            ' The dates are copied back only when the period dialog returns OK.
            If (a.ShowDialog = DialogResult.OK) Then
                txtdal.Text = a.txtdal.Text
                txtal.Text = a.txtal.Text
            End If
            a.Dispose()
            a = Nothing
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnfiltra_Click(sender As Object, e As EventArgs) Handles btnfiltra.Click
        Dim st As Double
        Dim st1 As Double
        Dim st2 As Double
        Dim st5 As Double
        Dim st6 As Double

        dtgrid.Rows.Clear()
        Dim manager As New ixtelio.manager_tabella_corrispettivi(stringa_di_connesione)
        Dim lista As New List(Of ixtelio.tabella_corrispettivi)
        lista = manager.elenco_record(txtdal.Text, txtal.Text, infcerca.fktipopag, infcerca.fk_tipocorrispettivo)
        If Not IsNothing(lista) Then
            Dim c As Integer
            For c = 0 To lista.Count - 1
                ' Column order matters, because the print handler reads columns 1 to 6 back by
                ' index.
                dtgrid.Rows.Add(lista(c).id, lista(c).data, lista(c).descrizione_tipo_corr, lista(c).entrate, lista(c).uscite, lista(c).importo, lista(c).descrizione_pagamento, lista(c).anno)

                st += lista(c).importo
                st1 += lista(c).entrate
                st2 += lista(c).uscite

            Next

            ' The gross total adds entrate and uscite and the net total subtracts them, e.g.
            ' entrate 100 and uscite 30 give 130 gross and 70 net; importo is summed separately
            ' into st.
            st5 = st1 + st2
            st6 = st1 - st2

            Label4.Text = "Corrispettivi= " + st.ToString("N2") + " Totale Lordo= " + st5.ToString("N2") + " Totale Netto= " + st6.ToString("N2")
        Else
            Label4.Text = ""
        End If
        lista = Nothing
        manager = Nothing
    End Sub

    Private Sub dtgrid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub

    Private Sub dtgrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
        ' Setting DialogResult closes the form when it was opened with ShowDialog.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub dtgrid_KeyDown(sender As Object, e As KeyEventArgs) Handles dtgrid.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Marking the key handled stops the grid from also moving to the next row.
            e.Handled = True

            Me.DialogResult = DialogResult.OK
        End If
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Dim lista1 As New List(Of ixtelio.tabella_corrispettivi)
        Dim infriga As ixtelio.tabella_corrispettivi
        Dim c As Integer
        ' The records are rebuilt from the grid rather than queried again, so the printout matches
        ' what is on screen; id and anno are not copied.
        For c = 0 To dtgrid.RowCount - 1

            infriga = New ixtelio.tabella_corrispettivi
            With infriga

                .data = dtgrid.Item(1, c).Value
                .descrizione_tipo_corr = dtgrid.Item(2, c).Value
                .entrate = dtgrid.Item(3, c).Value
                .uscite = dtgrid.Item(4, c).Value
                .importo = dtgrid.Item(5, c).Value
                .descrizione_pagamento = dtgrid.Item(6, c).Value

            End With
            lista1.Add(infriga)
            infriga = Nothing
        Next
        If lista1.Count > 0 Then
            ' The totals label text goes to the printout as is, and printing runs only when there
            ' is at least one row.
            stampa_corrispettivi(lista1, Label4.Text)
        End If
    End Sub

    Private Sub cmbtipo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbtipo.SelectedIndexChanged

    End Sub

    Private Sub cmbtipo_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbtipo.SelectionChangeCommitted
        ' This works like the payment combo: the stored id, or 0 for the blank item, becomes the
        ' entry-type filter.
        infcerca.fk_tipocorrispettivo = cmbtipo.SelectedItem.value
    End Sub
End Class
