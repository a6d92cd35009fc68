''' <summary>
''' One resource (risorsa).
''' </summary>
Public Class model_risorsa

    Public Property descrizionerisorsa As String
    Public Property idrisorsa As Integer

End Class
