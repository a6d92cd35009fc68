''' <summary>
''' One container (recipienti) with its warehouse, capacity and lease data.
''' </summary>
Public Class model_recipienti

    Public Property affitto As Boolean
    Public Property capacita As Double
    Public Property codfisc_locatore As String
    Public Property codice_recipiente As String
    ''' <summary>
    ''' Both Date properties read Date.MinValue when left unset, since Date is a value type.
    ''' </summary>
    Public Property data_fine_contratto As Date
    Public Property data_registrazione As Date
    Public Property denominazione_magazzino As String
    Public Property esporta_sian As Boolean
    Public Property fk_magazzino As Integer
    Public Property fkregistro As Integer
    Public Property fkum As Integer
    Public Property id_recipiente As Integer
    Public Property idlottorec As String
    Public Property nascondi_recipiente As Boolean
    ''' <summary>
    ''' posizione is an Integer here, while model_righeDocumenti keeps a field of the same name as a
    ''' String.
    ''' </summary>
    Public Property posizione As Integer
    Public Property um As String

End Class
