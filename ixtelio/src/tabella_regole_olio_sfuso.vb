''' <summary>
''' Holds one bulk-oil rule, made of three parallel article groups for scarico, carico and ottenuto.
''' Each group has an integer id, a description and an annata string. Alongside these come two
''' nomeclatore ids with their descriptions, a destination container string and the
''' cambiagiacenzaprima flag. Every property passes straight through to its private field with no
''' checks. Setting an id does not update the matching description, so callers keep each id and its
''' text consistent themselves. Property names do not follow the field prefixes, so check the getter
''' before relying on a field.
''' </summary>
Public Class tabella_regole_olio_sfuso

    'prperty
    Private pid As Integer
    Private precdst As String

    ''' <summary>
    ''' Source article group: pfkartscar is the id behind fkarticoloscarico, pdsartscar backs
    ''' articolo_scarico and panscar backs annatascarico.
    ''' </summary>
    Private pfkartscar As Integer
    Private pdsartscar As String
    Private panscar As String

    ''' <summary>
    ''' Loaded article group, mapped the same way to fkarticolocarico, articolo_carico and
    ''' annatacarico.
    ''' </summary>
    Private pfkartcar As Integer
    Private pdsartcar As String
    Private pancar As String

    Private pfknom1 As Integer
    Private pcamgc As Boolean

    ''' <summary>
    ''' Resulting article group, backing fkarticoloottenuto, articolo_ottenuto and annataottenuto;
    ''' pfknom2 belongs with it as the second nomeclatore id.
    ''' </summary>
    Private pfkartot As Integer
    Private pdsartot As String
    Private pannot As String
    Private pfknom2 As Integer

    ''' <summary>
    ''' Descriptions for pfknom1 and pfknom2, exposed as descrizione_nomeclatore1 and
    ''' descrizione_nomeclatore2.
    ''' </summary>
    Private pdsnm1 As String
    Private pdsnm2 As String


    'property
    Public Property descrizione_nomeclatore2 As String
        Get
            Return Me.pdsnm2
        End Get
        Set(value As String)
            Me.pdsnm2 = value
        End Set
    End Property

    Public Property descrizione_nomeclatore1 As String
        Get
            Return Me.pdsnm1
        End Get
        Set(value As String)
            Me.pdsnm1 = value
        End Set
    End Property

    Public Property articolo_ottenuto As String
        Get
            Return Me.pdsartot
        End Get
        Set(value As String)
            Me.pdsartot = value
        End Set
    End Property

    Public Property articolo_carico As String
        Get
            Return Me.pdsartcar
        End Get
        Set(value As String)
            Me.pdsartcar = value
        End Set
    End Property

    Public Property articolo_scarico As String
        Get
            Return Me.pdsartscar
        End Get
        Set(value As String)
            Me.pdsartscar = value
        End Set
    End Property

    Public Property fknomeclatore2 As Integer
        Get
            Return Me.pfknom2
        End Get
        Set(value As Integer)
            Me.pfknom2 = value
        End Set
    End Property

    Public Property annataottenuto As String
        Get
            Return Me.pannot
        End Get
        Set(value As String)
            Me.pannot = value
        End Set
    End Property

    Public Property fkarticoloottenuto As Integer
        Get
            Return Me.pfkartot
        End Get
        Set(value As Integer)
            Me.pfkartot = value
        End Set
    End Property

    Public Property cambiagiacenzaprima As Boolean
        Get
            Return Me.pcamgc
        End Get
        Set(value As Boolean)
            Me.pcamgc = value
        End Set
    End Property

    Public Property fknomeclatore1 As Integer
        Get
            Return Me.pfknom1
        End Get
        Set(value As Integer)
            Me.pfknom1 = value
        End Set
    End Property

    Public Property annatacarico As String
        Get
            Return Me.pancar
        End Get
        Set(value As String)
            Me.pancar = value
        End Set
    End Property


    Public Property fkarticolocarico As Integer
        Get
            Return Me.pfkartcar
        End Get
        Set(value As Integer)
            Me.pfkartcar = value
        End Set
    End Property

    Public Property annatascarico As String
        Get
            Return Me.panscar
        End Get
        Set(value As String)
            Me.panscar = value
        End Set
    End Property

    Public Property fkarticoloscarico As Integer
        Get
            Return Me.pfkartscar
        End Get
        Set(value As Integer)
            Me.pfkartscar = value
        End Set
    End Property

    Public Property recipiente_destinazione As String
        Get
            Return Me.precdst
        End Get
        Set(value As String)
            Me.precdst = value
        End Set
    End Property

    Public Property idregola As Integer
        Get
            Return Me.pid
        End Get
        Set(value As Integer)
            Me.pid = value
        End Set
    End Property

End Class
