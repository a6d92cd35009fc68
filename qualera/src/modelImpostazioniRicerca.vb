''' <summary>
''' One saved search setting: date range (dal, al as text) and the folder searched.
''' </summary>
Public Class modelImpostazioniRicerca

    Public Property al As String
    Public Property dal As String
    Public Property id As Integer
    Public Property path As String

End Class
