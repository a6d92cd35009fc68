''' <summary>
''' Holds five values behind read/write properties: id, anno and numero as Integers, tabella as a
''' String and contatore_per_anno as a Boolean. Each property only stores and returns its private
''' field, with no checks, so negatives or Nothing are kept as given. A new instance starts with
''' zeros, False and Nothing.
''' </summary>
Public Class tabella_indici
    Private pid As Integer
    Private panno As Integer
    Private ptabella As String
    Private pnm As Integer
    Private pcontperanno As Boolean
    Public Sub New()

    End Sub

#Region "PROPRIETA'"

    Public Property contatore_per_anno() As Boolean
        Get
            Return pcontperanno
        End Get
        Set(ByVal value As Boolean)
            pcontperanno = value
        End Set
    End Property

    Public Property numero() As Integer
        Get
            Return pnm
        End Get
        Set(ByVal value As Integer)
            pnm = value
        End Set
    End Property

    Public Property tabella() As String
        Get
            Return ptabella
        End Get
        Set(ByVal value As String)
            ptabella = value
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
    Public Property anno() As Integer
        Get
            Return panno
        End Get
        Set(ByVal value As Integer)
            panno = value
        End Set
    End Property
#End Region

End Class
