''' <summary>
''' Plain settings holder for one document type. It has no constructor and no checks, so a new
''' instance has every flag False, every number 0 and every text Nothing until the caller fills it.
''' </summary>
Public Class model_tipodocumento

    ''' <summary>
    ''' An id that was never set also reads 0, so this value alone does not show whether the record
    ''' has been loaded.
    ''' </summary>
    Private pid As Integer
    ''' <summary>
    ''' Rappresenta l'id del tipo documento.
    ''' </summary>
    Public Property id_tipodocumento() As Integer
        Get
            Return pid
        End Get
        Set(ByVal value As Integer)
            pid = value
        End Set
    End Property

    Private pdsdoc As String
    ''' <summary>
    ''' Rappresenta la descrizione del tipo documento.
    ''' </summary>
    Public Property descrizione_documento() As String
        Get
            Return pdsdoc
        End Get
        Set(ByVal value As String)
            pdsdoc = value
        End Set
    End Property

    ''' <summary>
    ''' Stored as given. The setter does not advance it, check it, or compare it with the counter
    ''' chosen by contatore_documento_numero.
    ''' </summary>
    Private pnm As Integer
    ''' <summary>
    ''' Rappresenta il numero del documento..
    ''' </summary>
    Public Property numero_documento() As Integer
        Get
            Return pnm
        End Get
        Set(ByVal value As Integer)
            pnm = value
        End Set
    End Property

    ''' <summary>
    ''' scarico, magazzino and carico are independent flags. Nothing in this class stops two or all
    ''' three from being True together, so any one-movement-per-type rule has to be kept by the
    ''' callers.
    ''' </summary>
    Private psc As Boolean
    ''' <summary>
    ''' Indica se questa stampa è uno scarico.
    ''' </summary>
    Public Property scarico() As Boolean
        Get
            Return psc
        End Get
        Set(ByVal value As Boolean)
            psc = value
        End Set
    End Property

    Private pmag As Boolean
    ''' <summary>
    ''' Indica se questa stampa è un magazzino.
    ''' </summary>
    Public Property magazzino() As Boolean
        Get
            Return pmag
        End Get
        Set(ByVal value As Boolean)
            pmag = value
        End Set
    End Property

    Private pcar As Boolean
    ''' <summary>
    ''' Indica se questa stampa è un carico.
    ''' </summary>
    Public Property carico() As Boolean
        Get
            Return pcar
        End Get
        Set(ByVal value As Boolean)
            pcar = value
        End Set
    End Property

    Private plettera As String
    ''' <summary>
    ''' Rappresenta la lettera del documento.
    ''' </summary>
    Public Property lettera() As String
        Get
            Return plettera
        End Get
        Set(ByVal value As String)
            plettera = value
        End Set
    End Property

    Private pannt As String
    ''' <summary>
    ''' Rappresenta l'annotazione documento.
    ''' </summary>
    Public Property annotazione_documento() As String
        Get
            Return pannt
        End Get
        Set(ByVal value As String)
            pannt = value
        End Set
    End Property

    ''' <summary>
    ''' Setting this to True clears nothing: numero_documento and lettera keep whatever they already
    ''' hold.
    ''' </summary>
    Private pdisattnum As Boolean
    ''' <summary>
    ''' Indica se la numerazione del documento è disattivata.
    ''' </summary>
    Public Property disattiva_numerazione() As Boolean
        Get
            Return pdisattnum
        End Get
        Set(ByVal value As Boolean)
            pdisattnum = value
        End Set
    End Property

    ''' <summary>
    ''' Only the file name text is held here, and nothing checks that the file exists. It reads
    ''' Nothing until assigned.
    ''' </summary>
    Private prptf As String
    ''' <summary>
    ''' Rappresenta il nome file report da usare per la stampa.
    ''' </summary>
    Public Property file_report() As String
        Get
            Return prptf
        End Get
        Set(ByVal value As String)
            prptf = value
        End Set
    End Property

    ''' <summary>
    ''' negativo and passiva are separate flags, and this class sets no link between them.
    ''' </summary>
    Private pneg As Boolean
    ''' <summary>
    ''' Indica se il tipodocumento è negativo
    ''' </summary>
    Public Property negativo() As Boolean
        Get
            Return pneg
        End Get
        Set(ByVal value As Boolean)
            pneg = value
        End Set
    End Property

    ''' <summary>
    ''' clienti and fornitori may both be True or both be False, since the class sets no rule
    ''' between them.
    ''' </summary>
    Private pcli As Boolean
    ''' <summary>
    ''' Indica se il tipodocumento è di tipo cliente. 
    ''' </summary>
    Public Property clienti() As Boolean
        Get
            Return pcli
        End Get
        Set(ByVal value As Boolean)
            pcli = value
        End Set
    End Property

    Private pforn As Boolean
    ''' <summary>
    ''' Indica se il tipodocumento è di tipo fornitore.
    ''' </summary>
    Public Property fornitori() As Boolean
        Get
            Return pforn
        End Get
        Set(ByVal value As Boolean)
            pforn = value
        End Set
    End Property

    Private pregop As String
    ''' <summary>
    ''' Indica il registro delle operazioni utilizzata per questo documento.
    ''' </summary>
    Public Property registro_operazioni() As String
        Get
            Return pregop
        End Get
        Set(ByVal value As String)
            pregop = value
        End Set
    End Property

    Private pcodsian As String
    ''' <summary>
    ''' Indica il codice SIAN.
    ''' </summary>
    Public Property codice_sian() As String
        Get
            Return pcodsian
        End Get
        Set(ByVal value As String)
            pcodsian = value
        End Set
    End Property

    Private pusapziv As Boolean
    ''' <summary>
    ''' Inidica se in gestione documenti è possibile inserire il prezzo ivato in fase di inserimento.
    ''' </summary>
    Public Property usa_prezzo_ivato() As Boolean
        Get
            Return pusapziv
        End Get
        Set(ByVal value As Boolean)
            pusapziv = value
        End Set
    End Property

    ''' <summary>
    ''' Any Integer is accepted, including 0 and negative values. If it is never set, the count
    ''' stays 0.
    ''' </summary>
    Private pcp As Integer
    ''' <summary>
    ''' Rappresenta gli esemplari(copie) di stampa che si possono generare a report.
    ''' </summary>
    Public Property copie() As Integer
        Get
            Return pcp
        End Get
        Set(ByVal value As Integer)
            pcp = value
        End Set
    End Property

    Private ppag As Boolean
    ''' <summary>
    ''' Indica se questo tipo documento prevede inserimento pagamenti.
    ''' </summary>
    Public Property pagamenti() As Boolean
        Get
            Return ppag
        End Get
        Set(ByVal value As Boolean)
            ppag = value
        End Set
    End Property

    Private ptpdcfe As String
    ''' <summary>
    ''' Rappresenta la sigla del codice tipo doc. cliente fatturazione elettronica.
    ''' </summary>
    Public Property tipo_doc_fattura_elettronica() As String
        Get
            Return ptpdcfe
        End Get
        Set(ByVal value As String)
            ptpdcfe = value
        End Set
    End Property

    ''' <summary>
    ''' The summary says this is for customers only, but the code does not enforce it: this can be
    ''' True while clienti is False.
    ''' </summary>
    Private pusacontfat As Boolean
    ''' <summary>
    ''' Indica se questa tipologia di documenti usa il contatore per la numerazione delle fatture di vendita(Solo per clienti).
    ''' </summary>
    Public Property usa_contatore_fatture_vendita() As Boolean
        Get
            Return pusacontfat
        End Get
        Set(ByVal value As Boolean)
            pusacontfat = value
        End Set
    End Property

    ''' <summary>
    ''' attiva and visibile are independent. A type may be inactive yet visible, or active yet
    ''' hidden, as far as this class is concerned.
    ''' </summary>
    Private pattv As Boolean
    ''' <summary>
    ''' Indica se il tipodocumento è attivo(True) o meno(False).
    ''' </summary>
    Public Property attiva() As Boolean
        Get
            Return pattv
        End Get
        Set(ByVal value As Boolean)
            pattv = value
        End Set
    End Property

    Private ppassv As Boolean
    ''' <summary>
    ''' Indica se il tipodocumento è passivo.
    ''' </summary>
    Public Property passiva() As Boolean
        Get
            Return ppassv
        End Get
        Set(ByVal value As Boolean)
            ppassv = value
        End Set
    End Property

    Private pvsbl As Boolean
    ''' <summary>
    ''' Indica se il tipodocumento è visibile nel programma.
    ''' </summary>
    Public Property visibile() As Boolean
        Get
            Return pvsbl
        End Get
        Set(ByVal value As Boolean)
            pvsbl = value
        End Set
    End Property

    ''' <summary>
    ''' Holds the number of a counter kept outside this class. If it is never set it reads 0, so 0
    ''' alone does not mean a counter was chosen.
    ''' </summary>
    Private pndc As Integer
    ''' <summary>
    ''' Rappresenta quale contatore della tabella cliente sta utilizzando.
    ''' </summary>
    Public Property contatore_documento_numero() As Integer
        Get
            Return pndc
        End Get
        Set(ByVal value As Integer)
            pndc = value
        End Set
    End Property

    Private paggpzqt As Boolean
    ''' <summary>
    ''' Indica se il documento aggiorna i prezzi e la quantità in DB inserimento merce  
    ''' </summary>
    Public Property aggiorna_prezzo_qta() As Boolean
        Get
            Return paggpzqt
        End Get
        Set(ByVal value As Boolean)
            paggpzqt = value
        End Set
    End Property

    Private pconai As Boolean
    ''' <summary>
    ''' Indica se il documenti ha un contributo CONAI.
    ''' </summary>
    Public Property contributo_conai() As Boolean
        Get
            Return pconai
        End Get
        Set(ByVal value As Boolean)
            pconai = value
        End Set
    End Property

    Private pftagr As Boolean
    ''' <summary>
    ''' Indica se il tipo documento è la fattura agricola
    ''' </summary>
    Public Property fattura_agricola() As Boolean
        Get
            Return pftagr
        End Get
        Set(ByVal value As Boolean)
            pftagr = value
        End Set
    End Property

    ''' <summary>
    ''' The id and description of the same nomenclature are held in separate fields, and changing
    ''' one does not update the other.
    ''' </summary>
    Private pfknommag As Integer
    ''' <summary>
    ''' Rappresenta l'id nomeclatore magazzino del documento.
    ''' </summary>
    Public Property fknomeclatoremag() As Integer
        Get
            Return pfknommag
        End Get
        Set(ByVal value As Integer)
            pfknommag = value
        End Set
    End Property

    Private pdsnom As String
    ''' <summary>
    ''' Rappresenta la descrizione nomeclatore del documento.
    ''' </summary>
    Public Property descrizione_nomeclatore() As String
        Get
            Return pdsnom
        End Get
        Set(ByVal value As String)
            pdsnom = value
        End Set
    End Property

    Private pntcr As Boolean
End Class
