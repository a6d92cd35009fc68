' Fills ComboBox1 with the installed printer names on load. Button1 sets DialogResult to OK, which
' closes the form when it is shown as a modal dialog.
Imports System.Drawing.Printing
Public Class view_lista_stampanti

    Private Sub view_lista_stampanti_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim prndoc As New PrintDocument
        Dim strprints As String
        For Each strprints In PrinterSettings.InstalledPrinters
            ComboBox1.Items.Add(strprints)
        Next strprints
    End Sub


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
End Class
