Public Class view_superi_e_cali_merce
    Sub New(ByVal id_operazione As Integer, ByVal titolo As String)
        InitializeComponent()
        Me.Text = titolo
    End Sub
End Class
