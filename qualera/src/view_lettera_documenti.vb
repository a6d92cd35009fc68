' Edits the lettera_documenti text stored on the company record with id_azienda 1. Load copies
' that text into TextBox1. Button1 reads the record again, replaces only that field with the box's
' text, writes the record back and closes with OK.
Imports ixtelio

Public Class view_lettera_documenti

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim info_azienda As New tabella_azienda
        info_azienda.id_azienda = 1
        Dim manager_azienda As New manager_tabella_azienda(stringa_di_connesione)
        ' The full record is re-read before the edit, so aggiornamento_record gets the other
        ' stored fields rather than the blanks of a new tabella_azienda.
        info_azienda = manager_azienda.dettagli_record(info_azienda)
        info_azienda.lettera_documenti = TextBox1.Text
        manager_azienda.aggiornamento_record(info_azienda)
        Me.DialogResult = DialogResult.OK
    End Sub
    Private Sub view_lettera_documenti_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'carico la lettera documenti
        Dim info_azienda As New tabella_azienda
        info_azienda.id_azienda = 1
        Dim manager_azienda As New manager_tabella_azienda(stringa_di_connesione)
        info_azienda = manager_azienda.dettagli_record(info_azienda)
        TextBox1.Text = info_azienda.lettera_documenti
    End Sub

End Class
