''' <summary>
''' Classe che astrae la tabella delle Sottocategorie di prodotto
''' </summary>
''' <remarks>
''' Si crea un oggetto di tipo tabella_sottocategoria, si compila le sue propriet&#224; pubbliche per mappare tutti i campi
''' della tabella che si vuole creare.
''' </remarks>
Public Class tabella_sottocategoria

    ''' <summary>
    '''campo Id della tabella
    ''' </summary>
    ''' <remarks>tipo di dato INTEGER PRIMARY KEY </remarks>
    Private pid As Integer
    
    ''' <summary>
    ''' campo chiave esterna di riferimento alla tabella categorie
    ''' </summary>
    ''' <remarks>tipo di dato INTEGER</remarks>
    Private pidcat As Integer

    ''' <summary>
    ''' campo Descrizione della tabella
    ''' </summary>
    ''' <remarks>tipo di dato VARCHAR(250)</remarks>
    Private pdesc As String


    ''' <summary>
    ''' Category text filled only from the ds_cat column of the join in elenco_record and
    ''' dettagli_record. Inserts and updates never write it, so setting it has no effect on the
    ''' table.
    ''' </summary>
    Private pdesccat As String

    ''' <summary>
    ''' Campo descrizione categoria
    ''' </summary>
    ''' <value>
    ''' Si passa una stringa contenente la descrizione della categoria del prodotto
    ''' </value>
    ''' <returns>
    ''' Restituisce la descrizione della categoria del prodotto
    ''' </returns>
    Public Property descrizione_categoria() As String
        Get
            Return pdesccat
        End Get
        Set(ByVal value As String)
            pdesccat = value
        End Set
    End Property

    ''' <summary>
    ''' An empty or Nothing value is rejected by campi_obbligatori before any insert or update.
    ''' </summary>
    Public Property descrizione_sottocategoria() As String
        Get
            Return pdesc
        End Get
        Set(ByVal value As String)
            pdesc = value
        End Set
    End Property

    ''' <summary>
    ''' Campo codice della categoria prodotto
    ''' </summary>
    ''' <value>
    ''' Si passa un intero contenente il codice della categoria del prodotto
    ''' </value>
    ''' <returns>
    ''' Restituisce il codice della categoria del prodotto
    ''' </returns>
    Public Property fk_idcategoria() As Integer
        Get
            Return pidcat
        End Get
        Set(ByVal value As Integer)
            pidcat = value
        End Set
    End Property

    ''' <summary>
    ''' Zero counts as missing in campi_obbligatori. New values come from contatore_record instead
    ''' of an autoincrement.
    ''' </summary>
    Public Property id_sottocategoria() As Integer
        Get
            Return pid
        End Get
        Set(ByVal value As Integer)
            pid = value
        End Set
    End Property
End Class
