''' <summary>
''' One size range (scalarino).
''' </summary>
Public Class model_scalarino

    Public Property id As Integer
    Public Property scalarino As String

End Class
