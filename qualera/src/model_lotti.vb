''' <summary>
''' One lot (lotti) as manager_bancadati reads and writes it.
''' </summary>
Public Class model_lotti

    Public Property annata As String
    Public Property anno As Integer
    Public Property codice_lotto As String
    ''' <summary>
    ''' The three Date properties are value types, so a lot built without them holds Date.MinValue
    ''' (midnight, 1 January of year 1) rather than Nothing, and an unset date cannot be told apart
    ''' from that value.
    ''' </summary>
    Public Property data_creazione As Date
    Public Property data_documento As Date
    Public Property data_scadenza As Date
    Public Property denominazione_fornitore As String
    Public Property descrizione_articolo As String
    Public Property descrizione_cultivar As String
    Public Property descrizione_fondo As String
    Public Property descrizione_magazzino As String
    Public Property descrizione_recipiente As String
    ''' <summary>
    ''' The Integer keys likewise read 0 until assigned.
    ''' </summary>
    Public Property fk_articolo As Integer
    Public Property fk_cultivar As Integer
    Public Property fk_fornitore As Integer
    Public Property fk_magazzino As Integer
    Public Property fk_recipiente As Integer
    Public Property fkfondo_1 As Integer
    Public Property fkum As Integer
    Public Property id_lotto As Integer
    Public Property id_lotto_indice As Integer
    Public Property numero_documento As String
    Public Property particella As String
    Public Property um As String

End Class
