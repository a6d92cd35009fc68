''' <summary>
''' Holds one corrispettivo entry in memory: an id, a year, a date, an amount, a payment-type key
''' with its description, a corrispettivo-type key with its description, and separate entrate and
''' uscite amounts. Each property only stores and returns its private field, with no validation or
''' derived values. For example, anno is not computed from data, and importo is not tied to entrate
''' or uscite. descrizione_pagamento is declared without a type, so it is an Object property, and
''' its value is converted to String when stored in its field, which requires Option Strict to be
''' off.
''' </summary>
Public Class tabella_corrispettivi

    Private pid As Integer
    Private panno As Integer
    Private pdata As Date
    Private pimp As Double
    Private pfktppag As Integer
    Private pdspag As String
    Private pfktpcorr As Integer
    Private pdstpcorr As String
    Private pent As Double
    Private pusc As Double

    Property uscite As Double
        Get
            Return pusc
        End Get
        Set(value As Double)
            pusc = value
        End Set
    End Property

    Property entrate As Double
        Get
            Return pent
        End Get
        Set(value As Double)
            pent = value
        End Set
    End Property

    Property descrizione_tipo_corr As String
        Get
            Return pdstpcorr
        End Get
        Set(value As String)
            pdstpcorr = value
        End Set
    End Property

    Property fk_tipocorrispettivo As Integer
        Get
            Return pfktpcorr
        End Get
        Set(value As Integer)
            pfktpcorr = value
        End Set
    End Property

    Property descrizione_pagamento
        Get
            Return pdspag
        End Get
        Set(value)
            pdspag = value
        End Set
    End Property

    Property fktipopag As Integer
        Get
            Return pfktppag
        End Get
        Set(value As Integer)
            pfktppag = value
        End Set
    End Property

    Property importo As Double
        Get
            Return pimp
        End Get
        Set(value As Double)
            pimp = value
        End Set
    End Property

    Property data As Date
        Get
            Return pdata
        End Get
        Set(value As Date)
            pdata = value
        End Set
    End Property

    Property anno As Integer
        Get
            Return panno
        End Get
        Set(value As Integer)
            panno = value
        End Set
    End Property

    Property id As Integer
        Get
            Return pid
        End Get
        Set(value As Integer)
            pid = value
        End Set
    End Property

End Class
