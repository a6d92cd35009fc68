''' <summary>
''' Holds the values of one lot as plain properties with no logic of their own: identifiers and
''' foreign keys, descriptions, quantities, dates and a set of Boolean flags. Each explicit property
''' only reads or writes its own private backing field, while visualizza_magazzino and peranno are
''' auto-properties with compiler-generated storage. Four dates are typed Object so they can hold
''' Nothing or a database null as well as a Date, whereas data_creazione is a Date and always holds
''' a value. numero_operazione is exposed as a String but stored in an Integer field, so its value
''' is converted on every get and set.
''' </summary>
Public Class tabella_lotti
    ''' <summary>
    ''' Integer fields start at 0 on a new object, so an unset foreign key reads as 0 rather than as
    ''' absent.
    ''' </summary>
    Private pid, pidlt, panno, pnop, pfkimb, pfkfon, pfkmag, pfkreg, pfkfondipend, pfkrec, pidart, pidforn, pcult, pfkctsian, porsian As Integer
    ''' <summary>
    ''' String fields start as Nothing, not as an empty string, so code calling methods on them must
    ''' allow for that.
    ''' </summary>
    Private pcod, pdsart, pdsforn, pant, perr, pdscult, ppart, pdsfon, poriginespecifica, pnt, pndoc, pdsimb, pum, pcodlottet, pdsrec, pbarcodeart, pdsmag As String
    ''' <summary>
    ''' A Date value type starts at Date.MinValue; in VB, comparing it with Nothing is True exactly
    ''' for that value.
    ''' </summary>
    Private pdatac As Date
    ''' <summary>
    ''' Typed Object so each can hold a Date, Nothing or DBNull.Value; code reading them must check
    ''' which before converting.
    ''' </summary>
    Private pdtscad, pdtuop, pdatagc, pdtdoc As Object
    ''' <summary>
    ''' Quantities are Double, so fractional amounts are kept; all three start at 0.
    ''' </summary>
    Private pimp, pgiac, pconf As Double
    ''' <summary>
    ''' Every flag starts as False until set.
    ''' </summary>
    Private pblocca, psgr, psimb, pattiva_gc, plav, pincnv, pctrzi, pbio, pprspr, pestrf, pcrprcf, pltinfz, pcaricaperimb, plottinonass, pcollpim As Boolean
    ''' <summary>
    ''' Auto-implemented properties with hidden backing fields; they also start as False.
    ''' </summary>
    Public Property visualizza_magazzino As Boolean
    Public Property peranno As Boolean

    Public Property colliperimballo() As Boolean
        Get
            Return pcollpim
        End Get
        Set(ByVal value As Boolean)
            pcollpim = value
        End Set
    End Property
    Public Property carica_lotti_non_associati() As Boolean
        Get
            Return plottinonass
        End Get
        Set(ByVal value As Boolean)
            plottinonass = value
        End Set
    End Property
    Public Property carica_per_imballi_generali() As Boolean
        Get
            Return pcaricaperimb
        End Get
        Set(ByVal value As Boolean)
            pcaricaperimb = value
        End Set
    End Property
    Public Property lotti_inferiori_zero() As Boolean
        Get
            Return pltinfz
        End Get
        Set(ByVal value As Boolean)
            pltinfz = value
        End Set
    End Property
    Public Property carica_per_confezioni() As Boolean
        Get
            Return pcrprcf
        End Get
        Set(ByVal value As Boolean)
            pcrprcf = value
        End Set
    End Property
    Public Property confezioni() As Double
        Get
            Return pconf
        End Get
        Set(ByVal value As Double)
            pconf = value
        End Set
    End Property
    Public Property barcode_articolo() As String
        Get
            Return pbarcodeart
        End Get
        Set(ByVal value As String)
            pbarcodeart = value
        End Set
    End Property
    Public Property descrizione_recipiente() As String
        Get
            Return pdsrec
        End Get
        Set(ByVal value As String)
            pdsrec = value
        End Set
    End Property
    Public Property fk_recipiente() As Integer
        Get
            Return pfkrec
        End Get
        Set(ByVal value As Integer)
            pfkrec = value
        End Set
    End Property
    Public Property descrizione_magazzino() As String
        Get
            Return pdsmag
        End Get
        Set(ByVal value As String)
            pdsmag = value
        End Set
    End Property
    Public Property fk_magazzino() As Integer
        Get
            Return pfkmag
        End Get
        Set(ByVal value As Integer)
            pfkmag = value
        End Set
    End Property
    Public Property note() As String
        Get
            Return pnt
        End Get
        Set(ByVal value As String)
            pnt = value
        End Set
    End Property
    ''' <summary>
    ''' Accepts any object, not only a Date; nothing in this class checks the type assigned.
    ''' </summary>
    Public Property data_documento() As Object
        Get
            Return pdtdoc
        End Get
        Set(ByVal value As Object)
            pdtdoc = value
        End Set
    End Property
    Public Property numero_documento() As String
        Get
            Return pndoc
        End Get
        Set(ByVal value As String)
            pndoc = value
        End Set
    End Property
    Public Property fk_registro() As Integer
        Get
            Return pfkreg
        End Get
        Set(ByVal value As Integer)
            pfkreg = value
        End Set
    End Property
    Public Property solo_grezzo() As Boolean
        Get
            Return psgr
        End Get
        Set(ByVal value As Boolean)
            psgr = value
        End Set
    End Property
    Public Property solo_imballi() As Boolean
        Get
            Return psimb
        End Get
        Set(ByVal value As Boolean)
            psimb = value
        End Set
    End Property
    Public Property particella() As String
        Get
            Return ppart
        End Get
        Set(ByVal value As String)
            ppart = value
        End Set
    End Property
    Public Property descrizione_fondo() As String
        Get
            Return pdsfon
        End Get
        Set(ByVal value As String)
            pdsfon = value
        End Set
    End Property
    Public Property fkfondo_1() As Integer
        Get
            Return pfkfon
        End Get
        Set(ByVal value As Integer)
            pfkfon = value
        End Set
    End Property
    Public Property descrizione_imballo() As String
        Get
            Return pdsimb
        End Get
        Set(ByVal value As String)
            pdsimb = value
        End Set
    End Property
    Public Property fk_imballo() As Integer
        Get
            Return pfkimb
        End Get
        Set(ByVal value As Integer)
            pfkimb = value
        End Set
    End Property
    Public Property attiva_ricerca_per_giacenza() As Boolean
        Get
            Return pattiva_gc
        End Get
        Set(ByVal value As Boolean)
            pattiva_gc = value
        End Set
    End Property
    Public Property codice_lotto_per_etichetta() As String
        Get
            Return pcodlottet
        End Get
        Set(ByVal value As String)
            pcodlottet = value
        End Set
    End Property
    Public Property fk_fondi_pendenti() As Integer
        Get
            Return pfkfondipend
        End Get
        Set(ByVal value As Integer)
            pfkfondipend = value
        End Set
    End Property
    Public Property um() As String
        Get
            Return pum
        End Get
        Set(ByVal value As String)
            pum = value
        End Set
    End Property
    Public Property fk_cultivar() As Integer
        Get
            Return pcult
        End Get
        Set(ByVal value As Integer)
            pcult = value
        End Set
    End Property
    Public Property lavorazione() As Boolean
        Get
            Return plav
        End Get
        Set(ByVal value As Boolean)
            plav = value
        End Set
    End Property
    Public Property in_conversione() As Boolean
        Get
            Return pincnv
        End Get
        Set(ByVal value As Boolean)
            pincnv = value
        End Set
    End Property
    Public Property conto_terzi() As Boolean
        Get
            Return pctrzi
        End Get
        Set(ByVal value As Boolean)
            pctrzi = value
        End Set
    End Property
    Public Property biologico() As Boolean
        Get
            Return pbio
        End Get
        Set(ByVal value As Boolean)
            pbio = value
        End Set
    End Property
    Public Property prima_spremitura() As Boolean
        Get
            Return pprspr
        End Get
        Set(ByVal value As Boolean)
            pprspr = value
        End Set
    End Property
    Public Property estratto_a_freddo() As Boolean
        Get
            Return pestrf
        End Get
        Set(ByVal value As Boolean)
            pestrf = value
        End Set
    End Property
    Public Property origine_specifica() As String
        Get
            Return poriginespecifica
        End Get
        Set(ByVal value As String)
            poriginespecifica = value
        End Set
    End Property
    Public Property fk_origine_sian() As Integer
        Get
            Return porsian
        End Get
        Set(ByVal value As Integer)
            porsian = value
        End Set
    End Property
    Public Property fk_categoria_sian() As Integer
        Get
            Return pfkctsian
        End Get
        Set(ByVal value As Integer)
            pfkctsian = value
        End Set
    End Property
    Public Property descrizione_cultivar() As String
        Get
            Return pdscult
        End Get
        Set(ByVal value As String)
            pdscult = value
        End Set
    End Property
    Public Property tipo_errore() As String
        Get
            Return perr
        End Get
        Set(ByVal value As String)
            perr = value
        End Set
    End Property
    Public Property blocca() As Boolean
        Get
            Return pblocca
        End Get
        Set(ByVal value As Boolean)
            pblocca = value
        End Set
    End Property
    ''' <summary>
    ''' Like the other Object dates, this can be left as Nothing to mean no value.
    ''' </summary>
    Public Property data_giacenza() As Object
        Get
            Return pdatagc
        End Get
        Set(ByVal value As Object)
            pdatagc = value
        End Set
    End Property
    Public Property data_ultima_operazione() As Object
        Get
            Return pdtuop
        End Get
        Set(ByVal value As Object)
            pdtuop = value
        End Set
    End Property
    ''' <summary>
    ''' The getter converts the Integer field pnop to text and the setter converts back. Assigning
    ''' "7" stores 7 and reads back "7", "007" also reads back as "7", and Nothing becomes 0 and
    ''' reads back "0".
    ''' </summary>
    Public Property numero_operazione() As String
        Get
            Return pnop
        End Get
        Set(ByVal value As String)
            ' Text that is not a number, such as an empty string or letters, fails the conversion
            ' to Integer and throws at this assignment.
            pnop = value
        End Set
    End Property
    ''' <summary>
    ''' data_scadenza shares the Object typing of the other optional dates, so a lot without an
    ''' expiry can keep Nothing here.
    ''' </summary>
    Public Property data_scadenza() As Object
        Get
            Return pdtscad
        End Get
        Set(ByVal value As Object)
            pdtscad = value
        End Set
    End Property
    Public Property annata() As String
        Get
            Return pant
        End Get
        Set(ByVal value As String)
            pant = value
        End Set
    End Property
    Public Property id_lotto_indice() As Integer
        Get
            Return pidlt
        End Get
        Set(ByVal value As Integer)
            pidlt = value
        End Set
    End Property
    ''' <summary>
    ''' Double like confezioni, so partial quantities are stored without rounding to whole units.
    ''' </summary>
    Public Property giacenza() As Double
        Get
            Return pgiac
        End Get
        Set(ByVal value As Double)
            pgiac = value
        End Set
    End Property
    ''' <summary>
    ''' anno is stored as an Integer, while annata is a String, so the two are not converted into
    ''' each other anywhere here.
    ''' </summary>
    Public Property anno() As Integer
        Get
            Return panno
        End Get
        Set(ByVal value As Integer)
            panno = value
        End Set
    End Property
    Public Property denominazione_fornitore() As String
        Get
            Return pdsforn
        End Get
        Set(ByVal value As String)
            pdsforn = value
        End Set
    End Property
    Public Property fk_fornitore() As Integer
        Get
            Return pidforn
        End Get
        Set(ByVal value As Integer)
            pidforn = value
        End Set
    End Property
    Public Property descrizione_articolo() As String
        Get
            Return pdsart
        End Get
        Set(ByVal value As String)
            pdsart = value
        End Set
    End Property
    Public Property fk_articolo() As Integer
        Get
            Return pidart
        End Get
        Set(ByVal value As Integer)
            pidart = value
        End Set
    End Property
    ''' <summary>
    ''' Being a Date, this can never be Nothing; an unset value reads as Date.MinValue.
    ''' </summary>
    Public Property data_creazione() As Date
        Get
            Return pdatac
        End Get
        Set(ByVal value As Date)
            pdatac = value
        End Set
    End Property
    Public Property codice_lotto() As String
        Get
            Return pcod
        End Get
        Set(ByVal value As String)
            pcod = value
        End Set
    End Property
    ''' <summary>
    ''' Starts at 0 like every other Integer field here.
    ''' </summary>
    Public Property id_lotto() As Integer
        Get
            Return pid
        End Get
        Set(ByVal value As Integer)
            pid = value
        End Set
    End Property
End Class
