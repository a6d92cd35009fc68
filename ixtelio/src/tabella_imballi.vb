''' <summary>
''' Holds the values of one packaging record as plain read-write properties, each backed by its own
''' private field with no validation or conversion. The class has no methods beyond these
''' properties, so it only carries values between its callers.
''' </summary>
Public Class tabella_imballi
    ''' <summary>
    ''' Backing fields start uninitialised: numbers read 0, flags read False and strings read
    ''' Nothing until their setter runs.
    ''' </summary>
    Private pid As Integer
    ''' <summary>
    ''' A Property without an access modifier is Public in a VB class; every property here stores
    ''' and returns its value unchanged.
    ''' </summary>
    Property id_imballo() As Integer
        Set(Value As Integer)
            pid = Value
        End Set
        Get
            Return pid
        End Get
    End Property

    Private pds As String
    Property descrizione_imballo() As String
        Set(Value As String)
            pds = Value
        End Set
        Get
            Return pds
        End Get
    End Property

    Private ppnt As Double
    Property peso_netto() As Double
        Set(Value As Double)
            ppnt = Value
        End Set
        Get
            Return ppnt
        End Get
    End Property

    Private pplrd As Double
    Property peso_lordo() As Double
        Set(Value As Double)
            pplrd = Value
        End Set
        Get
            Return pplrd
        End Get
    End Property

    Private ptara As Double
    Property tara() As Double
        Set(Value As Double)
            ptara = Value
        End Set
        Get
            Return ptara
        End Get
    End Property

    ''' <summary>
    ''' giacenza and giacenza_1 use separate backing fields, so setting one never changes the other.
    ''' </summary>
    Private pgc As Double
    Property giacenza() As Double
        Set(Value As Double)
            pgc = Value
        End Set
        Get
            Return pgc
        End Get
    End Property

    ''' <summary>
    ''' Carries a sub-packaging description alongside the packaging's own description; the two
    ''' strings are independent and neither setter fills the other.
    ''' </summary>
    Private pdsottimb As String
    Property descrizione_sotto_imballo() As String
        Set(Value As String)
            pdsottimb = Value
        End Set
        Get
            Return pdsottimb
        End Get
    End Property

    ''' <summary>
    ''' fk_iva, descrizione_iva and codice_iva are stored separately, so nothing keeps the
    ''' description or the code in step with the id.
    ''' </summary>
    Private pfkiva As Integer
    Property fk_iva() As Integer
        Set(Value As Integer)
            pfkiva = Value
        End Set
        Get
            Return pfkiva
        End Get
    End Property

    Private pdsiva As String
    Property descrizione_iva() As String
        Set(Value As String)
            pdsiva = Value
        End Set
        Get
            Return pdsiva
        End Get
    End Property

    ''' <summary>
    ''' scorta_minima and abilita_sottoscorta are plain stored values; no property here compares
    ''' them with giacenza.
    ''' </summary>
    Private pscorta As Double
    Property scorta_minima() As Double
        Set(Value As Double)
            pscorta = Value
        End Set
        Get
            Return pscorta
        End Get
    End Property

    Private pum As String
    Property um() As String
        Set(Value As String)
            pum = Value
        End Set
        Get
            Return pum
        End Get
    End Property

    Private pcdiva As String
    Property codice_iva() As String
        Set(Value As String)
            pcdiva = Value
        End Set
        Get
            Return pcdiva
        End Get
    End Property

    Private pabilstsc As Boolean
    Property abilita_sottoscorta() As Boolean
        Set(Value As Boolean)
            pabilstsc = Value
        End Set
        Get
            Return pabilstsc
        End Get
    End Property

    ''' <summary>
    ''' fk_fornitore and descrizione_fornitore are likewise independent values.
    ''' </summary>
    Private pidforn As Integer
    Property fk_fornitore() As Integer
        Set(Value As Integer)
            pidforn = Value
        End Set
        Get
            Return pidforn
        End Get
    End Property

    Private pdsforn As String
    Property descrizione_fornitore() As String
        Set(Value As String)
            pdsforn = Value
        End Set
        Get
            Return pdsforn
        End Get
    End Property

    Private pcdlt As String
    Property codice_lotto() As String
        Set(Value As String)
            pcdlt = Value
        End Set
        Get
            Return pcdlt
        End Get
    End Property

    Private pbliv As Boolean
    Property blocca_aliquota() As Boolean
        Set(Value As Boolean)
            pbliv = Value
        End Set
        Get
            Return pbliv
        End Get
    End Property

    Private pgc1 As Double
    Property giacenza_1() As Double
        Set(Value As Double)
            pgc1 = Value
        End Set
        Get
            Return pgc1
        End Get
    End Property

End Class
