''' <summary>
''' Holds one registro_imballaggi_primari row for the manager class: the key pair idregistro and
''' fk_lotto, three foreign keys, lotto text, and the document number and date. It also holds
''' description fields that elenco_record and dettagli_record fill from their LEFT JOINs. Setters
''' store values without any check.
''' </summary>
Public Class tabella_imballaggi_primari
    Private pid As Integer
    ''' <summary>
    ''' campi_obbligatori treats 0 as missing, and inserimento_record rejects -1.
    ''' </summary>
    Public Property idregistro() As Integer
        Get
            Return pid
        End Get
        Set(ByVal value As Integer)
            pid = value
        End Set
    End Property

    Private pfklotto As Integer
    Public Property fk_lotto() As Integer
        Get
            Return pfklotto
        End Get
        Set(ByVal value As Integer)
            pfklotto = value
        End Set
    End Property
    Private pdslotto As String
    Public Property descrizione_lotto() As String
        Get
            Return pdslotto
        End Get
        Set(ByVal value As String)
            pdslotto = value
        End Set
    End Property
    Private pfksogg As Integer
    Public Property fk_soggetto() As Integer
        Get
            Return pfksogg
        End Get
        Set(ByVal value As Integer)
            pfksogg = value
        End Set
    End Property
    Private pdssogg As String
    ''' <summary>
    ''' Filled from anagrafica.denominazione; an unmatched soggetto gives an empty string, not
    ''' Nothing.
    ''' </summary>
    Public Property descrizione_soggetto() As String
        Get
            Return pdssogg
        End Get
        Set(ByVal value As String)
            pdssogg = value
        End Set
    End Property
    Private pfkimb As Integer
    ''' <summary>
    ''' Maps to the fk_imballo column; the manager binds and reads it under that column name.
    ''' </summary>
    Public Property fk_imballaggio() As Integer
        Get
            Return pfkimb
        End Get
        Set(ByVal value As Integer)
            pfkimb = value
        End Set
    End Property
    Private pdsimb As String
    Public Property descrizione_imballaggio() As String
        Get
            Return pdsimb
        End Get
        Set(ByVal value As String)
            pdsimb = value
        End Set
    End Property
    Private pfkarm As Integer
    Public Property fk_aroma() As Integer
        Get
            Return pfkarm
        End Get
        Set(ByVal value As Integer)
            pfkarm = value
        End Set
    End Property
    Private pdsarm As String
    Public Property descrizione_aroma() As String
        Get
            Return pdsarm
        End Get
        Set(ByVal value As String)
            pdsarm = value
        End Set
    End Property
    Dim lpotto As String
    Public Property lotto() As String
        Get
            Return pdslotto
        End Get
        Set(ByVal value As String)
            pdslotto = value
        End Set
    End Property
    Private pndoc As String
    Public Property numero_documento() As String
        Get
            Return pndoc
        End Get
        Set(ByVal value As String)
            pndoc = value
        End Set
    End Property
    Private pdatadoc As Object
    ''' <summary>
    ''' Typed Object so it can hold a date, a date string or the DBNull read from the table. The
    ''' manager saves it as a date only when IsDate accepts it, and otherwise as null.
    ''' </summary>
    Public Property datadoc() As Object
        Get
            Return pdatadoc
        End Get
        Set(ByVal value As Object)
            pdatadoc = value
        End Set
    End Property
End Class
