''' <summary>
''' One address type (tipo_indirizzo).
''' </summary>
Public Class model_tipoindirizzo

    Public Property descrizione As String
    Public Property id_tipoindirizzo As Integer

End Class
