''' <summary>
''' One sales price list (listino_vendite) and its markup percentage.
''' </summary>
Public Class model_listino_vendite

    Public Property descrizione_listino As String
    Public Property id_listino As Integer
    Public Property ricarico As Double

End Class
