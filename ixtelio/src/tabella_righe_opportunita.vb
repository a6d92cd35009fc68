''' <summary>
''' Carries one row of righe_opportunita in memory, with each value kept in a private field behind a
''' property that does no validation.
''' </summary>
Public Class tabella_righe_opportunita
    Private pid As Integer
    Property idrigo() As Integer
        Get
            Return pid
        End Get
        Set(ByVal value As Integer)
            pid = value
        End Set
    End Property

    Private panrg As Integer
    ''' <summary>
    ''' annorg and fktestata_opportunita together match a header's anno and id;
    ''' salva_importazione_xml writes them to annorg and fktestatarg.
    ''' </summary>
    Property annorg() As Integer
        Get
            Return panrg
        End Get
        Set(ByVal value As Integer)
            panrg = value
        End Set
    End Property
    Private fktstop As Integer
    Property fktestata_opportunita() As Integer
        Get
            Return fktstop
        End Get
        Set(ByVal value As Integer)
            fktstop = value
        End Set
    End Property
    Private pfkart As Integer
    Property fkarticolo() As Integer
        Get
            Return pfkart
        End Get
        Set(ByVal value As Integer)
            pfkart = value
        End Set
    End Property
    Private pzart As Double
    ''' <summary>
    ''' salva_importazione_xml saves prezzo to prezzorg as a Double.
    ''' </summary>
    Property prezzo() As Double
        Get
            Return pzart
        End Get
        Set(ByVal value As Double)
            pzart = value
        End Set
    End Property
    Private pbarcd As String
    ''' <summary>
    ''' String properties start as Nothing; salva_importazione_xml appends an empty string to
    ''' barcode, taglia and colore before saving, so unset values are stored as empty text.
    ''' </summary>
    Property barcode() As String
        Get
            Return pbarcd
        End Get
        Set(ByVal value As String)
            pbarcd = value
        End Set
    End Property
    Private ptagl As String
    Property taglia() As String
        Get
            Return ptagl
        End Get
        Set(ByVal value As String)
            ptagl = value
        End Set
    End Property
    Private pcl As String
    Property colore() As String
        Get
            Return pcl
        End Get
        Set(ByVal value As String)
            pcl = value
        End Set
    End Property
    Private pds As String
    ''' <summary>
    ''' descrizione_articolo, descrizione_cultivar, prezzo_acquisto and codice_articolo are not part
    ''' of the INSERT in salva_importazione_xml, so saving does not store them.
    ''' </summary>
    Property descrizione_articolo() As String
        Get
            Return pds
        End Get
        Set(ByVal value As String)
            pds = value
        End Set
    End Property
    Private pscul As String
    Property descrizione_cultivar() As String
        Get
            Return pscul
        End Get
        Set(ByVal value As String)
            pscul = value
        End Set
    End Property
    Private pivt As Boolean
    ''' <summary>
    ''' salva_importazione_xml stores ivato in ivtrg as an OleDb Boolean.
    ''' </summary>
    Property ivato() As Boolean
        Get
            Return pivt
        End Get
        Set(ByVal value As Boolean)
            pivt = value
        End Set
    End Property
    Private pzacq As Double
    Property prezzo_acquisto() As Double
        Get
            Return pzacq
        End Get
        Set(ByVal value As Double)
            pzacq = value
        End Set
    End Property


    Private pcdart As String
    Property codice_articolo() As String
        Get
            Return pcdart
        End Get
        Set(ByVal value As String)
            pcdart = value
        End Set
    End Property

End Class
