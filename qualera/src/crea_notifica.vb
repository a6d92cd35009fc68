' On button click, loads the tabella_azienda record with id 1 and sends its partita_iva and
' denominazione, the text of TextBox1 and the current date and time to the crea_notifica SOAP
' operation.
Imports ixtelio
Imports System.Data.SqlClient
Public Class crea_notifica
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim ora As qualera.ServiceReference1.primoaccessoSoapClient = Nothing
        Try
            ora = New qualera.ServiceReference1.primoaccessoSoapClient
            Dim record_tabella_azienda As New tabella_azienda
            record_tabella_azienda.id_azienda = 1


            Dim manager_tabella_azienda As New manager_tabella_azienda(stringa_di_connesione)
            ' dettagli_record takes the record holding only the key set above and returns the
            ' filled record, which replaces it.
            record_tabella_azienda = manager_tabella_azienda.dettagli_record(record_tabella_azienda)
            manager_tabella_azienda = Nothing


            Dim data_odierna As DateTime = Date.Now
            ' Pads each part to two digits, so 9:05:03 becomes "09:05:03".
            Dim ora_odierna As String = data_odierna.Hour.ToString("00") + ":" + data_odierna.Minute.ToString("00") + ":" + data_odierna.Second.ToString("00")
            ' Only a True reply shows the confirmation and disposes the form.
            If ora.crea_notifica(record_tabella_azienda.partita_iva, record_tabella_azienda.denominazione, TextBox1.Text, CDate((Date.Today) + " " + (ora_odierna))) = True Then
                MsgBox("Messaggio inviato correttamente", MsgBoxStyle.Information, "DrateZo")

                Me.Dispose()
            End If

            record_tabella_azienda = Nothing
            ora.Close()
            ora = Nothing
        Catch ex As Exception
            ' Abort is used instead of Close because the client may be in a faulted state.
            If ora IsNot Nothing Then ora.Abort()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try


    End Sub
End Class
