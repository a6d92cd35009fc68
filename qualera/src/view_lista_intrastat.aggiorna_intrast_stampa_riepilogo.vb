' Handles two toolbar actions on the Intrastat list form: saving a numeric value from a text box
' through the company-table manager, and printing the summary for the list already loaded.
Imports ixtelio

Partial Public Class view_lista_intrastat
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripButton2_Click(sender As Object, e As System.EventArgs) Handles ToolStripButton2.Click
        Try

            If Not IsNumeric(txtintra.Text) Then
                MsgBox("Specificare un valore numerico", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub
            End If

            Dim abd As New tabella_azienda
            ' CInt rounds fractional input ("2.5" becomes 2) and throws on values beyond Integer
            ' range, and the Catch below shows that error's message.
            abd.idintrasta = CInt(txtintra.Text)
            Dim mng As New manager_tabella_azienda(stringa_di_connesione)
            ' A False result shows no message.
            If mng.aggiorna_intrast(abd.idintrasta) Then
                MsgBox("Aggiornamento avvenuto con successo", MsgBoxStyle.Information, "DrateZo")
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    Private Sub dtgrid_rag_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid_rag.CellContentClick

    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As System.EventArgs) Handles ToolStripButton4.Click

        ' Until a list is loaded, the button does nothing.
        If Not IsNothing(lststampa) Then
            ' The period label is the pickers' text when the printed list was loaded.
            stampa_riepilogo_intrastat(lststampa, periodo_lststampa)
        End If

    End Sub
End Class
