' Plain data classes with auto-implemented properties only: one holds a sent invoice's status,
' dates and identifiers, the other carries an upload request as three strings.
Imports Ionic.Zip
Public Class tabella_fatture_inviate
    Public Property statusDescription As String
    Public Property nomefile As String
    Public Property data_invio As DateTime
    Public Property data_documento As DateTime
    Public Property mittente As String
    Public Property id As String
    Public Property number As String
    Public Property status As String
End Class


#Region "UPLOAD INVOICE"
Public Class uploadinvoice
    Public Property domain As String
    Public Property credential As String
    Public Property dataFile As String

End Class

#End Region
