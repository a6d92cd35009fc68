''' <summary>
''' One sub-packaging (sottoimballo) of a packaging type.
''' </summary>
Public Class model_sottoimballi

    Public Property descrizione_imballo As String
    Public Property descrizione_sotto_imballo As String
    Public Property fk_imballo As Integer
    Public Property id_sottoimballo As Integer
    Public Property peso_lordo As Double
    Public Property peso_netto As Double

End Class
