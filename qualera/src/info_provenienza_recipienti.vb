''' <summary>
''' Plain data holder with settable properties for id_magazzino, anno, operation date and number,
''' ciclo flag, lotto_carico and recipiente, and no behaviour of its own.
''' </summary>
Public Class info_provenienza_recipienti
    Public Property id_magazzino As Integer
    Public Property anno As Integer
    Public Property data_operazione As DateTime
    Public Property numero_operazione As String
    Public Property ciclo As Boolean
    Public Property lotto_carico As String
    Public Property recipiente As Integer
End Class
