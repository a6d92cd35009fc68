''' <summary>
''' One packaging type (imballi) with its weights, supplier and VAT rate.
''' </summary>
Public Class model_imballi

    Public Property blocca_aliquota As Boolean
    Public Property codice_iva As String
    Public Property codice_lotto As String
    Public Property descrizione_fornitore As String
    ''' <summary>
    ''' viewImballi also uses an instance as a search filter, setting only this field to the search
    ''' box text.
    ''' </summary>
    Public Property descrizione_imballo As String
    Public Property descrizione_iva As String
    Public Property descrizione_sotto_imballo As String
    Public Property fk_fornitore As Integer
    Public Property fk_iva As Integer
    Public Property fk_um As Integer
    ''' <summary>
    ''' viewImballi fills its grid with id_imballo, descrizione_imballo, peso_netto, peso_lordo and
    ''' tara, in that order.
    ''' </summary>
    Public Property id_imballo As Integer
    Public Property peso_lordo As Double
    Public Property peso_netto As Double
    Public Property scorta_minima As Double
    Public Property tara As Double
    Public Property um As String

End Class
