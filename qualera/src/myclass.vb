''' <summary>
''' Plain data classes holding only auto-implemented properties and no methods, so any checking or
''' conversion of their values belongs to the code that fills or reads them.
''' </summary>
Public Class caricaFattura
    Property dataFile As String
    Property credential As String
    Property domain As String
End Class
Public Class fattureSdi

    Property id As String
    Property mittente As String
    Property status As String
    ''' <summary>
    ''' Date is a value type, so an unset date reads as Date.MinValue, not Nothing.
    ''' </summary>
    Property data_documento As Date
    Property number As String
    Property data_invio As Date
    Property nomefile As String
    Property statusDescription As String
    Property idSdi As String
    Property codice_errore As String
    Property creationDate As Date

End Class
Public Class invoices


    Property number As String
    Property invoiceDate As Date
    Property status As String
    Property statusDescription As String

End Class
Public Class autetinfication

    Property NumeroToken As String
    Property secondiDurata As Integer
    Property tokenRefresh As String
    ''' <summary>
    ''' With no As clause, this property and the next are typed Object and accept any value.
    ''' </summary>
    Property dataOraInizio
    Property dataOraFine
    Property user As String
End Class
