''' <summary>
''' Holds one aroma entry as a numeric id and a description, stored and returned unchanged; the id
''' reads 0 until assigned.
''' </summary>
Public Class model_aromi
    Private pid As Integer
    Private pdesc As String

    Public Property descrizione_aroma() As String
        Get
            Return pdesc
        End Get
        Set(ByVal value As String)
            pdesc = value
        End Set
    End Property

    Public Property id_aroma() As Integer
        Get
            Return pid
        End Get
        Set(ByVal value As Integer)
            pid = value
        End Set
    End Property
End Class
