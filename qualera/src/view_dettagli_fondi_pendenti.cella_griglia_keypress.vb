Partial Public Class view_dettagli_fondi_pendenti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handler given to the editing control of the quantity and value columns (4 to 6) of the
    ''' grid: a typed dot becomes the decimal comma, as in the form's own number boxes.
    ''' </summary>
    Private Sub cella_griglia_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Select Case dtgrid.CurrentCellAddress.X
            Case 4, 5, 6
                If e.KeyChar = "."c Then
                    e.KeyChar = ","c
                End If
        End Select
    End Sub

End Class
