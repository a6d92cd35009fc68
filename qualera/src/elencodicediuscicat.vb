''' <summary>
''' Elenco dei codici di uscita per i trasferimenti: chi apre la finestra riempie ListBox1 e
''' legge ListBox1.Text se il risultato è OK.
''' </summary>
Public Class elencodicediuscicat

    Private Sub conferma()
        If ListBox1.SelectedIndex < 0 Then Exit Sub
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub ListBox1_DoubleClick(sender As Object, e As EventArgs) Handles ListBox1.DoubleClick
        conferma()
    End Sub

    Private Sub ListBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles ListBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            conferma()
        End If
    End Sub

    Private Sub btnok_Click(sender As Object, e As EventArgs) Handles btnok.Click
        conferma()
    End Sub
End Class
