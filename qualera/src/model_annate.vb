''' <summary>
''' Holds one annata entry as a numeric id and a description, both plain fields with no validation;
''' the id stays 0 until assigned.
''' </summary>
Public Class model_annate
    Private pid As Integer
    Private pdsan As String

    Public Property id_annata() As Integer
        Get
            Return pid
        End Get
        Set(ByVal value As Integer)
            pid = value
        End Set
    End Property

    Public Property descrizione_annata() As String
        Get
            Return pdsan
        End Get
        Set(ByVal value As String)
            pdsan = value
        End Set
    End Property
End Class
