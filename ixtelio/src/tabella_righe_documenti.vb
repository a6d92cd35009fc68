''' <summary>
''' Plain holder for one row of righe_documenti (a line of a document), with the descriptions the
''' lists join to it and the search options of the row lists. It has no logic of its own. Unset
''' Integer and Double fields read as 0, Boolean fields as False, String fields as Nothing.
''' </summary>
Public Class tabella_righe_documenti
    ''' <summary>
    ''' fk_testata and anno together identify the document header: stampa_conferma_partenza sets
    ''' only these two on a filter row to ask elenco_record for that document's rows.
    ''' </summary>
    Public Property fk_testata As Integer
    Public Property anno As Integer
    Public Property id_riga As Integer
    Public Property codice_articolo As String
    Public Property descrizione_articolo As String
    Public Property um As String
    Public Property qta As Double
    Public Property prezzo_netto As Double
    ''' <summary>
    ''' sconto is text, not a number, and the dispatch confirmation copies it unchanged into its
    ''' string "sc" column.
    ''' </summary>
    Public Property sconto As String
    ''' <summary>
    ''' The dispatch confirmation puts importo_netto into its "importo" column, which is typed as
    ''' String.
    ''' </summary>
    Public Property importo_netto As Double
    Public Property iva As Double
    Public Property importo_ivato As Double
    Public Property fk_articolo As Integer
    ''' <summary>
    ''' The dispatch confirmation adds a "Lotto:" line to the article text only when this is not
    ''' empty; VB string equality treats Nothing as empty, so Nothing is skipped too.
    ''' </summary>
    Public Property codice_lotto As String
    ''' <summary>
    ''' Each row's peso_lordo is added to the gross-weight total totlrd, and peso_netto below to
    ''' totnt, with no check on the value.
    ''' </summary>
    Public Property peso_lordo As Double
    Public Property fk_imballo As Integer
    Public Property descrizione_imballo As String
    ''' <summary>
    ''' colli is added to the case total totcl; with 10 and 5 on two rows, totcl is 15.
    ''' </summary>
    Public Property colli As Double
    Public Property peso_netto As Double
    Public Property fk_iva As Integer
    Public Property codice_iva As String
    Public Property descrizione_iva As String
    Public Property imposta As Double
    Public Property fk_recipiente As Integer
    Public Property note As Boolean
    ''' <summary>
    ''' A non-empty annata adds an "Annata" line to the article text.
    ''' </summary>
    Public Property annata As String
    Public Property fkregistro As Integer
    Public Property fk_nomeclatore As Integer
    Public Property fk_lotto_confezionato As Integer
    ''' <summary>
    ''' The pallet line is printed only when pedane is above 0; with pedane 3, colli1 40 and pallet
    ''' type EPAL it reads "N.° Pedane 3X40 Tipo EPAL".
    ''' </summary>
    Public Property pedane As Double
    ''' <summary>
    ''' When colli1 is 0, the "X" and the count are left out of the pallet line.
    ''' </summary>
    Public Property colli1 As Double
    Public Property conteggio_acolli As Boolean
    Public Property prezzo_acquisto As Double
    Public Property utile_rigo As Double
    Public Property note_rigo As String
    Public Property prezzo_ordine As Double
    Public Property utile_percentuale As Double
    Public Property importo_netto_acquisto As Double
    Public Property tipo_fatturato As String
    Public Property peso_netto_cassetta As Double
    Public Property peso_lordo_cassetta As Double
    Public Property posizione As String
    Public Property targa As String
    Public Property rigo_ddt As Integer
    Public Property testata_ddt As Integer
    Public Property anno_ddt As Integer
    Public Property id_lotto_recipiente As String
    Public Property fk_pedana As Integer
    Public Property colore As String
    Public Property taglie As String
    Public Property barcode As String
    Public Property confezionato As Boolean
    Public Property prezzo_ivato As Double
    Public Property fk_sottoimballo As Integer
    Public Property lottorec As String

    ' Descriptions and values read from the joined tables or computed by the lists.
    Public Property biologico As Boolean
    Public Property causale_documento As String
    Public Property codice_nomeclatore As String
    Public Property contoterzi As Boolean
    Public Property data As Date
    Public Property descrizione_anagrafica As String
    Public Property descrizione_origine_specifica As String
    ''' <summary>
    ''' The pallet line ends with this description, placed after " Tipo ".
    ''' </summary>
    Public Property descrizione_pedana As String
    ''' <summary>
    ''' A non-empty recipiente description adds a "RECIPIENTE" line to the article text.
    ''' </summary>
    Public Property descrizione_recipiente As String
    Public Property estrattoafreddo As Boolean
    Public Property evaso As Boolean
    Public Property fatturato As Boolean
    Public Property fk_agente As Integer
    Public Property fk_anagrafica As Integer
    Public Property fk_magazzino As Integer
    Public Property fk_tipodoc As Integer
    Public Property fk_trasportatore As Integer
    Public Property fkcategoriesian As Integer
    Public Property fkoriginesian As Integer
    Public Property fondo_provenienza As Integer
    Public Property inconversione As Boolean
    Public Property lettera As String
    Public Property mese As String
    Public Property numero As String
    Public Property pagato As Boolean
    Public Property partita_iva As String
    Public Property prima_spremitura As Boolean
    Public Property provincia As String
    Public Property saldo As Double
    Public Property saldoqta As Double
    Public Property tipo_documento As String
    Public Property tipologia As String

    ' Search options and flags that the managers and the forms read; not stored.
    Public Property attiva_ricerca_saldo_prodotto As Boolean
    Public Property attivasoloarticolo As Boolean
    Public Property attive As Boolean
    Public Property passive As Boolean
    Public Property riporto_saldo_euro As Boolean
    Public Property riporto_saldo_qta As Boolean
End Class
