''' <summary>
''' Holds one primanota entry in memory: the key pair id_primanota and anno, the bank id, the date,
''' the description and the dare and avere amounts, plus the bank name that only the reading methods
''' fill from the joined banca table.
''' </summary>
Public Class tabella_prima_nota
    Private pid As Integer
    Private panno As Integer
    Private pdata As Date

    Private pfkbanca As Integer
    Private pdsbanca As String
    Private pds As String
    Private pdare As Double
    Private pavere As Double
    Public Property descrizione As String
        Get
            Return pds
        End Get
        Set(ByVal value As String)
            pds = value
        End Set
    End Property

    Public Property data As Date
        Get
            Return pdata
        End Get
        Set(ByVal value As Date)
            pdata = value
        End Set
    End Property
    Public Property avere As Double
        Get
            Return pavere
        End Get
        Set(ByVal value As Double)
            pavere = value
        End Set
    End Property
    Public Property dare As Double
        Get
            Return pdare
        End Get
        Set(ByVal value As Double)
            pdare = value
        End Set
    End Property
    ''' <summary>
    ''' Filled only by elenco_record and dettagli_record; inserts and updates ignore it, and a
    ''' missing bank gives an empty string.
    ''' </summary>
    Public Property denominazione_banca As String
        Get
            Return pdsbanca
        End Get
        Set(ByVal value As String)
            pdsbanca = value
        End Set
    End Property
    ''' <summary>
    ''' A value of 0 or below means no bank filter when the object is passed to elenco_record.
    ''' </summary>
    Public Property fkbanca As Integer
        Get
            Return pfkbanca
        End Get
        Set(ByVal value As Integer)
            pfkbanca = value
        End Set
    End Property
    Public Property anno As Integer
        Get
            Return panno
        End Get
        Set(ByVal value As Integer)
            panno = value
        End Set
    End Property

    Public Property id_primanota As Integer
        Get
            Return pid
        End Get
        Set(ByVal value As Integer)
            pid = value
        End Set
    End Property
End Class
