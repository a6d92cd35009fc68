''' <summary>
''' Holds one row of the etichette table as a plain data object: thirteen properties, one per
''' column, each reading and writing its own private backing field with no checks.
''' manager_tabella_etichette fills an instance from a query result in dettagli_record and reads one
''' to bind parameters in inserimento_record and aggiornamento_record, with id serving as the row
''' key.
''' </summary>
Public Class tabelle_etichette
    ''' <summary>
    ''' Defaults to 0 on a new instance; inserimento_record refuses -1, and the manager's update and
    ''' read locate the row by this value.
    ''' </summary>
    Private pid As Integer
    Private pletic As Double
    Private paetic As Double
    Private pbtop As Double
    Private pbsx As Double
    Private psph As Double
    Private pspv As Double
    ''' <summary>
    ''' From here down the backing fields are Integer although their columns are DOUBLE, so any
    ''' fractional value stored in the database is rounded when read into these properties.
    ''' </summary>
    Private pmxcol As Integer
    Private pmxrg As Integer
    Private pclpar As Integer
    Private prgpar As Integer
    Private plfgl As Integer
    Private pafgl As Integer

    Public Property afgl() As Integer
        Get
            Return pafgl
        End Get
        Set(ByVal value As Integer)
            pafgl = value
        End Set
    End Property

    Public Property lfgl() As Integer
        Get
            Return plfgl
        End Get
        Set(ByVal value As Integer)
            plfgl = value
        End Set
    End Property

    Public Property rgpar() As Integer
        Get
            Return prgpar
        End Get
        Set(ByVal value As Integer)
            prgpar = value
        End Set
    End Property

    Public Property clpar() As Integer
        Get
            Return pclpar
        End Get
        Set(ByVal value As Integer)
            pclpar = value
        End Set
    End Property

    Public Property mxrg() As Integer
        Get
            Return pmxrg
        End Get
        Set(ByVal value As Integer)
            pmxrg = value
        End Set
    End Property

    Public Property mxcol() As Integer
        Get
            Return pmxcol
        End Get
        Set(ByVal value As Integer)
            pmxcol = value
        End Set
    End Property

    Public Property spv() As Double
        Get
            Return pspv
        End Get
        Set(ByVal value As Double)
            pspv = value
        End Set
    End Property

    Public Property sph() As Double
        Get
            Return psph
        End Get
        Set(ByVal value As Double)
            psph = value
        End Set
    End Property

    Public Property bsx() As Double
        Get
            Return pbsx
        End Get
        Set(ByVal value As Double)
            pbsx = value
        End Set
    End Property

    Public Property btop() As Double
        Get
            Return pbtop
        End Get
        Set(ByVal value As Double)
            pbtop = value
        End Set
    End Property

    Public Property aetic() As Double
        Get
            Return paetic
        End Get
        Set(ByVal value As Double)
            paetic = value
        End Set
    End Property

    Public Property letic() As Double
        Get
            Return pletic
        End Get
        Set(ByVal value As Double)
            pletic = value
        End Set
    End Property

    ''' <summary>
    ''' The key that aggiornamento_record matches in its WHERE clause and that dettagli_record puts
    ''' into its query text.
    ''' </summary>
    Public Property id() As Integer
        Get
            Return pid
        End Get
        Set(ByVal value As Integer)
            pid = value
        End Set
    End Property

End Class
