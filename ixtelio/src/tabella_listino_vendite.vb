''' <summary>
''' Carries one sales price list row. id_listino identifies it and descrizione_listino describes it.
''' ricarico is the markup percentage that manager_tabella_listinovendite turns into the multiplier
''' (100 + ricarico) / 100. prezzo_vendita is a separate price value. Properties store values
''' unchecked.
''' </summary>
Public Class tabella_listino_vendite
    Private pid As Integer
    Private pden As String
    Private pric As Double
    Private ppz As Double

    Property prezzo_vendita() As Double
        Get
            Return ppz
        End Get
        Set(ByVal value As Double)
            ppz = value
        End Set
    End Property

    Property ricarico() As Double
        Get
            Return pric
        End Get
        Set(ByVal value As Double)
            pric = value
        End Set
    End Property


    Property descrizione_listino() As String
        Get
            Return pden
        End Get
        Set(ByVal value As String)
            pden = value
        End Set
    End Property

    Property id_listino() As Integer
        Get
            Return pid
        End Get
        Set(ByVal value As Integer)
            pid = value
        End Set
    End Property
End Class
