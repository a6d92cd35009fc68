' Loads the notifications for the company from a SOAP web service and shows them in the grid.
' aggiorna reads company record 1 through its manager, passes that record's partita_iva to
' elenco_notifiche, and copies the DATA, MESS and RISP columns of the returned "notifiche" table
' into dtgrid. It runs when the form loads and again from the toolbar button.
Imports System.Data.OleDb
Imports ixtelio
Public Class view_elenco_notifiche


    Private Sub aggiorna()
        Dim wb As qualera.ServiceReference1.primoaccessoSoapClient = Nothing
        Try
            Dim azienda As New tabella_azienda
            azienda.id_azienda = 1
            Dim mng_azienda As New manager_tabella_azienda(stringa_di_connesione)
            azienda = mng_azienda.dettagli_record(azienda)
            mng_azienda = Nothing

            wb = New qualera.ServiceReference1.primoaccessoSoapClient
            Dim dts As DataSet = wb.elenco_notifiche(azienda.partita_iva)
            wb.Close()
            azienda = Nothing
            Dim dt As DataTable = dts.Tables("notifiche")
            ' The grid is emptied before refilling, so repeated refreshes do not stack duplicate
            ' rows.
            dtgrid.Rows.Clear()
            For i = 0 To dt.Rows.Count - 1
                dtgrid.Rows.Add(dt.Rows(i)("DATA"), dt.Rows(i)("MESS"), dt.Rows(i)("RISP"))
            Next
            dt = Nothing
            dts = Nothing
            wb = Nothing

        Catch ex As Exception
            ' Abort discards the client without the graceful shutdown that Close attempts, which
            ' can itself throw on a faulted channel.
            If wb IsNot Nothing Then wb.Abort()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    Private Sub view_elenco_notifiche_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        aggiorna()
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        aggiorna()
    End Sub
End Class
