''' <summary>
''' Holds one pedane row in memory: id, description and default flag, each kept in a private field
''' behind a plain get/set property with no checks; manager_tabella_pedane fills and reads it.
''' </summary>
Public Class tabella_pedane
    Private pid As Integer
    Private pds As String
    Private ppred As Boolean

    Public Property predefinito() As Boolean
        Get
            Return ppred
        End Get
        Set(ByVal value As Boolean)
            ppred = value
        End Set
    End Property

    Public Property descrizione() As String
        Get
            Return pds
        End Get
        Set(ByVal value As String)
            pds = value
        End Set
    End Property

    Public Property id() As Integer
        Get
            Return pid
        End Get
        Set(ByVal value As Integer)
            pid = value
        End Set
    End Property
End Class
