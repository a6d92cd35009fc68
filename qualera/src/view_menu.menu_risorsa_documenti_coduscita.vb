' Click handlers on the main menu form open other windows. The resource and documents items scan
' the application's open forms for a window of the target type. If one exists, it is set back to
' normal size, brought to the front and the handler returns; only when none is found is a new
' instance created and shown, so these items never open a second copy. The exit-code item shows
' Form1's default instance.
Partial Public Class view_menu
    Inherits System.Windows.Forms.Form

    Private Sub tlsrisorsa_Click(sender As System.Object, e As System.EventArgs) Handles tlsrisorsa.Click
        For Each frm As Form In My.Application.OpenForms
            If TypeOf frm Is view_risorsa Then
                frm.WindowState = FormWindowState.Normal
                frm.BringToFront()
                Exit Sub
            End If

        Next

        Dim p As New view_risorsa
        p.Show()
    End Sub

    Private Sub DocumentiToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DocumentiToolStripMenuItem.Click
        For Each frm As Form In My.Application.OpenForms
            If TypeOf frm Is viewlistadocumenti_contotali Then
                frm.WindowState = FormWindowState.Normal
                frm.BringToFront()
                Exit Sub
            End If

        Next

        Dim p As New viewlistadocumenti_contotali
        p.Show()
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub tlscoduscita_Click(sender As System.Object, e As System.EventArgs) Handles tlscoduscita.Click

        Form1.Show()

    End Sub
End Class
