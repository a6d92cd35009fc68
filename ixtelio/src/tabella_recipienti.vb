' Defines a data holder for a recipiente record whose properties are plain get and set pairs over
' private fields, with no validation, conversion or logic between them. Identifiers and foreign
' keys are Integer, and quantities such as capacita, giacenza and disponibilità are Double. Flags
' are Boolean; three dates are typed Object, while data_registrazione is a DateTime. Defaults
' follow the field types: 0 for numbers, False for flags and Nothing for strings and Object dates.
Imports System

''' <summary>
''' A new instance starts with data_registrazione at DateTime.MinValue rather than an empty value,
''' because DateTime is a value type. Code that must detect an unset registration date has to
''' compare against that value.
''' </summary>
Public Class tabella_recipienti

    Private pid As Integer
    Public Property id_recipiente() As Integer
        Get
            Return pid
        End Get
        Set(ByVal value As Integer)
            pid = value
        End Set
    End Property

    Private pdtreg As DateTime
    Public Property data_registrazione() As DateTime
        Get
            Return pdtreg
        End Get
        Set(ByVal value As DateTime)
            pdtreg = value
        End Set
    End Property

    Private pfkmag As Integer
    ''' <summary>
    ''' The key and denominazione_magazzino are stored separately; assigning one never updates the
    ''' other.
    ''' </summary>
    Public Property fk_magazzino() As Integer
        Get
            Return pfkmag
        End Get
        Set(ByVal value As Integer)
            pfkmag = value
        End Set
    End Property

    Private pdsmag As String
    Public Property denominazione_magazzino() As String
        Get
            Return pdsmag
        End Get
        Set(ByVal value As String)
            pdsmag = value
        End Set
    End Property

    Private pcod As String
    Public Property codice_recipiente() As String
        Get
            Return pcod
        End Get
        Set(ByVal value As String)
            pcod = value
        End Set
    End Property

    Private pcap As Double
    ''' <summary>
    ''' Stored exactly as given; zero or negative capacities are not rejected.
    ''' </summary>
    Public Property capacita() As Double
        Get
            Return pcap
        End Get
        Set(ByVal value As Double)
            pcap = value
        End Set
    End Property

    Private paff As Boolean
    Public Property affitto() As Boolean
        Get
            Return paff
        End Get
        Set(ByVal value As Boolean)
            paff = value
        End Set
    End Property

    Private pcfloc As String
    ''' <summary>
    ''' Free text with no format or length check.
    ''' </summary>
    Public Property codfisc_locatore() As String
        Get
            Return pcfloc
        End Get
        Set(ByVal value As String)
            pcfloc = value
        End Set
    End Property

    Private pdtfct As Object
    ''' <summary>
    ''' Typed Object so it can carry a DateTime, Nothing or DBNull. Readers must test the value
    ''' before using it as a date, for example with IsDate.
    ''' </summary>
    Public Property data_fine_contratto() As Object
        Get
            Return pdtfct
        End Get
        Set(ByVal value As Object)
            pdtfct = value
        End Set
    End Property

    Private pespsian As Boolean
    Public Property esporta_sian() As Boolean
        Get
            Return pespsian
        End Get
        Set(ByVal value As Boolean)
            pespsian = value
        End Set
    End Property

    Private pidreg As Integer
    ''' <summary>
    ''' Paired with descrizione_registro only by convention; each is set independently.
    ''' </summary>
    Public Property fkregistro() As Integer
        Get
            Return pidreg
        End Get
        Set(ByVal value As Integer)
            pidreg = value
        End Set
    End Property

    Private pdsreg As String
    Public Property descrizione_registro() As String
        Get
            Return pdsreg
        End Get
        Set(ByVal value As String)
            pdsreg = value
        End Set
    End Property

    Private pidart As Integer
    ''' <summary>
    ''' As with the other key and description pairs, fk_articolo and descrizione_articolo do not
    ''' update each other.
    ''' </summary>
    Public Property fk_articolo() As Integer
        Get
            Return pidart
        End Get
        Set(ByVal value As Integer)
            pidart = value
        End Set
    End Property

    Private pdsart As String
    Public Property descrizione_articolo() As String
        Get
            Return pdsart
        End Get
        Set(ByVal value As String)
            pdsart = value
        End Set
    End Property

    Private pant As String
    ''' <summary>
    ''' Kept as text, so no numeric or range check applies.
    ''' </summary>
    Public Property annata() As String
        Get
            Return pant
        End Get
        Set(ByVal value As String)
            pant = value
        End Set
    End Property

    Private pgc As Double
    ''' <summary>
    ''' Independent of capacita and disponibilità; nothing here computes one from another.
    ''' </summary>
    Public Property giacenza() As Double
        Get
            Return pgc
        End Get
        Set(ByVal value As Double)
            pgc = value
        End Set
    End Property

    Private pblocca As Boolean
    Public Property blocca() As Boolean
        Get
            Return pblocca
        End Get
        Set(ByVal value As Boolean)
            pblocca = value
        End Set
    End Property

    Private pdatagc As Object
    ''' <summary>
    ''' Typed Object for the same reason as data_fine_contratto: Nothing, DBNull and a date are all
    ''' possible.
    ''' </summary>
    Public Property data_giacenza() As Object
        Get
            Return pdatagc
        End Get
        Set(ByVal value As Object)
            pdatagc = value
        End Set
    End Property

    Private perr As String
    ''' <summary>
    ''' Plain text with no fixed set of values enforced.
    ''' </summary>
    Public Property tipo_errore() As String
        Get
            Return perr
        End Get
        Set(ByVal value As String)
            perr = value
        End Set
    End Property

    Private pdisp As Double
    ''' <summary>
    ''' The identifier contains an accented letter, which is legal in Visual Basic, and callers must
    ''' use that exact spelling.
    ''' </summary>
    Public Property disponibilità() As Double
        Get
            Return pdisp
        End Get
        Set(ByVal value As Double)
            pdisp = value
        End Set
    End Property

    Private pdscult As String

    Private pdstip As String
    Public Property descrizione_cultivar() As String
        Get
            Return pdstip
        End Get
        Set(ByVal value As String)
            pdstip = value
        End Set
    End Property

    Private ppos As Integer
    ''' <summary>
    ''' Defaults to 0 when never assigned.
    ''' </summary>
    Public Property posizione() As Integer
        Get
            Return ppos
        End Get
        Set(ByVal value As Integer)
            ppos = value
        End Set
    End Property

    Private pum As String
    Public Property um() As String
        Get
            Return pum
        End Get
        Set(ByVal value As String)
            pum = value
        End Set
    End Property

    Private pctsian As Integer
    Public Property fk_categoria_sian() As Integer
        Get
            Return pctsian
        End Get
        Set(ByVal value As Integer)
            pctsian = value
        End Set
    End Property

    Private porsian As Integer
    Public Property fk_origine_sian() As Integer
        Get
            Return porsian
        End Get
        Set(ByVal value As Integer)
            porsian = value
        End Set
    End Property

    Private porspsian As String
    Public Property origine_specifica() As String
        Get
            Return porspsian
        End Get
        Set(ByVal value As String)
            porspsian = value
        End Set
    End Property

    Private pef As Boolean
    Public Property estratto_a_freddo() As Boolean
        Get
            Return pef
        End Get
        Set(ByVal value As Boolean)
            pef = value
        End Set
    End Property

    Private ppp As Boolean
    Public Property prima_spremitura() As Boolean
        Get
            Return ppp
        End Get
        Set(ByVal value As Boolean)
            ppp = value
        End Set
    End Property

    Private pbio As Boolean
    Public Property biologico() As Boolean
        Get
            Return pbio
        End Get
        Set(ByVal value As Boolean)
            pbio = value
        End Set
    End Property

    Private pct As Boolean
    Public Property conto_terzi() As Boolean
        Get
            Return pct
        End Get
        Set(ByVal value As Boolean)
            pct = value
        End Set
    End Property

    Private pincnv As Boolean
    Public Property in_conversione() As Boolean
        Get
            Return pincnv
        End Get
        Set(ByVal value As Boolean)
            pincnv = value
        End Set
    End Property

    Private plav As Boolean
    Public Property lavorazione() As Boolean
        Get
            Return plav
        End Get
        Set(ByVal value As Boolean)
            plav = value
        End Set
    End Property

    Private pcult As Integer
    Public Property fk_cultivar() As Integer
        Get
            Return pcult
        End Get
        Set(ByVal value As Integer)
            pcult = value
        End Set
    End Property

    Private pidltrec As String
    ''' <summary>
    ''' Unlike the other id-like properties this one is a String, so it defaults to Nothing instead
    ''' of 0.
    ''' </summary>
    Public Property idlottorec() As String
        Get
            Return pidltrec
        End Get
        Set(ByVal value As String)
            pidltrec = value
        End Set
    End Property

    Private pnascrec As Boolean
    Public Property nascondi_recipiente() As Boolean
        Get
            Return pnascrec
        End Get
        Set(ByVal value As Boolean)
            pnascrec = value
        End Set
    End Property

    Private psuggelotto As Boolean
    Public Property suggerisci_ultimo_lotto() As Boolean
        Get
            Return psuggelotto
        End Get
        Set(ByVal value As Boolean)
            psuggelotto = value
        End Set
    End Property

    Private pdtuop As Object
    ''' <summary>
    ''' Like the other Object dates, Nothing means never assigned, while a database read may leave
    ''' DBNull here.
    ''' </summary>
    Public Property data_ultima_operazione() As Object
        Get
            Return pdtuop
        End Get
        Set(ByVal value As Object)
            pdtuop = value
        End Set
    End Property
End Class
