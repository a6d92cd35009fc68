''' <summary>
''' One movement register (registro_movimenti) and the goods it may hold.
''' </summary>
Public Class model_registro

    Public Property descrizione As String
    Public Property id_registro As Integer
    Public Property lotto_confezionamento As Boolean
    Public Property olive As Boolean
    Public Property predefinito As Boolean
    Public Property recipienti As Boolean
    Public Property sansa As Boolean
    Public Property um As String

End Class
