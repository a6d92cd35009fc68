''' <summary>
''' Holds two values, id_assegno (Integer) and numero_assegno (String), each a plain property over
''' its own private field with no validation.
''' </summary>
Public Class tabella_numero_assegni

    Private pid As Integer
    Private pnm As String

    Public Property numero_assegno() As String
        Get
            Return pnm
        End Get
        Set(ByVal value As String)
            pnm = value
        End Set
    End Property

    Public Property id_assegno() As Integer
        Get
            Return pid
        End Get
        Set(ByVal value As Integer)
            pid = value
        End Set
    End Property

End Class
