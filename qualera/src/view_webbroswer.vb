' Opens the portal login page in an embedded browser and loads the credentials of company record 1
' when the form loads. On a later timer tick it writes them into the page's ID and PIN fields and
' clicks the submit element.
Imports ixtelio

Public Class view_webbroswer
    Dim infaz As New tabella_azienda
    Private Sub view_webbroswer_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Font = New Font(Me.Font.FontFamily, My.Settings.dimensione_font)
        Dim ulx As New UriBuilder("http://pre-esercizio.sian.it/SSLicqrfportaleolio/start.do ")

        WebBrowser1.Navigate("https://www.sian.it/SSLicqrfportaleolio/start.do")

        Dim c As New manager_tabella_azienda(stringa_di_connesione)
        ' Only the key is set before the lookup; the returned record replaces infaz.
        infaz.id_azienda = 1
        infaz = c.dettagli_record(infaz)

    End Sub

    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick

        Try

            WebBrowser1.Document.GetElementById("idFiscale").SetAttribute("value", infaz.usersian)
            WebBrowser1.Document.GetElementById("Pin").SetAttribute("value", infaz.passwordsian)
            WebBrowser1.Document.GetElementById("desiredTarget").InvokeMember("click")
            Timer1.Enabled = False

        Catch ex As Exception

        End Try

        ' If any element is missing, the catch swallows the error and the timer still stops here,
        ' so autofill is tried just once.
        Timer1.Enabled = False

    End Sub
End Class
