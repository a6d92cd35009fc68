' Clears the category text box and sets info.fk_categoria_sian to 0, creating a new model_articoli
' first when info is Nothing.
Partial Public Class view_articoli
    Inherits System.Windows.Forms.Form

    Private Sub azzera_campo_categorie()
        Try
            txtcategoria.Text = ""
            If IsNothing(info) Then
                info = New model_articoli
                info.fk_categoria_sian = 0
            Else
                info.fk_categoria_sian = 0
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            ' Any failure shows the message, then disposes this form.
            Me.Dispose()
        End Try
    End Sub

End Class
