' Queries rows by code letter within a date range, shows them in a grid with total crates and
' quantity, and prints the last result. On load the range is preset to the current month, and the
' period dialog can replace it. The filter button runs the query and stores the list that the
' print button reads, so printing does nothing until a filter returns a list.
Imports ixtelio

Public Class view_riepilogo_frutti_pendeti
    ''' <summary>
    ''' Set by the filter handler and read by the print handler.
    ''' </summary>
    Dim lststampa As New List(Of tabella_righe_fondi)
    Private Sub btnfiltra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnfiltra.Click
        Dim intQTA As Double
        Dim intCasse As Double
        Dim rfondi As New tabella_righe_fondi
        Dim lst As New List(Of tabella_righe_fondi)
        Dim mnmrf As New manager_tabella_righe_fondi(stringa_di_connesione)
        rfondi.lettera = txtcodice.Text
        ' With an unparsable date the grid, totals and print list all stay as they were.
        If Not IsDate(txtdal.Text) OrElse Not IsDate(txtal.Text) Then Exit Sub
        lst = mnmrf.elenco_record_per_lettera(CDate(txtdal.Text), CDate(txtal.Text), rfondi)
        dtgrid2.Rows.Clear()
        ' The print list always follows the grid, so it is Nothing when the query returns Nothing.
        lststampa = lst
        If Not IsNothing(lst) Then
            For i As Integer = 0 To lst.Count - 1
                dtgrid2.Rows.Add(lst.Item(i).id_righe, lst.Item(i).codice_fondo, _
                                 lst.Item(i).data_documento, lst.Item(i).numero_documento, _
                                 lst.Item(i).lettera, lst.Item(i).casse, lst.Item(i).qta)
                intQTA = intQTA + lst.Item(i).qta
                intCasse = intCasse + lst.Item(i).casse
            Next
        End If
        ' Both totals start at zero, so an empty or Nothing result shows zeros.
        TextBox1.Text = "Totale casse= " & intCasse & " Totale Qtà= " & intQTA
    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        If Not IsNothing(lststampa) Then
            stampa_riepilogo_fondi(lststampa)
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Try

            Dim f As New view_periodo
            f.Location = New Point(dtgrid2.Width, txtdal.Top + 150)
            ' Dates are copied only on OK, and any exception from the dialog is ignored.
            If f.ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtdal.Text = f.txtdal.Text
                txtal.Text = f.txtal.Text
            End If
            f.Dispose()
            f = Nothing

        Catch ex As Exception

        End Try
    End Sub
    Private Sub view_riepilogo_frutti_pendeti_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim data As DateTime = DateTime.Now
        data = data.AddMonths(1)
        ' Day 0 of next month is the last day of this month: from 15 March, AddMonths gives April,
        ' and DateSerial(year, 4, 0) gives 31 March.
        data = DateSerial(data.Year, data.Month, 0)
        txtdal.Text = "01/" & DateTime.Now.Month & "/" & DateTime.Now.Year
        txtal.Text = CStr(data)

    End Sub
End Class
