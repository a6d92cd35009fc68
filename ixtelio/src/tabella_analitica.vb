''' <summary>
''' Holds one row of the analitica table as properties that read and write private fields with no
''' checks, so manager_tabella_analitica can fill and read it one column at a time. The two integers
''' are the row key and the article key. Every measurement and its limit is kept as a string, just
''' as the VARCHAR columns store it.
''' </summary>
Public Class tabella_analitica
    ''' <summary>
    ''' Backs id, the idanalitica key; the database does not assign it, so it must be set before
    ''' inserimento_record, for example from contatore_record.
    ''' </summary>
    Private pid As Integer
    ''' <summary>
    ''' Backs fk_articolo, column fkartc, which elenco_record joins to articoli.id_prodotto.
    ''' </summary>
    Private pfkart As Integer
    ''' <summary>
    ''' Text fields keep whatever string is assigned; the manager writes Nothing as an empty string
    ''' and reads NULL back as an empty string.
    ''' </summary>
    Private pacid As String
    Private pper As String
    Private pperlim As String
    Private pk232 As String
    Private pk232lim As String
    Private pk270 As String
    Private pk270lim As String
    Private pdeltak As String
    Private pdeltaklim As String
    Private pstigm As String
    Private pstiglim As String
    Private palich As String
    Private palchlim As String
    ''' <summary>
    ''' Backs aciditalimite, stored in column acdlim.
    ''' </summary>
    Private pacidlim As String
    ''' <summary>
    ''' Backs descrizione_articolo, filled only by elenco_record from the joined
    ''' articoli.descrizione; insert and update never write it.
    ''' </summary>
    Private pdsart As String
    Public Property descrizione_articolo() As String
        Get
            Return pdsart
        End Get
        Set(ByVal value As String)
            pdsart = value
        End Set
    End Property
    Public Property aciditalimite() As String
        Get
            Return pacidlim
        End Get
        Set(ByVal value As String)
            pacidlim = value
        End Set
    End Property
    Public Property alchilim() As String
        Get
            Return palchlim
        End Get
        Set(ByVal value As String)
            palchlim = value
        End Set
    End Property
    Public Property alchi() As String
        Get
            Return palich
        End Get
        Set(ByVal value As String)
            palich = value
        End Set
    End Property
    Public Property stigmalim() As String
        Get
            Return pstiglim
        End Get
        Set(ByVal value As String)
            pstiglim = value
        End Set
    End Property
    Public Property stigma() As String
        Get
            Return pstigm
        End Get
        Set(ByVal value As String)
            pstigm = value
        End Set
    End Property
    Public Property deltaklim() As String
        Get
            Return pdeltaklim
        End Get
        Set(ByVal value As String)
            pdeltaklim = value
        End Set
    End Property
    Public Property deltak() As String
        Get
            Return pdeltak
        End Get
        Set(ByVal value As String)
            pdeltak = value
        End Set
    End Property
    Public Property k270lim() As String
        Get
            Return pk270lim
        End Get
        Set(ByVal value As String)
            pk270lim = value
        End Set
    End Property
    Public Property k270() As String
        Get
            Return pk270
        End Get
        Set(ByVal value As String)
            pk270 = value
        End Set
    End Property
    Public Property k232lim() As String
        Get
            Return pk232lim
        End Get
        Set(ByVal value As String)
            pk232lim = value
        End Set
    End Property
    Public Property k232() As String
        Get
            Return pk232
        End Get
        Set(ByVal value As String)
            pk232 = value
        End Set
    End Property
    ''' <summary>
    ''' Stored in the column persoslim, whose name differs from this property's.
    ''' </summary>
    Public Property perossidi_lim() As String
        Get
            Return pperlim
        End Get
        Set(ByVal value As String)
            pperlim = value
        End Set
    End Property
    Public Property perossidi() As String
        Get
            Return pper
        End Get
        Set(ByVal value As String)
            pper = value
        End Set
    End Property
    Public Property acidita() As String
        Get
            Return pacid
        End Get
        Set(ByVal value As String)
            pacid = value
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
    Public Property fk_articolo() As Integer
        Get
            Return pfkart
        End Get
        Set(ByVal value As Integer)
            pfkart = value
        End Set
    End Property

End Class
