' Edits one year-description record, always with id 1, through a manager that is built once with
' the connection string and shared by every handler. Loading and the refresh button read the
' record and show its description. The increment and decrement buttons pass the textbox text to
' the manager and show what it returns. Saving inserts when the manager's record list is Nothing
' and updates otherwise.
Imports ixtelio
Imports Newtonsoft.Json

Public Class view_annata

    Dim info As New tabella_annata

    Dim mng As New manager_tabella_annata(stringa_di_connesione)

    Private Sub view_annata_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub


    Private Sub view_annata_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'imposto la grandezza del form
        Me.Font = New Font(Me.Font.FontFamily, My.Settings.dimensione_font)

        info.id_annata = 1
        ' info is replaced by the object returned here, so later handlers keep working on that
        ' instance.
        info = mng.dettagli_record(info)
        txtdenominazione.Text = info.descrizione_annata
    End Sub

    

    Private Sub Salva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Salva.Click

       
        info.id_annata = 1
        info.descrizione_annata = txtdenominazione.Text

        ' Only whether the list is Nothing matters, so an empty list still leads to an update
        ' rather than an insert.
        Dim elenco_sesso As List(Of tabella_annata) = mng.elenco_record()

        Dim OggettoNullo As Boolean

        If IsNothing(elenco_sesso) Then
            OggettoNullo = True
        Else
            OggettoNullo = False
        End If

        

        If OggettoNullo = True Then
            Dim esito As Boolean = mng.inserimento_record(info)

            If esito = True Then
            End If
        Else
            Dim esito As Boolean = mng.aggiornamento_record(info)

            If esito = True Then
            End If
        End If

      
    End Sub


    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnannullannata.Click
        ' Clears only the textbox, so the stored record stays as it was until Salva is pressed.
        txtdenominazione.Text = ""
    End Sub

    Private Sub btnannatt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnannatt.Click
        info.id_annata = 1
        info = mng.dettagli_record(info)
        txtdenominazione.Text = info.descrizione_annata
    End Sub

    Private Sub btndecann_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndecann.Click
        txtdenominazione.Text = mng.decrementa_annata(txtdenominazione.Text)
    End Sub

    Private Sub btnincann_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnincann.Click
        txtdenominazione.Text = mng.incrementa_annata(txtdenominazione.Text)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Setting DialogResult closes the form when it was opened with ShowDialog.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
