''' <summary>
''' Plain holder for a pallet type. A new instance holds 0, Nothing and False until the fields are
''' set.
''' </summary>
Public Class model_tipopedane

    Private pid As Integer
    ''' <summary>
    ''' Rappresneta l'id del tipo di pedane.
    ''' </summary>
    Public Property id() As Integer
        Get
            Return pid
        End Get
        Set(ByVal value As Integer)
            pid = value
        End Set
    End Property

    Private pds As String
    ''' <summary>
    ''' Rappresenta la descrizione del tipo di pedane.
    ''' </summary>
    Public Property descrizione() As String
        Get
            Return pds
        End Get
        Set(ByVal value As String)
            pds = value
        End Set
    End Property

    ''' <summary>
    ''' This is a per-instance flag only. Nothing here stops several pallet types from being marked
    ''' as the default at once.
    ''' </summary>
    Private ppred As Boolean
    ''' <summary>
    ''' Indica se il tipo di pedana è quello predefinito.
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
