''' <summary>
''' Carries one row of tipi_pagamenti between the database and the rest of the program:
''' manager_tabella_tipi_pagamenti fills it from a reader and binds its properties as command
''' parameters. Every property is a plain get/set over one private field with no validation, so
''' rules such as a non-zero id and a non-empty description are enforced only in the manager. The
''' six numbered groups giorniN, rataN and fine_meseN map one to one onto the columns gN, rN and fN.
''' A new instance starts with 0, 0.0, False or Nothing in each field.
''' </summary>
Public Class tabella_tipi_pagamenti
    ''' <summary>
    ''' Backs id_pagamento, the primary key; the manager treats 0 as missing and refuses to insert
    ''' or update such an object.
    ''' </summary>
    Private pid As Integer
    ''' <summary>
    ''' Backs descrizione_pagamento, stored in a VARCHAR(250) column; Nothing and "" both fail the
    ''' manager's required-field check.
    ''' </summary>
    Private pden As String

    ''' <summary>
    ''' First of six identical groups: giorni in column g1, rata as a Double in r1, and fine_mese in
    ''' the YESNO column f1. dettagli_record stores 0 in the giorni and rata fields when their
    ''' columns are empty.
    ''' </summary>
    Private pg1 As Integer
    Private prata1 As Double
    Private pfm1 As Boolean

    Private pg2 As Integer
    Private prata2 As Double
    Private pfm2 As Boolean

    Private pg3 As Integer
    Private prata3 As Double
    Private pfm3 As Boolean

    Private pg4 As Integer
    Private prata4 As Double
    Private pfm4 As Boolean

    Private pg5 As Integer
    Private prata5 As Double
    Private pfm5 As Boolean

    Private pg6 As Integer
    Private prata6 As Double
    Private pfm6 As Boolean

    ''' <summary>
    ''' Backs descrizione_pagamento_fe, column dsfe1, VARCHAR(50); the manager saves Nothing as an
    ''' empty string and reads a null column back as an empty string.
    ''' </summary>
    Private pdspg As String

    Public Property descrizione_pagamento_fe() As String
        Get
            Return pdspg
        End Get
        Set(ByVal value As String)
            pdspg = value
        End Set
    End Property

    Public Property fine_mese6() As Boolean
        Get
            Return pfm6
        End Get
        Set(ByVal value As Boolean)
            pfm6 = value
        End Set
    End Property

    Public Property giorni6() As Integer
        Get
            Return pg6
        End Get
        Set(ByVal value As Integer)
            pg6 = value
        End Set
    End Property

    Public Property rata6() As Double
        Get
            Return prata6
        End Get
        Set(ByVal value As Double)
            prata6 = value
        End Set
    End Property

    Public Property fine_mese5() As Boolean
        Get
            Return pfm5
        End Get
        Set(ByVal value As Boolean)
            pfm5 = value
        End Set
    End Property

    Public Property giorni5() As Integer
        Get
            Return pg5
        End Get
        Set(ByVal value As Integer)
            pg5 = value
        End Set
    End Property

    Public Property rata5() As Double
        Get
            Return prata5
        End Get
        Set(ByVal value As Double)
            prata5 = value
        End Set
    End Property

    Public Property fine_mese4() As Boolean
        Get
            Return pfm4
        End Get
        Set(ByVal value As Boolean)
            pfm4 = value
        End Set
    End Property

    Public Property giorni4() As Integer
        Get
            Return pg4
        End Get
        Set(ByVal value As Integer)
            pg4 = value
        End Set
    End Property

    Public Property rata4() As Double
        Get
            Return prata4
        End Get
        Set(ByVal value As Double)
            prata4 = value
        End Set
    End Property

    Public Property fine_mese3() As Boolean
        Get
            Return pfm3
        End Get
        Set(ByVal value As Boolean)
            pfm3 = value
        End Set
    End Property

    Public Property giorni3() As Integer
        Get
            Return pg3
        End Get
        Set(ByVal value As Integer)
            pg3 = value
        End Set
    End Property

    Public Property rata3() As Double
        Get
            Return prata3
        End Get
        Set(ByVal value As Double)
            prata3 = value
        End Set
    End Property

    Public Property fine_mese2() As Boolean
        Get
            Return pfm2
        End Get
        Set(ByVal value As Boolean)
            pfm2 = value
        End Set
    End Property

    Public Property giorni2() As Integer
        Get
            Return pg2
        End Get
        Set(ByVal value As Integer)
            pg2 = value
        End Set
    End Property

    Public Property rata2() As Double
        Get
            Return prata2
        End Get
        Set(ByVal value As Double)
            prata2 = value
        End Set
    End Property

    Public Property fine_mese1() As Boolean
        Get
            Return pfm1
        End Get
        Set(ByVal value As Boolean)
            pfm1 = value
        End Set
    End Property

    Public Property giorni1() As Integer
        Get
            Return pg1
        End Get
        Set(ByVal value As Integer)
            pg1 = value
        End Set
    End Property

    Public Property rata1() As Double
        Get
            Return prata1
        End Get
        Set(ByVal value As Double)
            prata1 = value
        End Set
    End Property

    Public Property descrizione_pagamento() As String
        Get
            Return pden
        End Get
        Set(ByVal value As String)
            pden = value
        End Set
    End Property

    ''' <summary>
    ''' The delete and detail lookups in the manager read only this value from the object they are
    ''' given.
    ''' </summary>
    Public Property id_pagamento() As Integer
        Get
            Return pid
        End Get
        Set(ByVal value As Integer)
            pid = value
        End Set
    End Property
End Class
