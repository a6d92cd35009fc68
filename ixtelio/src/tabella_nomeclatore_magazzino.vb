''' <summary>
''' Carries the values of one record: ids, descriptions, codes and Boolean options, each held in a
''' private field and exposed through a read/write property. No property validates, converts or
''' links values. An id and its description, such as fktipodoc and descrizionetipodocumento, stay
''' consistent only if the caller sets both. No field is initialised, so until set integers read 0,
''' Booleans False and strings Nothing. Several property names differ from their backing fields,
''' which matters when tracing a value through the class.
''' </summary>
Public Class tabella_nomeclatore_magazzino

    ''' <summary>
    ''' pid backs id_nomeclatore and pdes backs descrizione; like every field here, neither has an
    ''' initializer.
    ''' </summary>
    Private pid As Integer
    Private pdes As String
    Private pcar As Boolean
    ''' <summary>
    ''' pidregcar and pdsregcar back fk_registro_carico and descrizione_registro_carico. The fields
    ''' just below pair the same way for scarico.
    ''' </summary>
    Private pidregcar As Integer
    Private pdsregcar As String
    Private pscar As Boolean
    Private pidregscar As Integer
    Private pdsregscar As String
    ''' <summary>
    ''' pcdsina backs codice_sian, while pcd backs codice; the two codes are separate strings with
    ''' no link between them.
    ''' </summary>
    Private pcdsina As String
    ''' <summary>
    ''' psian backs sian_carico and psians backs sian_scarico, so the shorter field name belongs to
    ''' the carico flag.
    ''' </summary>
    Private psian As Boolean
    Private psians As Boolean
    Private pcd As String
    Private pgnlotto As Boolean
    Private pconf As Boolean
    Private pdoc As Boolean
    Private pcrcsian As Boolean
    ''' <summary>
    ''' pfkartfl backs fk_articolo_destinazione, and its description is kept separately in
    ''' pdsartdest.
    ''' </summary>
    Private pfkartfl As Integer
    Private pdsartdest As String
    Private popzrec As Boolean
    Private popzlotti As Boolean
    Private popzprod As Boolean
    Private pant As String
    Private plav As Boolean
    Private pcercapercod As Boolean
    Private pvar As String
    Private pidop As Integer
    ''' <summary>
    ''' pnmdoc and pletdoc back numero_documento and lettera_doc; nothing here combines the letter
    ''' with the number.
    ''' </summary>
    Private pnmdoc As Integer
    Private pletdoc As String
    Private pgnacqu As Boolean
    Private pgnvend As Boolean
    Private pfktipodoc As Integer
    Private pdstipodoc As String

    ''' <summary>
    ''' Description half of the pair with fktipodoc; setting either one never changes the other.
    ''' </summary>
    Public Property descrizionetipodocumento() As String
        Get
            Return pdstipodoc
        End Get
        Set(value As String)
            pdstipodoc = value
        End Set
    End Property

    Public Property fktipodoc() As Integer
        Get
            Return pfktipodoc
        End Get
        Set(value As Integer)
            pfktipodoc = value
        End Set
    End Property

    ''' <summary>
    ''' genera_vendita and genera_acquisto are independent flags; nothing stops both from being True
    ''' at once.
    ''' </summary>
    Public Property genera_vendita() As Boolean
        Get
            Return pgnvend
        End Get
        Set(value As Boolean)
            pgnvend = value
        End Set
    End Property

    Public Property genera_acquisto() As Boolean
        Get
            Return pgnacqu
        End Get
        Set(value As Boolean)
            pgnacqu = value
        End Set
    End Property

    Public Property lettera_doc() As String
        Get
            Return pletdoc
        End Get
        Set(value As String)
            pletdoc = value
        End Set
    End Property

    Public Property numero_documento() As Integer
        Get
            Return pnmdoc
        End Get
        Set(value As Integer)
            pnmdoc = value
        End Set
    End Property

    Public Property id_operazione() As Integer
        Get
            Return pidop
        End Get
        Set(value As Integer)
            pidop = value
        End Set
    End Property

    Public Property varieta() As String
        Get
            Return pvar
        End Get
        Set(value As String)
            pvar = value
        End Set
    End Property

    Public Property cerca_percodice() As Boolean
        Get
            Return pcercapercod
        End Get
        Set(value As Boolean)
            pcercapercod = value
        End Set
    End Property

    Public Property lavorazioni() As Boolean
        Get
            Return plav
        End Get
        Set(value As Boolean)
            plav = value
        End Set
    End Property


    Public Property annotazioni() As String
        Get
            Return pant
        End Get
        Set(value As String)
            pant = value
        End Set
    End Property

    Public Property opz_prod() As Boolean
        Get
            Return popzprod
        End Get
        Set(value As Boolean)
            popzprod = value
        End Set
    End Property

    Public Property opz_lotti() As Boolean
        Get
            Return popzlotti
        End Get
        Set(value As Boolean)
            popzlotti = value
        End Set
    End Property

    Public Property opz_recipiente() As Boolean
        Get
            Return popzrec
        End Get
        Set(value As Boolean)
            popzrec = value
        End Set
    End Property

    Public Property descrizione_articolo_destinazione() As String
        Get
            Return pdsartdest
        End Get
        Set(value As String)
            pdsartdest = value
        End Set
    End Property

    Public Property fk_articolo_destinazione() As Integer
        Get
            Return pfkartfl
        End Get
        Set(value As Integer)
            pfkartfl = value
        End Set
    End Property

    Public Property cerca_sian() As Boolean
        Get
            Return pcrcsian
        End Get
        Set(value As Boolean)
            pcrcsian = value
        End Set
    End Property

    Public Property compila_documento() As Boolean
        Get
            Return pdoc
        End Get
        Set(value As Boolean)
            pdoc = value
        End Set
    End Property

    Public Property confezionamento() As Boolean
        Get
            Return pconf
        End Get
        Set(value As Boolean)
            pconf = value
        End Set
    End Property

    Public Property genera_lotto_di_entrata() As Boolean
        Get
            Return pgnlotto
        End Get
        Set(value As Boolean)
            pgnlotto = value
        End Set
    End Property

    Public Property codice() As String
        Get
            Return pcd
        End Get
        Set(value As String)
            pcd = value
        End Set
    End Property

    ''' <summary>
    ''' Returns psians, while sian_carico below returns psian; the two flags can be set
    ''' independently.
    ''' </summary>
    Public Property sian_scarico() As Boolean
        Get
            Return psians
        End Get
        Set(value As Boolean)
            psians = value
        End Set
    End Property

    Public Property sian_carico() As Boolean
        Get
            Return psian
        End Get
        Set(value As Boolean)
            psian = value
        End Set
    End Property

    Public Property codice_sian() As String
        Get
            Return pcdsina
        End Get
        Set(value As String)
            pcdsina = value
        End Set
    End Property

    Public Property descrizione_registro_scarico() As String
        Get
            Return pdsregscar
        End Get
        Set(value As String)
            pdsregscar = value
        End Set
    End Property

    Public Property descrizione_registro_carico() As String
        Get
            Return pdsregcar
        End Get
        Set(value As String)
            pdsregcar = value
        End Set
    End Property


    Public Property fk_registro_carico() As Integer
        Get
            Return pidregcar
        End Get
        Set(value As Integer)
            pidregcar = value
        End Set
    End Property


    Public Property fk_registro_scarico() As Integer
        Get
            Return pidregscar
        End Get
        Set(value As Integer)
            pidregscar = value
        End Set
    End Property

    Public Property scarico() As Boolean
        Get
            Return pscar
        End Get
        Set(value As Boolean)
            pscar = value
        End Set
    End Property

    Public Property carico() As Boolean
        Get
            Return pcar
        End Get
        Set(value As Boolean)
            pcar = value
        End Set
    End Property

    Public Property descrizione() As String
        Get
            Return pdes
        End Get
        Set(value As String)
            pdes = value
        End Set
    End Property

    ''' <summary>
    ''' The setter accepts any Integer, including 0, which is also what an instance whose id was
    ''' never set returns.
    ''' </summary>
    Public Property id_nomeclatore() As Integer
        Get
            Return pid
        End Get
        Set(value As Integer)
            pid = value
        End Set
    End Property
End Class
