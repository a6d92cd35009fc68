''' <summary>
''' One warehouse (magazzini).
''' </summary>
Public Class model_magazzini

    Public Property denominazione As String
    ''' <summary>
    ''' disattiva and predefinito stay False unless set.
    ''' </summary>
    Public Property disattiva As Boolean
    Public Property id_magazzino As Integer
    Public Property id_sian As String
    Public Property predefinito As Boolean

End Class
