' Lets the user choose a packaging type for the olive load and moves focus between the annata,
' packaging and subject fields. Pressing F1 in the packaging box runs imballo(). It opens the
' packaging list dialog, stores the chosen id in info_magazzino.fkimballo and shows its
' description. It then asks the warehouse-movements manager which customer is tied to that
' packaging at the operation date and time. Focus handlers switch field backgrounds, and the
' calendar link fills the document date.
Partial Public Class view_carico_olive
    Inherits System.Windows.Forms.Form

    Private Sub imballo()

        ' Starting at Nothing lets the Finally block dispose the dialog even when its constructor
        ' throws.
        Dim vista As qualera.view_lista_imballi = Nothing

        Try
            vista = New qualera.view_lista_imballi(False)

            ' Hides two grid columns and two checkboxes, while column 0 still supplies the id read
            ' after OK.
            vista.dtgrid.Columns(2).Visible = False
            vista.dtgrid.Columns(7).Visible = False
            vista.chksottoscorta.Visible = False
            vista.chkgiacvend.Visible = False

            If vista.ShowDialog = System.Windows.Forms.DialogResult.OK Then

                Dim manager_imballo As New ixtelio.manager_tabella_imballi(stringa_di_connesione)
                Dim info_imballo As New ixtelio.tabella_imballi

                ' The id comes from column 0 of the current row, and an exception here or later
                ' reaches the Catch message box.
                info_imballo.id_imballo = CInt(vista.dtgrid(0, vista.dtgrid.CurrentCell.RowIndex).Value)
                ' dettagli_record returns the full record, which replaces the one holding only the
                ' id.
                info_imballo = manager_imballo.dettagli_record(info_imballo)
                info_magazzino.fkimballo = info_imballo.id_imballo
                txtimballo.Text = info_imballo.descrizione_imballo

                info_imballo = Nothing
                manager_imballo = Nothing

                Dim manager_movimento As New ixtelio.manager_tabella_movimenti_magazzino(stringa_di_connesione)
                ' The date and time text boxes are joined with a space and parsed by CDate. Text
                ' that won't parse throws after the packaging id and description are already set.
                Dim timestamp As DateTime = CDate(txtdtop.Text & " " & txtora.Text)
                Dim cliente_associato As Integer

                cliente_associato = manager_movimento.cliente_bins_associato(timestamp, info_magazzino.fkimballo)

                manager_movimento = Nothing

                ' The customer's details are loaded only when a positive id is returned and the
                ' record is new.
                If cliente_associato > 0 Then
                    If nuovo Then
                        carica_anagrafica_da_bins(cliente_associato)
                    End If
                End If

            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        Finally
            ' Runs after OK, cancel or an exception, so the dialog is always released.
            If vista IsNot Nothing Then vista.Dispose()
        End Try

    End Sub

    Private Sub btnannullaimballo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnannullaimballo.Click
        ' Zero marks that no packaging is selected.
        info_magazzino.fkimballo = 0
        txtimballo.Text = ""
    End Sub

    Private Sub txtannata_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtannata.GotFocus
        txtannata.BackColor = Color.Bisque
    End Sub

    Private Sub txtannata_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtannata.KeyDown

        If e.KeyCode = Keys.Enter Then
            txtimballo.Focus()
        End If

    End Sub

    Private Sub txtannata_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtannata.LostFocus
        txtannata.BackColor = Color.WhiteSmoke
    End Sub

    Private Sub txtannata_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtannata.TextChanged

    End Sub

    Private Sub txtimballo_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtimballo.GotFocus
        txtimballo.BackColor = Color.Bisque
    End Sub

    Private Sub txtimballo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtimballo.KeyDown

        ' Return moves on to the subject field.
        If e.KeyCode = Keys.Return Then
            txtsoggetto.Focus()
        End If

        ' F1 opens the packaging lookup.
        If e.KeyCode = Keys.F1 Then
            imballo()
        End If

    End Sub

    Private Sub txtimballo_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtimballo.LostFocus
        txtimballo.BackColor = Color.WhiteSmoke
    End Sub

    Private Sub txtimballo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtimballo.TextChanged

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim vista As New qualera.riepilogobinsdamolire

        vista.ShowDialog()
        vista.Dispose()
    End Sub

    Private Sub LinkLabel5_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        Try
            Dim vista As New view_calendario

            ' The date is copied only when the calendar closes with OK.
            If vista.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                txtdatadoc.Text = vista.dataselezionata
            End If

            vista.Dispose()
        Catch ex As Exception

        End Try

    End Sub

End Class
