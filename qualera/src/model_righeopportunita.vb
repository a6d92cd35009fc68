''' <summary>
''' One line of a price offer (righe_opportunita).
''' </summary>
Public Class model_righeopportunita

    ''' <summary>
    ''' annorg, fkarticolo, fktestata_opportunita and idrigo read 0 until assigned.
    ''' </summary>
    Public Property annorg As Integer
    Public Property barcode As String
    Public Property codice_articolo As String
    Public Property colore As String
    Public Property coloreRicerca As String
    Public Property descrizione_articolo As String
    Public Property fkarticolo As Integer
    Public Property fktestata_opportunita As Integer
    Public Property idrigo As Integer
    Public Property ivato As Boolean
    ''' <summary>
    ''' The class does not derive utileeuro or utilepercentuale from prezzo and prezzo_acquisto, so
    ''' whoever fills it must set them too.
    ''' </summary>
    Public Property prezzo As Double
    Public Property prezzo_acquisto As Double
    Public Property scalarinoRicerca As String
    Public Property taglia As String
    Public Property utileeuro As Double
    Public Property utilepercentuale As Double

End Class
