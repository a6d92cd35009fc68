Imports ixtelio

Partial Public Class view_uscita_merce
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The movement starts today, in the default warehouse, with its numbers proposed.
    ''' </summary>
    Private Sub view_uscita_merce_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Only the default-warehouse lookup is guarded; if it fails, a message is shown and the
        ' date, time and counters below are still filled.
        Try
            Dim gestore As New manager_tabella_magazzini(stringa_di_connesione)
            Dim record_magazzini As tabella_magazzini = gestore.record_predefinito()
            gestore = Nothing
            ' With no default warehouse, the combo, the id field and info_magazzino keep their
            ' previous values.
            If Not IsNothing(record_magazzini) Then
                cmbmagazzino.Text = record_magazzini.denominazione
                txtidmag.Text = record_magazzini.id_magazzino
                info_magazzino.fk_magazzino = record_magazzini.id_magazzino
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        txtdtopz.Text = Date.Today
        ' Hour and minute are zero-padded, so 9:05 becomes "09:05", which btnsalva joins to the
        ' date and checks with IsDate.
        txtora.Text = Date.Now.Hour.ToString("00") & ":" & Date.Now.Minute.ToString("00")
        ' The counters are suggested after the warehouse and date are set, whether or not the
        ' lookup succeeded.
        suggerisci_contatore_anno()
        suggerisci_contatore_generale()
    End Sub

    Private Sub view_uscita_merce_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Releases the movement list kept for Cerca.
        view_lst_1 = Nothing
    End Sub

    Private Sub view_uscita_merce_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Ctrl+S saves as the Salva button.
        If e.Control = True And e.KeyCode = Keys.S Then
            ' PerformClick runs the Salva handler, so the shortcut goes through the same date
            ' checks.
            btnsalva.PerformClick()
        End If
    End Sub

    Private Sub btnaggmag_Click(sender As Object, e As EventArgs) Handles btnaggmag.Click
        carica_magazzini()
    End Sub

    Private Sub btncercarecscar_Click(sender As Object, e As EventArgs) Handles btncercarecscar.Click
        carica_recipienti()
    End Sub

    Private Sub btncercaart_Click(sender As Object, e As EventArgs) Handles btncercaart.Click
        carica_articolo()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        carica_anagrafica()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        cercaannata_sacricoF8()
    End Sub

    Private Sub btnannullannata_Click(sender As Object, e As EventArgs) Handles btnannullannata.Click
        ' The F2 stock query then passes an empty annata.
        txtannata.Text = ""
    End Sub

End Class
