''' <summary>
''' Represents one extra address attached to a registry record: contact details, a country
''' description, an address type id with its description, a default flag and the owner's name in
''' soggetto. Every property is a plain wrapper around one field, so the object only carries values
''' between whatever loads it and whatever saves it. The description fields sit beside their ids
''' rather than being looked up from them.
''' </summary>
Public Class model_altriindirizzi
    Private pid As Integer
    Private pidanag As String
    Private pden As String
    Private pind As String
    Private pcap As String
    Private pcit As String
    Private pprov As String
    Private ptel As String
    Private pfax As String
    Private pemail As String
    Private pcell As String
    Private pref As String
    Private pann As String
    Private pidnaz As Integer
    Private pdsnaz As String
    ''' <summary>
    ''' Protected rather than Private, so a derived class can change the type id directly without
    ''' going through fk_idtipoindirizzo.
    ''' </summary>
    Protected pidtipoind As Integer
    Private pdstpind As String
    Private ppredind As Boolean
    ''' <summary>
    ''' Backs soggetto, a separate copy of the owning record's name, so renaming that record does
    ''' not update it here.
    ''' </summary>
    Private pdsang As String

    Public Property soggetto() As String
        Get
            Return pdsang
        End Get
        Set(ByVal value As String)
            pdsang = value
        End Set
    End Property

    ''' <summary>
    ''' Setting this True on one instance does not clear it on other addresses of the same owner;
    ''' keeping a single default is up to the caller.
    ''' </summary>
    Public Property predefinisci_indirizzo() As Boolean
        Get
            Return ppredind
        End Get
        Set(ByVal value As Boolean)
            ppredind = value
        End Set
    End Property

    Public Property descrizione_tipoindirizzo() As String
        Get
            Return pdstpind
        End Get
        Set(ByVal value As String)
            pdstpind = value
        End Set
    End Property

    ''' <summary>
    ''' The type id and descrizione_tipoindirizzo are independent fields: assigning a new id leaves
    ''' the description unchanged until it is set too.
    ''' </summary>
    Public Property fk_idtipoindirizzo() As Integer
        Get
            Return pidtipoind
        End Get
        Set(ByVal value As Integer)
            pidtipoind = value
        End Set
    End Property

    Public Property descrizione_nazione() As String
        Get
            Return pdsnaz
        End Get
        Set(ByVal value As String)
            pdsnaz = value
        End Set
    End Property

    Public Property annotazione() As String
        Get
            Return pann
        End Get
        Set(ByVal value As String)
            pann = value
        End Set
    End Property

    Public Property referente() As String
        Get
            Return pref
        End Get
        Set(ByVal value As String)
            pref = value
        End Set
    End Property

    Public Property cellulare() As String
        Get
            Return pcell
        End Get
        Set(ByVal value As String)
            pcell = value
        End Set
    End Property

    Public Property email() As String
        Get
            Return pemail
        End Get
        Set(ByVal value As String)
            pemail = value
        End Set
    End Property

    Public Property fax() As String
        Get
            Return pfax
        End Get
        Set(ByVal value As String)
            pfax = value
        End Set
    End Property

    Public Property telefono() As String
        Get
            Return ptel
        End Get
        Set(ByVal value As String)
            ptel = value
        End Set
    End Property

    ''' <summary>
    ''' prov, citta and cap are free text with no format or length check, so a postal code keeps any
    ''' leading zeros exactly as written.
    ''' </summary>
    Public Property prov() As String
        Get
            Return pprov
        End Get
        Set(ByVal value As String)
            pprov = value
        End Set
    End Property

    Public Property citta() As String
        Get
            Return pcit
        End Get
        Set(ByVal value As String)
            pcit = value
        End Set
    End Property

    Public Property cap() As String
        Get
            Return pcap
        End Get
        Set(ByVal value As String)
            pcap = value
        End Set
    End Property

    Public Property indirizzo() As String
        Get
            Return pind
        End Get
        Set(ByVal value As String)
            pind = value
        End Set
    End Property

    Public Property denominazione() As String
        Get
            Return pden
        End Get
        Set(ByVal value As String)
            pden = value
        End Set
    End Property

    Public Property fk_anagrafica() As Integer
        Get
            Return pidanag
        End Get
        Set(ByVal value As Integer)
            pidanag = value
        End Set
    End Property

    ''' <summary>
    ''' Identifies this address row; a fresh instance holds 0 until an id is assigned.
    ''' </summary>
    Public Property id_indirizzo_aggiuntivo() As Integer
        Get
            Return pid
        End Get
        Set(ByVal value As Integer)
            pid = value
        End Set
    End Property

End Class
