''' <summary>
''' One bank account row. saldo_banca is not a column of banca; only elenco_record1 fills it, so
''' everywhere else it stays 0.
''' </summary>
Public Class tabella_banche
    ''' <summary>
    ''' Defaults to 0, which campi_obbligatori treats as missing, so an id must be set before insert
    ''' or update, for example from contatore_record.
    ''' </summary>
    Private pid As Integer
    ''' <summary>
    ''' Backs descrizione_banca. The strings start as Nothing, and insert and update append "" to
    ''' them so that an empty string is stored instead of NULL.
    ''' </summary>
    Private pden As String
    Private piban As String
    Private pbic As String
    Private psaldo As Double

    Public Property saldo_banca() As Double
        Get
            Return psaldo
        End Get
        Set(ByVal value As Double)
            psaldo = value
        End Set
    End Property

    Public Property bic() As String
        Get
            Return pbic
        End Get
        Set(ByVal value As String)
            pbic = value
        End Set
    End Property

    Public Property iban() As String
        Get
            Return piban
        End Get
        Set(ByVal value As String)
            piban = value
        End Set
    End Property
    Public Property descrizione_banca() As String
        Get
            Return pden
        End Get
        Set(ByVal value As String)
            pden = value
        End Set
    End Property
    ''' <summary>
    ''' A value of -1 is the failure result of contatore_record, and inserimento_record rejects it.
    ''' </summary>
    Public Property id_banca() As Integer
        Get
            Return pid
        End Get
        Set(ByVal value As Integer)
            pid = value
        End Set
    End Property
End Class
