''' <summary>
''' Plain holder for one cultivar. id_cultivar starts at 0 and descrizione_cultivar at Nothing until
''' assigned.
''' </summary>
Public Class model_tipologia

    Private pid As Integer
    ''' <summary>
    ''' Rappresenta l'id del cultivar.
    ''' </summary>
    Public Property id_cultivar() As Integer
        Get
            Return pid
        End Get
        Set(ByVal value As Integer)
            pid = value
        End Set
    End Property

    Private pdesc As String
    ''' <summary>
    ''' Rappresenta la descrizione del cultivar
    ''' </summary>
    Public Property descrizione_cultivar() As String
        Get
            Return pdesc
        End Get
        Set(ByVal value As String)
            pdesc = value
        End Set
    End Property

End Class
