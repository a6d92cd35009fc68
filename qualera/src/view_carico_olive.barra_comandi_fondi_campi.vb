Imports ixtelio

Partial Public Class view_carico_olive
    Inherits System.Windows.Forms.Form

#Region "barra comandi"

    Private Sub btnnuovo_Click(sender As Object, e As EventArgs) Handles btnnuovo.Click
        ' The same preparation the form gets after a saved delivery.
        azzera_campi()
        nuovo = True
        ' azzera_campi must run before carica_magazzino_predefinito, because it creates the
        ' info_magazzino that the warehouse is written into.
        carica_magazzino_predefinito()
        suggerisci_contatore_generale()
        suggerisci_contatore_bilancia()
        suggerisci_contatore_anno()
        assegna_data_operazione()
        txtdtop.Focus()
    End Sub

    ''' <summary>
    ''' Saves as Ctrl+S does: a delivery split on plots is saved from the plot's row.
    ''' </summary>
    Private Sub btnsalva_Click(sender As Object, e As EventArgs) Handles btnsalva.Click
        ' fkfondo is set by a plot row's SALVA and cleared by ANNULLA on that same row. While it
        ' is non-zero this button refuses to save, including after a plot save that stopped on a
        ' check.
        If info_magazzino.fkfondo > 0 Then
            MsgBox("Attenzione l'operazione va salvata premendo il bottone salva del fondo", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
        ' A non-numeric quantity becomes 0, which salva then refuses. The harvest date is cleared
        ' because it is only saved through a plot row.
        If IsNumeric(txtqta.Text) = False Then txtqta.Text = 0
        info_magazzino.data_raccolta = Nothing
        info_magazzino.carico = txtqta.Text
        info_magazzino.qta_da_molire = txtqta.Text
        salva()
        ' eseguiop is set whether salva saved or stopped on a check.
        eseguiop = True
    End Sub

    ''' <summary>
    ''' Deletes the delivery loaded for editing; milled or SIAN-sent deliveries need an
    ''' administrator, as when they are opened.
    ''' </summary>
    Private Sub btnelimina_Click(sender As Object, e As EventArgs) Handles btnelimina.Click
        ' Only a stored delivery opened for editing can be deleted; on a new one the button does
        ' nothing.
        If info_magazzino.id_magazzino > 0 And nuovo = False Then
            If (info_magazzino.molite = True Or info_magazzino.esportasian = True) And info_account.amministratore = False Then
                MsgBox("Attenzione non sei abilitato ad eseguire questa operazione" & vbCrLf & "perchè non hai i privilegi di amministratore", vbCritical, "DrateZo")
                Exit Sub
            End If
            If MsgBox("Sei sicuro di voler eliminare il record selezionato", MsgBoxStyle.YesNo, "Elimina") = vbNo Then
                Exit Sub
            End If
            Dim MANAGER_MAGAZZINO As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
            If MANAGER_MAGAZZINO.elimina_record(info_magazzino) = True Then
                ' After a delete the form is prepared exactly as the Nuovo button does. A False
                ' result from elimina_record shows nothing.
                btnnuovo_Click(sender, e)
            End If
            MANAGER_MAGAZZINO = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Opens the movement list filtered on this screen's olives (A1 on purchase, T1 for third
    ''' parties) and loads the chosen delivery through the day list, with its checks.
    ''' </summary>
    Private Sub btncerca_Click(sender As Object, e As EventArgs) Handles btncerca.Click
        Try
            ' An operation type of -28 turns on the chksolooliveCT filter of the list; any other
            ' value turns on chksoloolive.
            If idnomclatore = -28 Then
                view_lst_1.chksolooliveCT.Checked = True
            Else
                view_lst_1.chksoloolive.Checked = True
            End If
            If view_lst_1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Column 0 holds the movement id and column 23 its year.
                If view_lst_1.dtgrid.Item(0, view_lst_1.dtgrid.CurrentCell.RowIndex).Value = 0 Then
                    MsgBox("Attenzione non puoi modificare i dati di un documento da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                    Exit Sub
                End If
                ' dtgrid2 receives one row, holding the id and the year. Its double-click handler
                ' is then called directly on cell (0, 0), so loading goes through the same code as
                ' a double-click in the day list.
                dtgrid2.Rows.Clear()
                dtgrid2.Rows.Add(view_lst_1.dtgrid.Item(0, view_lst_1.dtgrid.CurrentCell.RowIndex).Value, view_lst_1.dtgrid.Item(23, view_lst_1.dtgrid.CurrentCell.RowIndex).Value)
                dtgrid2_CellDoubleClick(dtgrid2, New DataGridViewCellEventArgs(0, 0))
                ' And binds tighter than AndAlso, so both type tests run only when a record was
                ' loaded. Any loaded movement whose type is neither -4 nor -28 is discarded by
                ' resetting the form.
                If Not IsNothing(info_magazzino) AndAlso info_magazzino.fk_nomeclatore <> -4 And info_magazzino.fk_nomeclatore <> -28 Then
                    MsgBox("Attenzione non puoi modificare questo tipo di movimento da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                    btnnuovo_Click(sender, e)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    Private Sub AbilitaPerModificaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AbilitaPerModificaToolStripMenuItem.Click
        ' Unlocks the operation number; nothing here sets it back to read-only.
        txtnum.ReadOnly = False
    End Sub

    Private Sub btnaggmag_Click(sender As Object, e As EventArgs) Handles btnaggmag.Click
        Try
            ' This works like carica_magazzino_predefinito but uses the chosen row. A Nothing from
            ' dettagli_record leaves the warehouse unchanged.
            Dim view_magazzini_In As New view_lista_magazzini()
            If view_magazzini_In.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim gestore As New manager_tabella_magazzini(stringa_di_connesione)
                Dim record_magazzino As New tabella_magazzini
                record_magazzino.id_magazzino = view_magazzini_In.dtgrid.Item(0, view_magazzini_In.dtgrid.CurrentCell.RowIndex).Value
                record_magazzino = gestore.dettagli_record(record_magazzino)
                If Not IsNothing(record_magazzino) Then
                    info_magazzino.fk_magazzino = record_magazzino.id_magazzino
                    txtidmag.Text = record_magazzino.id_magazzino
                    cmbmagazzino.Text = record_magazzino.denominazione
                End If
                gestore = Nothing
            End If
            view_magazzini_In.Close()
            view_magazzini_In = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    Private Sub btncercatipodoc_Click(sender As Object, e As EventArgs) Handles btncercatipodoc.Click
        ' This button clears the document type; picking one is done with F1 in txttipodoc.
        txttipodoc.Text = ""
        info_magazzino.fk_tipodocumento = 0
    End Sub

#End Region

#Region "fondi del soggetto"

    ''' <summary>
    ''' SALVA in a plot's row saves the delivery with the quantity typed in that row (column 6)
    ''' on that plot; ANNULLA clears the row.
    ''' </summary>
    Private Sub dtgrid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellContentClick
        ' A click on the header row has RowIndex -1 and is ignored.
        If e.RowIndex < 0 Then Exit Sub
        If dtgrid.Columns(e.ColumnIndex).Name = "inser" Then
            ' EndEdit commits the cell being typed in, so column 6 returns the new quantity and
            ' not the old value.
            dtgrid.EndEdit()
            Dim qta As Object = dtgrid.Item(6, e.RowIndex).Value
            ' An empty cell, non-numeric text or a value of 0 or less is refused; "12,5" passes.
            If Not IsNumeric(qta) OrElse CDbl(qta) <= 0 Then
                MsgBox("Specificare una quantità maggiore di zero", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub
            End If
            ' Column 5 holds what the plot can still give; going over it needs a confirmation.
            If IsNumeric(dtgrid.Item(5, e.RowIndex).Value) AndAlso CDbl(qta) > CDbl(dtgrid.Item(5, e.RowIndex).Value) Then
                ' With 300 available and 350 typed, the user is asked; answering No stops before
                ' anything changes.
                If MsgBox("Attenzione la quantità supera la disponibilità vuoi proseguire?", MsgBoxStyle.YesNo, "DrateZo") = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If
            ' The plot is set before salva runs. If a check then fails, fkfondo stays set and
            ' btnsalva refuses until ANNULLA. After a successful insert, azzera_campi replaces the
            ' whole record.
            info_magazzino.fkfondo = dtgrid.Item(0, e.RowIndex).Value
            ' A harvest date or time that does not parse is saved as Nothing; it does not stop the
            ' save.
            If IsDate(txtdataraccolta.Text & " " & txtoraraccolta.Text) Then
                info_magazzino.data_raccolta = CDate(txtdataraccolta.Text & " " & txtoraraccolta.Text)
            Else
                info_magazzino.data_raccolta = Nothing
            End If
            ' The row's quantity overwrites txtqta so that salva's checks and the saved load use
            ' it.
            txtqta.Text = qta
            info_magazzino.carico = txtqta.Text
            info_magazzino.qta_da_molire = txtqta.Text
            salva()
            eseguiop = True
        ElseIf dtgrid.Columns(e.ColumnIndex).Name = "annulla" Then
            dtgrid.Item(6, e.RowIndex).Value = ""
            dtgrid.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.White
            ' fkfondo is cleared only when it points to this row's plot; cancelling another row
            ' leaves the chosen plot in place.
            If info_magazzino.fkfondo = dtgrid.Item(0, e.RowIndex).Value Then info_magazzino.fkfondo = 0
        End If
    End Sub

    Private Sub dtgrid_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellClick
        ' A click on the quantity opens it for typing at once.
        If e.RowIndex >= 0 AndAlso e.ColumnIndex = 6 Then dtgrid.BeginEdit(True)
    End Sub

    Private Sub dtgrid_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles dtgrid.EditingControlShowing
        ' The quantity cell takes a typed "." as the decimal comma.
        If dtgrid.CurrentCellAddress.X = 6 Then
            AddHandler e.Control.KeyPress, AddressOf txtqta_KeyPress
        End If
    End Sub

#End Region

#Region "campi"

    Private Sub txtnum_GotFocus(sender As Object, e As EventArgs) Handles txtnum.GotFocus
        ' Bisque marks the focused field. Typed fields go back to White on leaving, while lookup
        ' fields (article, subject, document type) go back to WhiteSmoke.
        txtnum.BackColor = Color.Bisque
    End Sub
    Private Sub txtnum_KeyDown(sender As Object, e As KeyEventArgs) Handles txtnum.KeyDown
        ' Enter moves through the boxes in this order: number, date, time, scale, ticket, article,
        ' vintage. A second chain runs subject, quantity, price, document type, document number,
        ' document date, transport.
        If e.KeyCode = Keys.Enter Then txtdtop.Focus()
    End Sub
    Private Sub txtnum_LostFocus(sender As Object, e As EventArgs) Handles txtnum.LostFocus
        txtnum.BackColor = Color.White
    End Sub

    Private Sub txtdtop_GotFocus(sender As Object, e As EventArgs) Handles txtdtop.GotFocus
        ' The whole date is selected on focus, so typing replaces it instead of adding to it.
        txtdtop.SelectionStart = 0
        txtdtop.SelectionLength = txtdtop.TextLength
        txtdtop.BackColor = Color.Bisque
    End Sub
    Private Sub txtdtop_KeyDown(sender As Object, e As KeyEventArgs) Handles txtdtop.KeyDown
        If e.KeyCode = Keys.Enter Then txtora.Focus()
    End Sub
    Private Sub txtdtop_LostFocus(sender As Object, e As EventArgs) Handles txtdtop.LostFocus
        txtdtop.BackColor = Color.White
        ' The ticket number counts per year of the operation date.
        If nuovo = True Then suggerisci_contatore_bilancia()
    End Sub

    Private Sub txtora_GotFocus(sender As Object, e As EventArgs) Handles txtora.GotFocus
        txtora.SelectionStart = 0
        txtora.SelectionLength = txtora.TextLength
        txtora.BackColor = Color.Bisque
    End Sub
    Private Sub txtora_KeyDown(sender As Object, e As KeyEventArgs) Handles txtora.KeyDown
        If e.KeyCode = Keys.Enter Then txtbilancia.Focus()
        ' F1 puts the time of now.
        If e.KeyCode = Keys.F1 Then txtora.Text = Date.Now.Hour.ToString("00") & ":" & Date.Now.Minute.ToString("00")
    End Sub
    Private Sub txtora_LostFocus(sender As Object, e As EventArgs) Handles txtora.LostFocus
        txtora.BackColor = Color.White
    End Sub

    Private Sub txtbilancia_GotFocus(sender As Object, e As EventArgs) Handles txtbilancia.GotFocus
        txtbilancia.BackColor = Color.Bisque
    End Sub
    Private Sub txtbilancia_KeyDown(sender As Object, e As KeyEventArgs) Handles txtbilancia.KeyDown
        If e.KeyCode = Keys.Enter Then txtscontrino.Focus()
    End Sub
    Private Sub txtbilancia_LostFocus(sender As Object, e As EventArgs) Handles txtbilancia.LostFocus
        txtbilancia.BackColor = Color.White
    End Sub
    Private Sub txtbilancia_TextChanged(sender As Object, e As EventArgs) Handles txtbilancia.TextChanged
        ' Each scale has its own ticket counter.
        If nuovo = True And Not IsNothing(info_magazzino) Then suggerisci_contatore_bilancia()
    End Sub

    Private Sub txtscontrino_GotFocus(sender As Object, e As EventArgs) Handles txtscontrino.GotFocus
        txtscontrino.BackColor = Color.Bisque
    End Sub
    Private Sub txtscontrino_KeyDown(sender As Object, e As KeyEventArgs) Handles txtscontrino.KeyDown
        If e.KeyCode = Keys.Enter Then txtarticolo.Focus()
    End Sub
    Private Sub txtscontrino_LostFocus(sender As Object, e As EventArgs) Handles txtscontrino.LostFocus
        txtscontrino.BackColor = Color.White
    End Sub

    Private Sub txtarticolo_GotFocus(sender As Object, e As EventArgs) Handles txtarticolo.GotFocus
        txtarticolo.BackColor = Color.Bisque
    End Sub
    Private Sub txtarticolo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtarticolo.KeyDown
        If e.KeyCode = Keys.Enter Then txtannata.Focus()
        ' F1 opens the article picker. When a subject is already set, that picker also reloads the
        ' subject's plots.
        If e.KeyCode = Keys.F1 Then carica_articolo()
    End Sub
    Private Sub txtarticolo_LostFocus(sender As Object, e As EventArgs) Handles txtarticolo.LostFocus
        txtarticolo.BackColor = Color.WhiteSmoke
    End Sub

    Private Sub txtsoggetto_GotFocus(sender As Object, e As EventArgs) Handles txtsoggetto.GotFocus
        txtsoggetto.BackColor = Color.Bisque
    End Sub
    Private Sub txtsoggetto_KeyDown(sender As Object, e As KeyEventArgs) Handles txtsoggetto.KeyDown
        If e.KeyCode = Keys.Enter Then txtqta.Focus()
        If e.KeyCode = Keys.F1 Then carica_anagrafica()
    End Sub
    Private Sub txtsoggetto_LostFocus(sender As Object, e As EventArgs) Handles txtsoggetto.LostFocus
        txtsoggetto.BackColor = Color.WhiteSmoke
    End Sub

    Private Sub txtqta_GotFocus(sender As Object, e As EventArgs) Handles txtqta.GotFocus
        txtqta.BackColor = Color.Bisque
    End Sub
    Private Sub txtqta_KeyDown(sender As Object, e As KeyEventArgs) Handles txtqta.KeyDown
        If e.KeyCode = Keys.Enter Then txtprezzo.Focus()
    End Sub
    Private Sub txtqta_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtqta.KeyPress
        ' A typed dot becomes a comma, so the decimal key always enters a comma in the quantity.
        If e.KeyChar = "." Then e.KeyChar = ","
    End Sub
    Private Sub txtqta_LostFocus(sender As Object, e As EventArgs) Handles txtqta.LostFocus
        txtqta.BackColor = Color.White
    End Sub

    Private Sub txtprezzo_GotFocus(sender As Object, e As EventArgs) Handles txtprezzo.GotFocus
        txtprezzo.BackColor = Color.Bisque
    End Sub
    Private Sub txtprezzo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtprezzo.KeyDown
        If e.KeyCode = Keys.Enter Then txttipodoc.Focus()
    End Sub
    Private Sub txtprezzo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtprezzo.KeyPress
        If e.KeyChar = "." Then e.KeyChar = ","
    End Sub
    Private Sub txtprezzo_LostFocus(sender As Object, e As EventArgs) Handles txtprezzo.LostFocus
        txtprezzo.BackColor = Color.White
    End Sub

    Private Sub txttipodoc_GotFocus(sender As Object, e As EventArgs) Handles txttipodoc.GotFocus
        txttipodoc.BackColor = Color.Bisque
    End Sub
    Private Sub txttipodoc_KeyDown(sender As Object, e As KeyEventArgs) Handles txttipodoc.KeyDown
        If e.KeyCode = Keys.Enter Then txtnumdoc.Focus()
        ' F1 picks the document type from its list. The price and quantity entered before it are
        ' not affected.
        If e.KeyCode = Keys.F1 Then carica_tipodocumento()
    End Sub
    Private Sub txttipodoc_LostFocus(sender As Object, e As EventArgs) Handles txttipodoc.LostFocus
        txttipodoc.BackColor = Color.WhiteSmoke
    End Sub

    Private Sub txtnumdoc_GotFocus(sender As Object, e As EventArgs) Handles txtnumdoc.GotFocus
        txtnumdoc.BackColor = Color.Bisque
    End Sub
    Private Sub txtnumdoc_KeyDown(sender As Object, e As KeyEventArgs) Handles txtnumdoc.KeyDown
        If e.KeyCode = Keys.Enter Then txtdatadoc.Focus()
    End Sub
    Private Sub txtnumdoc_LostFocus(sender As Object, e As EventArgs) Handles txtnumdoc.LostFocus
        txtnumdoc.BackColor = Color.White
    End Sub

    Private Sub txtdatadoc_GotFocus(sender As Object, e As EventArgs) Handles txtdatadoc.GotFocus
        ' Selected on focus like the operation date.
        txtdatadoc.SelectionStart = 0
        txtdatadoc.SelectionLength = txtdatadoc.TextLength
        txtdatadoc.BackColor = Color.Bisque
    End Sub
    Private Sub txtdatadoc_KeyDown(sender As Object, e As KeyEventArgs) Handles txtdatadoc.KeyDown
        ' Enter in the document date ends the chain on the transport box.
        If e.KeyCode = Keys.Enter Then txttrasp.Focus()
    End Sub
    Private Sub txtdatadoc_LostFocus(sender As Object, e As EventArgs) Handles txtdatadoc.LostFocus
        txtdatadoc.BackColor = Color.White
    End Sub

#End Region

End Class
