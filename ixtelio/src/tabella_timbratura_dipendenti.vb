''' <summary>
''' Holds one attendance row: id_timbratura, anno, data, fk_dipendente and denominazione_dipendente
''' as typed values. entrata_1 to entrata_4 and uscita_1 to uscita_4 form four pairs, and ordinarie,
''' straordinarie, assenza and ore_lavorate are the remaining values. Those twelve properties wrap
''' fields declared without a type, so they are Object and give back whatever was stored, whether a
''' time, a number, Nothing or DBNull, unchanged. Nothing in the class relates the pairs to the
''' totals or computes anything, so any consistency between them is up to the code that fills the
''' object.
''' </summary>
Public Class tabella_timbratura_dipendenti
    Private pid As Integer
    Private pann As Integer
    Private pdt As DateTime
    Private pfkdip As Integer

    Private pdsdip As String
    Private pe1
    Private pu1
    Private pe2
    Private pu2


    Private pe3
    Private pu3
    Private pe4
    Private pu4

    Private pord
    Private pstrord
    Private pass
    Private porlav
    Public Property ore_lavorate() As Object
        Get
            Return porlav
        End Get
        Set(ByVal value As Object)
            porlav = value
        End Set
    End Property

    Public Property assenza() As Object
        Get
            Return pass
        End Get
        Set(ByVal value As Object)
            pass = value
        End Set
    End Property

    Public Property straordinarie() As Object
        Get
            Return pstrord
        End Get
        Set(ByVal value As Object)
            pstrord = value
        End Set
    End Property


    Public Property ordinarie() As Object
        Get
            Return pord
        End Get
        Set(ByVal value As Object)
            pord = value
        End Set
    End Property
    Public Property uscita_4() As Object
        Get
            Return pu4
        End Get
        Set(ByVal value As Object)
            pu4 = value
        End Set
    End Property


    Public Property entrata_4() As Object
        Get
            Return pe4
        End Get
        Set(ByVal value As Object)
            pe4 = value
        End Set
    End Property
    Public Property uscita_3() As Object
        Get
            Return pu3
        End Get
        Set(ByVal value As Object)
            pu3 = value
        End Set
    End Property


    Public Property entrata_3() As Object
        Get
            Return pe3
        End Get
        Set(ByVal value As Object)
            pe3 = value
        End Set
    End Property
    Public Property uscita_2() As Object
        Get
            Return pu2
        End Get
        Set(ByVal value As Object)
            pu2 = value
        End Set
    End Property


    Public Property entrata_2() As Object
        Get
            Return pe2
        End Get
        Set(ByVal value As Object)
            pe2 = value
        End Set
    End Property
    Public Property uscita_1() As Object
        Get
            Return pu1
        End Get
        Set(ByVal value As Object)
            pu1 = value
        End Set
    End Property


    Public Property entrata_1() As Object
        Get
            Return pe1
        End Get
        Set(ByVal value As Object)
            pe1 = value
        End Set
    End Property
    Public Property denominazione_dipendente() As String
        Get
            Return pdsdip
        End Get
        Set(ByVal value As String)
            pdsdip = value
        End Set
    End Property
    Public Property fk_dipendente() As Integer
        Get
            Return pfkdip
        End Get
        Set(ByVal value As Integer)
            pfkdip = value
        End Set
    End Property

    Public Property data() As DateTime
        Get
            Return pdt
        End Get
        Set(ByVal value As DateTime)
            pdt = value
        End Set
    End Property
    Public Property anno() As Integer
        Get
            Return pann
        End Get
        Set(ByVal value As Integer)
            pann = value
        End Set
    End Property
    Public Property id_timbratura() As Integer
        Get
            Return pid
        End Get
        Set(ByVal value As Integer)
            pid = value
        End Set
    End Property
End Class
