''' <summary>
''' Six private fields and an empty constructor; no property or method reads them.
''' </summary>
Public Class tabella_righe_lavorazione_lotti
    Private pid As Integer
    Private pfktst As Integer
    Private pfkanno As Integer
    Private pfklotto As Integer
    Private pfksogg As Integer
    Private pfkqta As Double

    Public Sub New()

    End Sub
End Class
