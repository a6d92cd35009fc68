''' <summary>
''' One payment type (tipi_pagamenti): up to six instalments, each with its days (giorniN), its
''' percentage of the total (rataN) and an end-of-month flag (fine_meseN).
''' </summary>
Public Class model_tipi_pagamenti

    Public Property descrizione_pagamento As String
    Public Property descrizione_pagamento_fe As String
    Public Property fine_mese1 As Boolean
    Public Property fine_mese2 As Boolean
    Public Property fine_mese3 As Boolean
    Public Property fine_mese4 As Boolean
    Public Property fine_mese5 As Boolean
    Public Property fine_mese6 As Boolean
    Public Property giorni1 As Integer
    Public Property giorni2 As Integer
    Public Property giorni3 As Integer
    Public Property giorni4 As Integer
    Public Property giorni5 As Integer
    Public Property giorni6 As Integer
    Public Property id_pagamento As Integer
    Public Property rata1 As Double
    Public Property rata2 As Double
    Public Property rata3 As Double
    Public Property rata4 As Double
    Public Property rata5 As Double
    Public Property rata6 As Double

End Class
