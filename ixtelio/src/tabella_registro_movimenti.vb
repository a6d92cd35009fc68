''' <summary>
''' Plain data holder for one registro_movimenti row. Column mapping: descrizione is
''' descrizione_registro, um is usoum, recipienti is rec, lotto_confezionamento is conf, predefinito
''' is predr. An id_registro of 0 means unset and is rejected on save.
''' </summary>
Public Class tabella_registro_movimenti
    ''' <summary>
    ''' Starts at 0, which validation rejects on save; insert also refuses -1, the value a failed
    ''' counter returns.
    ''' </summary>
    Private pid As Integer
    ''' <summary>
    ''' Starts as Nothing, which validation treats like an empty string and rejects.
    ''' </summary>
    Private pds As String
    ''' <summary>
    ''' May stay Nothing, because insert and update append "" so an empty string is stored.
    ''' </summary>
    Private pum As String
    Private prec As Boolean
    Private pconf As Boolean
    Private polive As Boolean
    Private psansa As Boolean
    Private ppred As Boolean
    ''' <summary>
    ''' When several rows have this True, record_predefinito returns only the first row the engine
    ''' reads.
    ''' </summary>
    Public Property predefinito() As Boolean
        Get
            Return ppred
        End Get
        Set(ByVal value As Boolean)
            ppred = value
        End Set
    End Property
    Public Property sansa() As Boolean
        Get
            Return psansa
        End Get
        Set(ByVal value As Boolean)
            psansa = value
        End Set
    End Property
    ''' <summary>
    ''' dettagli_record_registro_articoli matches only rows where this, sansa, recipienti and
    ''' lotto_confezionamento are all False.
    ''' </summary>
    Public Property olive() As Boolean
        Get
            Return polive
        End Get
        Set(ByVal value As Boolean)
            polive = value
        End Set
    End Property
    Public Property lotto_confezionamento() As Boolean
        Get
            Return pconf
        End Get
        Set(ByVal value As Boolean)
            pconf = value
        End Set
    End Property
    ''' <summary>
    ''' Saving with this and lotto_confezionamento both True is refused with a message.
    ''' </summary>
    Public Property recipienti() As Boolean
        Get
            Return prec
        End Get
        Set(ByVal value As Boolean)
            prec = value
        End Set
    End Property
    Public Property um() As String
        Get
            Return pum
        End Get
        Set(ByVal value As String)
            pum = value
        End Set
    End Property
    Public Property id_registro() As Integer
        Get
            Return pid
        End Get
        Set(ByVal value As Integer)
            pid = value
        End Set
    End Property
    Public Property descrizione() As String
        Get
            Return pds
        End Get
        Set(ByVal value As String)
            pds = value
        End Set
    End Property
End Class
