''' <summary>
''' Plain holder for a transport method. A new instance holds 0, Nothing and False until filled.
''' </summary>
Public Class model_trasporto

    Private pid As Integer
    ''' <summary>
    ''' Identificativo del Trasporto.
    ''' </summary>
    Public Property id_trasporto() As Integer
        Get
            Return pid
        End Get
        Set(ByVal value As Integer)
            pid = value
        End Set
    End Property

    Private pdesc As String
    ''' <summary>
    ''' Descrizione del trasporto.
    ''' </summary>
    Public Property descrizione_trasporto() As String
        Get
            Return pdesc
        End Get
        Set(ByVal value As String)
            pdesc = value
        End Set
    End Property

    ''' <summary>
    ''' This is a per-instance flag only. Several transport records may each be marked as the
    ''' default, because nothing here checks the others.
    ''' </summary>
    Private ppred As Boolean
    ''' <summary>
    ''' Indica se il trasporto è quello predefinito.
    ''' </summary>
    Public Property predfinito() As Boolean
        Get
            Return ppred
        End Get
        Set(ByVal value As Boolean)
            ppred = value
        End Set
    End Property

End Class
