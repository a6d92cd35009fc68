''' <summary>
''' Holds one address type as an Integer key and a description, the shape that
''' manager_tabella_tipo_indirizzo reads from and writes to the tipo_indirizzo table.
''' </summary>
Public Class tabella_tipo_indirizzo
    Private pid As Integer
    Private pden As String

    Public Property descrizione() As String
        Get
            Return pden
        End Get
        Set(ByVal value As String)
            pden = value
        End Set
    End Property
    Public Property id_tipoindirizzo() As Integer
        Get
            Return pid
        End Get
        Set(ByVal value As Integer)
            pid = value
        End Set
    End Property

End Class
