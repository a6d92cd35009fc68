''' <summary>
''' Holds fourteen values for one record through read/write properties, each only storing or
''' returning its private field with no validation. Integer and String properties come in pairs:
''' fkprod with dsprod, fklotto with dslotto, fkimballo with dsimballo, fkanagrafica with dsanag and
''' fkfondo with descrizione_fondo. Each half is kept separately, so setting one never changes the
''' other. The empty constructor leaves numbers at 0 and strings at Nothing.
''' </summary>
Public Class tabella_testata_lavorazione_lotti
    Private pid As Integer
    Private panno As Integer
    Private pfkprod As Integer
    Private pdsprod As String
    Private pfkimb As Integer
    Private pdsimb As String
    Private pfklotto As Integer
    Private pdslotto As String
    ''' <summary>
    ''' annata is kept as a String while anno is an Integer; the two are separate fields and neither
    ''' is derived from the other.
    ''' </summary>
    Private pannata As String
    Private pfkanag As Integer
    Private pdsanag As String
    Private pfkfd As Integer
    Private pdsfondo As String
    ''' <summary>
    ''' A Double, so fractional quantities are kept but subject to binary rounding; 0.1 plus 0.2
    ''' does not give exactly 0.3.
    ''' </summary>
    Private pqtafinita As Double
    Public Sub New()

    End Sub

#Region "PROPRIETA'"

    ''' <summary>
    ''' This is the only Double property; every other one is Integer or String.
    ''' </summary>
    Public Property qta_finita() As Double
        Get
            Return pqtafinita
        End Get
        Set(ByVal value As Double)
            pqtafinita = value
        End Set
    End Property
    Public Property descrizione_fondo() As String
        Get
            Return pdsfondo
        End Get
        Set(ByVal value As String)
            pdsfondo = value
        End Set
    End Property
    ''' <summary>
    ''' Its String partner is descrizione_fondo, not a ds-prefixed name like the other pairs.
    ''' </summary>
    Public Property fkfondo() As Integer
        Get
            Return pfkfd
        End Get
        Set(ByVal value As Integer)
            pfkfd = value
        End Set
    End Property
    Public Property dsanag() As String
        Get
            Return pdsanag
        End Get
        Set(ByVal value As String)
            pdsanag = value
        End Set
    End Property
    Public Property fkanagrafica() As Integer
        Get
            Return pfkanag
        End Get
        Set(ByVal value As Integer)
            pfkanag = value
        End Set
    End Property
    Public Property annata() As String
        Get
            Return pannata
        End Get
        Set(ByVal value As String)
            pannata = value
        End Set
    End Property
    Public Property dslotto() As String
        Get
            Return pdslotto
        End Get
        Set(ByVal value As String)
            pdslotto = value
        End Set
    End Property
    Public Property fklotto() As Integer
        Get
            Return pfklotto
        End Get
        Set(ByVal value As Integer)
            pfklotto = value
        End Set
    End Property
    Public Property dsimballo() As String
        Get
            Return pdsimb
        End Get
        Set(ByVal value As String)
            pdsimb = value
        End Set
    End Property
    Public Property fkimballo() As Integer
        Get
            Return pfkimb
        End Get
        Set(ByVal value As Integer)
            pfkimb = value
        End Set
    End Property
    Public Property id() As Integer
        Get
            Return pid
        End Get
        Set(ByVal value As Integer)
            pid = value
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
    Public Property fkprod() As Integer
        Get
            Return pfkprod
        End Get
        Set(ByVal value As Integer)
            pfkprod = value
        End Set
    End Property
    Public Property dsprod() As String
        Get
            Return pdsprod
        End Get
        Set(ByVal value As String)
            pdsprod = value
        End Set
    End Property
#End Region

End Class
