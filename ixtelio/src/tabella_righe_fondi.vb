''' <summary>
''' Holds the values of one detail row as plain properties, each reading and writing one private
''' field with no validation, conversion or database access. Totals such as qtatotale and media are
''' stored as given and never derived from qta, casse or prezzo, so whoever fills the object must
''' keep them consistent. Unset numbers read as 0, strings as Nothing and flags as False, so a
''' property never assigned cannot be told apart from one set to these defaults. Nothing is loaded
''' or saved here, so every value depends on the code that populates the instance.
''' </summary>
Public Class tabella_righe_fondi

    Private pid As Integer
    Private pidid As Integer
    Private panno As Integer
    Private pfktst As Integer
    ''' <summary>
    ''' pdt is Object, so the document date can hold a Date, Nothing or a database null exactly as
    ''' supplied; pnm is a separate String.
    ''' </summary>
    Private pdt As Object, pnm As String

    ''' <summary>
    ''' In this declaration form all three fields are Double.
    ''' </summary>
    Private pcas, pqta, ppz As Double
    Private pfkart As Integer
    Private pdsart As String
    ''' <summary>
    ''' Both fields are Boolean and independent of each other.
    ''' </summary>
    Private ppga, pft As Boolean
    Private plett As String
    Private pdisgc As Boolean
    Private pcodicefondo As String
    Private pfklotto As Integer
    Private pdslotto As String
    Private pidmag As Integer
    Private pfkimb As Integer
    Private pdsimb As String
    Private pann As String
    ''' <summary>
    ''' All three are Integer; pfkmg backs fkmag and is independent of pidmag, which backs
    ''' fk_magazzino.
    ''' </summary>
    Private pfkmg, pfkrg, pfkang As Integer
    Private pqtatot, pmd As Double


    ''' <summary>
    ''' Stored as given; no average is computed from qta or any other field.
    ''' </summary>
    Public Property media() As Double
        Get
            Return pmd
        End Get
        Set(ByVal value As Double)
            pmd = value
        End Set
    End Property
    Public Property qtatotale() As Double
        Get
            Return pqtatot
        End Get
        Set(ByVal value As Double)
            pqtatot = value
        End Set
    End Property
    ''' <summary>
    ''' Reads and writes pfkang; the name is public as spelled, so renaming it changes the interface
    ''' callers compile against.
    ''' </summary>
    Public Property fk_anagarfaica() As Integer
        Get
            Return pfkang
        End Get
        Set(ByVal value As Integer)
            pfkang = value
        End Set
    End Property
    Public Property fkregistro() As Integer
        Get
            Return pfkrg
        End Get
        Set(ByVal value As Integer)
            pfkrg = value
        End Set
    End Property
    ''' <summary>
    ''' fkmag and fk_magazzino are two distinct values, so setting one leaves the other unchanged.
    ''' </summary>
    Public Property fkmag() As Integer
        Get
            Return pfkmg
        End Get
        Set(ByVal value As Integer)
            pfkmg = value
        End Set
    End Property
    ''' <summary>
    ''' Text, unlike anno, which is an Integer; the two are not kept in step.
    ''' </summary>
    Public Property annata() As String
        Get
            Return pann
        End Get
        Set(ByVal value As String)
            pann = value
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
    Public Property fk_magazzino() As Integer
        Get
            Return pidmag
        End Get
        Set(ByVal value As Integer)
            pidmag = value
        End Set
    End Property
    Public Property descrizione_lotto() As String
        Get
            Return pdslotto
        End Get
        Set(ByVal value As String)
            pdslotto = value
        End Set
    End Property
    Public Property fk_lotto() As Integer
        Get
            Return pfklotto
        End Get
        Set(ByVal value As Integer)
            pfklotto = value
        End Set
    End Property
    Public Property codice_fondo() As String
        Get
            Return pcodicefondo
        End Get
        Set(ByVal value As String)
            pcodicefondo = value
        End Set
    End Property
    ''' <summary>
    ''' Only stores the flag; no stock check happens in this class.
    ''' </summary>
    Public Property disattiva_controllo_giacenza() As Boolean
        Get
            Return pdisgc
        End Get
        Set(ByVal value As Boolean)
            pdisgc = value
        End Set
    End Property
    Public Property lettera() As String
        Get
            Return plett
        End Get
        Set(ByVal value As String)
            plett = value
        End Set
    End Property
    ''' <summary>
    ''' pagato and fatturato are separate flags; setting one does not imply the other.
    ''' </summary>
    Public Property pagato() As Boolean
        Get
            Return ppga
        End Get
        Set(ByVal value As Boolean)
            ppga = value
        End Set
    End Property
    Public Property fatturato() As Boolean
        Get
            Return pft
        End Get
        Set(ByVal value As Boolean)
            pft = value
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
            Return pfkart
        End Get
        Set(ByVal value As Integer)
            pfkart = value
        End Set
    End Property
    Public Property anno() As Integer
        Get
            Return panno
        End Get
        Set(ByVal value As Integer)
            panno = value
        End Set
    End Property
    Public Property prezzo() As Double
        Get
            Return ppz
        End Get
        Set(ByVal value As Double)
            ppz = value
        End Set
    End Property
    Public Property qta() As Double
        Get
            Return pqta
        End Get
        Set(ByVal value As Double)
            pqta = value
        End Set
    End Property
    Public Property casse() As Double
        Get
            Return pcas
        End Get
        Set(ByVal value As Double)
            pcas = value
        End Set
    End Property
    Public Property numero_documento() As String
        Get
            Return pnm
        End Get
        Set(ByVal value As String)
            pnm = value
        End Set
    End Property
    ''' <summary>
    ''' Declared without a type, so it is Object and stores any value unchanged, unlike the typed
    ''' properties around it.
    ''' </summary>
    Public Property data_documento()
        Get
            Return pdt
        End Get
        Set(ByVal value)
            pdt = value
        End Set
    End Property
    Public Property fktestata() As Integer
        Get
            Return pfktst
        End Get
        Set(ByVal value As Integer)
            pfktst = value
        End Set
    End Property

    ''' <summary>
    ''' Row key kept in pid, independent of fktestata, which is a separate Integer.
    ''' </summary>
    Public Property id_righe() As Integer
        Get
            Return pid
        End Get
        Set(ByVal value As Integer)
            pid = value
        End Set
    End Property
End Class
