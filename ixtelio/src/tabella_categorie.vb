''' <summary>
''' Holds one category row, an integer id and its description, which manager_tabella_categorie fills
''' from and writes to the database.
''' </summary>
Public Class tabella_categorie
    Private pid As Integer
    Private pdesc As String

    Public Property descrizione_categoria() As String
        Get
            Return pdesc
        End Get
        Set(ByVal value As String)
            pdesc = value
        End Set
    End Property

    Public Property id_categoria() As Integer
        Get
            Return pid
        End Get
        Set(ByVal value As Integer)
            pid = value
        End Set
    End Property
End Class
