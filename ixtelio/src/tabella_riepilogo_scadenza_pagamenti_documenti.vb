''' <summary>
''' Plain holder for one instalment of riepilogo_scadenza_pagamento_documenti (the payment schedule
''' of a document), with the descriptions the schedule list joins to it and its search options. It
''' has no logic of its own. Unset Integer and Double fields read as 0, Boolean fields as False,
''' String fields as Nothing.
''' </summary>
Public Class tabella_riepilogo_scadenza_pagamenti_documenti
    Public Property id_riepilogo_scadenza As Integer
    Public Property anno As Integer
    Public Property fk_testata As Integer
    Public Property fk_idtipopagamento As Integer
    Public Property scadenza As Date
    Public Property importo As Double
    Public Property saldata As Boolean
    Public Property annotazione As String
    Public Property fk_soggetto As Integer
    Public Property fkbanca As Integer
    Public Property entrate As Double
    Public Property uscite As Double
    Public Property causale_pagamento As String
    Public Property acconto As Double
    Public Property fattura_sdi As String
    Public Property posizione As String
    Public Property fk_causale_pagamento As Integer
    Public Property assegno_numero As String
    Public Property fkrisorsa As Integer
    Public Property modalita_pagamento As String
    Public Property elenco_movimenti As List(Of tabella_movimenti_magazzino)

    ''' <summary>
    ''' Object rather than Date so that an instalment not yet cashed can stay Nothing or hold a
    ''' database null; the manager writes it only when IsDate says it holds a date.
    ''' </summary>
    Public Property data_incasso As Object

    ' Descriptions and values read from the joined tables or computed by the lists.
    Public Property data_documento As Date
    Public Property descrizione_banca As String
    Public Property descrizione_causale_pagamento As String
    Public Property descrizione_tipo_pagamento As String
    Public Property dstipodoc As String
    Public Property entrate_reali As Double
    Public Property fk_tipodocumento As Integer
    Public Property lettera_documento As String
    Public Property numero_documento As Integer
    Public Property risorsa As String
    Public Property soggetto As String
    Public Property uscite_reali As Double

    ' Search options and flags that the managers and the forms read; not stored.
    Public Property cerca_per_data_incasso As Boolean
    Public Property ordina_per_dataincasso As Boolean
    Public Property solo_entrate As Boolean
    Public Property solo_uscite As Boolean
End Class
