''' <summary>
''' Scelta di una data: chi la apre con ShowDialog legge dataselezionata (gg/mm/aaaa) se il
''' risultato è OK.
''' </summary>
Public Class view_calendario

    Public dataselezionata As String

    Private Sub conferma_data()
        dataselezionata = MonthCalendar1.SelectionStart.ToString("dd/MM/yyyy")
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub view_calendario_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        MonthCalendar1.SetDate(Today)
    End Sub

    Private Sub MonthCalendar1_DateSelected(sender As Object, e As DateRangeEventArgs) Handles MonthCalendar1.DateSelected
        conferma_data()
    End Sub

    Private Sub btnok_Click(sender As Object, e As EventArgs) Handles btnok.Click
        conferma_data()
    End Sub
End Class
