' Event handlers for the goods-out form's document type, price, operation date and container lot
' fields. Enter moves focus to the next field, and the background colour changes as fields gain or
' lose focus. Clearing the document type sets its key to zero in three shared objects:
' info_magazzino, info_magazzino_carico and infotpdc. A container lot is either typed in or built
' from a counter. Either way it is stored in info_magazzino.lottorecipiente and shown next to the
' container code, and only once info_magazzino.fk_recipiente is set.
Imports ixtelio

Partial Public Class view_uscita_merce
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Enter moves focus to txtarticolo, and F1 calls carica_tipodocumento.
    ''' </summary>
    Private Sub txttipodoc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txttipodoc.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtarticolo.Focus()
        End If
        If e.KeyCode = Keys.F1 Then
            carica_tipodocumento()
        End If
    End Sub
    Private Sub txttipodoc_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txttipodoc.LostFocus
        txttipodoc.BackColor = Color.WhiteSmoke
    End Sub
    Private Sub txttipodoc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txttipodoc.TextChanged

    End Sub

    Private Sub txtsoggetto_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtsoggetto.TextChanged

    End Sub
    ''' <summary>
    ''' Zeroes the document type key in all three shared objects along with the text, so none of
    ''' them keeps the old selection.
    ''' </summary>
    Private Sub btncercatipodoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncercatipodoc.Click
        txttipodoc.Text = ""
        info_magazzino.fk_tipodocumento = 0
        info_magazzino_carico.fk_tipodocumento = 0
        infotpdc.id_tipodocumento = 0

    End Sub

    Private Sub txtprezzo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtprezzo.GotFocus
        txtprezzo.BackColor = Color.Bisque
    End Sub
    Private Sub txtprezzo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtprezzo.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtqta.Focus()
        End If
    End Sub
    ''' <summary>
    ''' A typed period is swapped for a comma, so "3.50" ends up as "3,50" in the box.
    ''' </summary>
    Private Sub txtprezzo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtprezzo.KeyPress
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
    End Sub
    Private Sub txtprezzo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtprezzo.LostFocus
        txtprezzo.BackColor = Color.White
    End Sub
    Private Sub txtprezzo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtprezzo.TextChanged

    End Sub
    Private Sub LinkLabel3_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Try
            Dim view_calendario1 As New view_calendario
            ' The date box changes only when the calendar is confirmed with OK. The dialog is
            ' disposed either way.
            If view_calendario1.ShowDialog = Windows.Forms.DialogResult.OK Then
                txtdtopz.Text = view_calendario1.dataselezionata
            End If
            view_calendario1.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Works only while btncercarecscar is enabled and a container is selected.
    ''' </summary>
    Private Sub tlsassegnalottomanuale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsassegnalottomanuale.Click
        If btncercarecscar.Enabled = True Then
            If info_magazzino.fk_recipiente <> 0 Then
                Dim lotto As String = InputBox("Scrivi lotto", "Lotto")
                ' InputBox returns an empty string on Cancel or blank input, so the current lot
                ' stays as it is.
                If lotto <> "" Then
                    ' The container record is read by its id only to get codice_recipiente for the
                    ' display text.
                    Dim recipiente As New tabella_recipienti
                    recipiente.id_recipiente = info_magazzino.fk_recipiente
                    Dim objman_recipiente As New manager_tabella_recipienti(stringa_di_connesione)
                    recipiente = objman_recipiente.dettagli_record(recipiente)
                    objman_recipiente = Nothing
                    info_magazzino.lottorecipiente = lotto
                    txtrecscarico.Text = recipiente.codice_recipiente & " : " & info_magazzino.lottorecipiente
                    recipiente = Nothing
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unlike the manual option, this does not check whether btncercarecscar is enabled.
    ''' </summary>
    Private Sub GeneraLottoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GeneraLottoToolStripMenuItem.Click
        If info_magazzino.fk_recipiente <> 0 Then
            Dim recipiente As New tabella_recipienti
            recipiente.id_recipiente = info_magazzino.fk_recipiente
            Dim objman_recipiente As New manager_tabella_recipienti(stringa_di_connesione)
            recipiente = objman_recipiente.dettagli_record(recipiente)
            objman_recipiente = Nothing
            Dim objmanman As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
            Dim cont As Integer = objmanman.contatore_lottorecipiente()
            objmanman = Nothing
            ' The counter is zero-padded to five digits, so 42 gives "L00042". Values above 99999
            ' simply add more digits.
            info_magazzino.lottorecipiente = "L" & cont.ToString("00000")
            txtrecscarico.Text = recipiente.codice_recipiente & " : " & info_magazzino.lottorecipiente
            recipiente = Nothing
        End If
    End Sub
End Class
