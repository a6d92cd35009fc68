''' <summary>
''' One VAT summary entry of an electronic invoice: totals of the lines that share one rate.
''' </summary>
Public Class model_riepilogoIva

    Public Property codice_iva As String
    Public Property descrizione_iva As String
    Public Property fk_iva As Integer
    Public Property iva As Double
    Public Property totale_imponibile As Double
    Public Property totale_imposta As Double

End Class
