''' <summary>
''' Holds one processing line: id_linea and descrizione, the three yields resa_olio, resa_sansa and
''' resa_acqua, the predefinito flag and plafon_lavorazione. It also holds a foreign-key id paired
''' with a description for each of olio, tipologia, sansa, acqua and olive. Each property reads and
''' writes its own private field with no checks, so any value is stored as given, including Nothing
''' for the strings and negative numbers for the yields. Until set, numeric fields start at 0, the
''' flag at False and strings at Nothing.
''' </summary>
Public Class tabella_linea_lavorazione
    ''' <summary>
    ''' Backing field names differ from the properties: presa_olio backs resa_olio, ppred backs
    ''' predefinito, pplafon backs plafon_lavorazione, pfkol backs fk_olio and pfktip backs
    ''' fk_tipologia.
    ''' </summary>
    Private pid As Integer
    Private pds As String
    Private presa_olio As Double
    Private presa_sansa As Double
    Private presa_acqua As Double
    Private ppred As Boolean
    ''' <summary>
    ''' Each key field is paired with the description field after it: pfkol with pdsolio, pfktip
    ''' with pdstip, pfksansa with pdssansa, pfkacqua with pdsacqua, and pfkolive with pdsolive.
    ''' </summary>
    Private pfkol As Integer
    Private pdsolio As String
    Private pfktip As Integer
    Private pdstip As String
    Private pfksansa As Integer
    Private pdssansa As String
    Private pfkacqua As Integer
    Private pdsacqua As String
    Private pfkolive As Integer
    Private pdsolive As String
    Private pplafon As Double

    ''' <summary>
    ''' Accepts any Double, including zero and negative values, with no range check.
    ''' </summary>
    Property plafon_lavorazione() As Double
        Get
            Return pplafon
        End Get
        Set(ByVal value As Double)
            pplafon = value
        End Set
    End Property


    Property descrizione_olive() As String
        Get
            Return pdsolive
        End Get
        Set(ByVal value As String)
            pdsolive = value
        End Set
    End Property

    Property fkolive() As Integer
        Get
            Return pfkolive
        End Get
        Set(ByVal value As Integer)
            pfkolive = value
        End Set
    End Property

    Property descrizione_acqua() As String
        Get
            Return pdsacqua
        End Get
        Set(ByVal value As String)
            pdsacqua = value
        End Set
    End Property

    Property fkacqua() As Integer
        Get
            Return pfkacqua
        End Get
        Set(ByVal value As Integer)
            pfkacqua = value
        End Set
    End Property

    Property descrizione_sansa() As String
        Get
            Return pdssansa
        End Get
        Set(ByVal value As String)
            pdssansa = value
        End Set
    End Property

    Property fksansa() As Integer
        Get
            Return pfksansa
        End Get
        Set(ByVal value As Integer)
            pfksansa = value
        End Set
    End Property

    Property descrizione_tipologia() As String
        Get
            Return pdstip
        End Get
        Set(ByVal value As String)
            pdstip = value
        End Set
    End Property

    Property fk_tipologia() As Integer
        Get
            Return pfktip
        End Get
        Set(ByVal value As Integer)
            pfktip = value
        End Set
    End Property

    Property descrizione_olio() As String
        Get
            Return pdsolio
        End Get
        Set(ByVal value As String)
            pdsolio = value
        End Set
    End Property

    Property fk_olio() As Integer
        Get
            Return pfkol
        End Get
        Set(ByVal value As Integer)
            pfkol = value
        End Set
    End Property

    ''' <summary>
    ''' Stores the flag as given; nothing in this class keeps it unique across lines.
    ''' </summary>
    Property predefinito() As Boolean
        Get
            Return ppred
        End Get
        Set(ByVal value As Boolean)
            ppred = value
        End Set
    End Property

    Property resa_acqua() As Double
        Get
            Return presa_acqua
        End Get
        Set(ByVal value As Double)
            presa_acqua = value
        End Set
    End Property

    Property resa_sansa() As Double
        Get
            Return presa_sansa
        End Get
        Set(ByVal value As Double)
            presa_sansa = value
        End Set
    End Property

    Property resa_olio() As Double
        Get
            Return presa_olio
        End Get
        Set(ByVal value As Double)
            presa_olio = value
        End Set
    End Property


    Property descrizione() As String
        Get
            Return pds
        End Get
        Set(ByVal value As String)
            pds = value
        End Set
    End Property

    Property id_linea() As Integer
        Get
            Return pid
        End Get
        Set(ByVal value As Integer)
            pid = value
        End Set
    End Property
End Class
