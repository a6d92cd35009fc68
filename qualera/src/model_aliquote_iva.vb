''' <summary>
''' Carries one IVA rate record: numeric id, code, rate value, description, default flag, reparto
''' text and a dichiarazione d'intento flag. Each property reads or writes its own field with no
''' validation, so the object only moves values between whatever fills and reads it.
''' </summary>
Public Class model_aliquote_iva
    Private pid As Integer
    Private pcd As String
    ''' <summary>
    ''' The rate is kept as a Double and nothing here fixes whether 22 or 0.22 is meant, so callers
    ''' must agree on the scale; no range check stops a negative value.
    ''' </summary>
    Private piva As Double
    Private pdescrizione As String
    Private ppred As Boolean
    Private prep As String
    Private pdi As Boolean

    Public Property dichiarazione_dintendo() As Boolean
        Get
            Return pdi
        End Get
        Set(ByVal value As Boolean)
            pdi = value
        End Set
    End Property

    Public Property reparto() As String
        Get
            Return prep
        End Get
        Set(ByVal value As String)
            prep = value
        End Set
    End Property

    ''' <summary>
    ''' Nothing stops several instances from all having predefinita True; any rule allowing a single
    ''' default lives outside this class.
    ''' </summary>
    Public Property predefinita() As Boolean
        Get
            Return ppred
        End Get
        Set(ByVal value As Boolean)
            ppred = value
        End Set
    End Property

    Public Property descrizione_iva() As String
        Get
            Return pdescrizione
        End Get
        Set(ByVal value As String)
            pdescrizione = value
        End Set
    End Property

    Public Property iva() As Double
        Get
            Return piva
        End Get
        Set(ByVal value As Double)
            piva = value
        End Set
    End Property

    Public Property codice_iva() As String
        Get
            Return pcd
        End Get
        Set(ByVal value As String)
            pcd = value
        End Set
    End Property

    Public Property id_iva() As Integer
        Get
            Return pid
        End Get
        Set(ByVal value As Integer)
            pid = value
        End Set
    End Property
End Class
