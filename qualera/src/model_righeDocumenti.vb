''' <summary>
''' One document line (righe_documenti) with the article, packaging, lot, VAT and amounts, plus the
''' lookup fields read with it. Written and read by manager_bancadati.
''' </summary>
Public Class model_righeDocumenti

    Public Property annata As String
    Public Property anno As Integer
    Public Property barcode As String
    Public Property codice_articolo As String
    Public Property codice_iva As String
    Public Property codice_lotto As String
    ''' <summary>
    ''' colli, pedane and totcolli are Double, so fractional counts are kept as they are.
    ''' </summary>
    Public Property colli As Double
    Public Property colore As String
    Public Property coloreRicerca As String
    ''' <summary>
    ''' conteggio_acolli, magazzino, ritenuta and spese_accessorie are Boolean flags that stay False
    ''' unless set.
    ''' </summary>
    Public Property conteggio_acolli As Boolean
    ''' <summary>
    ''' data reads Date.MinValue when a line is built without it, since Date is a value type and
    ''' cannot be Nothing.
    ''' </summary>
    Public Property data As Date
    Public Property descrizione_articolo As String
    Public Property descrizione_imballo As String
    Public Property descrizione_iva As String
    Public Property descrizione_pedana As String
    Public Property descrizione_recipiente As String
    Public Property descrizione_sotto_imballo As String
    Public Property differenza As Double
    Public Property fk_anagrafica As Integer
    Public Property fk_articolo As Integer
    Public Property fk_imballo As Integer
    Public Property fk_iva As Integer
    ''' <summary>
    ''' The fk_ keys, id_riga and numero are Integer, so an unset key reads 0 rather than Nothing.
    ''' </summary>
    Public Property fk_lotto_confezionato As Integer
    Public Property fk_pedana As Integer
    Public Property fk_recipiente As Integer
    Public Property fk_sottoimballo As Integer
    Public Property fk_testata As Integer
    Public Property id_riga As Integer
    Public Property importo_ivato As Double
    Public Property importo_netto As Double
    Public Property importo_netto_acquisto As Double
    Public Property imposta As Double
    Public Property iva As Double
    Public Property lettera As String
    Public Property lottorec As String
    Public Property magazzino As Boolean
    Public Property note_rigo As String
    Public Property numero As Integer
    Public Property partImage As String
    Public Property pedane As Double
    Public Property peso_lordo As Double
    Public Property peso_lordo_cassetta As Double
    Public Property peso_netto As Double
    Public Property peso_netto_cassetta As Double
    ''' <summary>
    ''' posizione is text here, unlike the Integer posizione of model_recipienti.
    ''' </summary>
    Public Property posizione As String
    Public Property prezzo_acquisto As Double
    Public Property prezzo_ivato As Double
    Public Property prezzo_netto As Double
    Public Property prezzo_ordine As Double
    Public Property prezzo_scontato As Double
    Public Property ritenuta As Boolean
    Public Property scalarinoRicerca As String
    ''' <summary>
    ''' sconto is a String, not a number, so it is not a numeric amount by type; prezzo_scontato is
    ''' the separate Double.
    ''' </summary>
    Public Property sconto As String
    Public Property spese_accessorie As Boolean
    Public Property taglie As String
    Public Property targa As String
    Public Property tipo_documento As String
    Public Property tipologia As String
    Public Property totcolli As Double
    Public Property um As String
    ''' <summary>
    ''' The class computes nothing itself: utile_percentuale and utile_rigo keep whatever the code
    ''' that fills the line assigns, and stay 0 otherwise.
    ''' </summary>
    Public Property utile_percentuale As Double
    Public Property utile_rigo As Double

End Class
