''' <summary>
''' On load, resizes the form's font to the saved size setting, keeping its family.
''' </summary>
Public Class view_pres

    Private Sub view_pres_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Font = New Font(Me.Font.FontFamily, My.Settings.dimensione_font)
    End Sub
End Class
