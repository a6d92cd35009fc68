''' <summary>
''' Plain holder for a unit of measure. The description field holds the unit's abbreviation, not a
''' full name.
''' </summary>
Public Class model_um

    Private pid As Integer
    ''' <summary>
    ''' Id dell'unità di misura.
    ''' </summary>
    Public Property id_um() As Integer
        Get
            Return pid
        End Get
        Set(ByVal value As Integer)
            pid = value
        End Set
    End Property

    Private pdesc As String
    ''' <summary>
    ''' Descrizione dell'unità di misura(L'abbreviazione).
    ''' </summary>
    Public Property descrizione_um() As String
        Get
            Return pdesc
        End Get
        Set(ByVal value As String)
            pdesc = value
        End Set
    End Property

    ''' <summary>
    ''' This is a per-instance flag only. The class does not ensure that just one unit of measure is
    ''' the default.
    ''' </summary>
    Private ppred As Boolean
    ''' <summary>
    ''' Indica se è l'unità di misura predefinita.
    ''' </summary>
    Public Property predefinito() As Boolean
        Get
            Return ppred
        End Get
        Set(ByVal value As Boolean)
            ppred = value
        End Set
    End Property

End Class
