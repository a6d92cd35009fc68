''' <summary>
''' Access to the e-invoicing portal (viewmenu ▸ Fatture passive SDI ▸ Accesso al portale Sdi), in
''' the way view_webbroswer gives access to the SIAN portal: a browser on the portal of the
''' service that managerSDI talks to, where the company signs in with its e-invoice user.
''' </summary>
Public Class viewFatturepassiveSdi

    Private Const indirizzo_portale As String = "https://fatturazioneelettronica.aruba.it/"

    Private Sub viewFatturepassiveSdi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Font = New Font(Me.Font.FontFamily, My.Settings.dimensione_font)
        WebBrowser1.Navigate(indirizzo_portale)
    End Sub

    Private Sub tlsindietro_Click(sender As Object, e As EventArgs) Handles tlsindietro.Click
        If WebBrowser1.CanGoBack Then WebBrowser1.GoBack()
    End Sub

    Private Sub tlsaggiorna_Click(sender As Object, e As EventArgs) Handles tlsaggiorna.Click
        WebBrowser1.Refresh()
    End Sub

    Private Sub tlsportale_Click(sender As Object, e As EventArgs) Handles tlsportale.Click
        WebBrowser1.Navigate(indirizzo_portale)
    End Sub
End Class
