''' <summary>
''' Lists, adds, saves, deletes and picks year records kept through the manager in mng, using the
''' grid as the working copy. Column 0 holds the stored id (0 for a row not yet saved), column 1 the
''' year, column 2 the default flag, and a content click in column 3 picks the row. carica_anno
''' fills the grid on load and after a delete, Salva writes the current row and clears defaults
''' dropped on other stored rows, and editing the flag on a stored row saves it at once. Every
''' handler shares the one manager, which is released when the form closes.
''' </summary>
Public Class view_lista_anno_esercizio

    ''' <summary>
    ''' Built once per form instance with the shared connection string and used by every handler
    ''' until FormClosed drops it.
    ''' </summary>
    Dim mng As New ixtelio.manager_tabella_anno_esercizio(stringa_di_connesione)

    Private Sub btnnuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnnuovo.Click
        ' The new row gets id 0, an empty year and no default, so Salva treats it as an insert.
        dtgrid.Rows.Add(0, "", False)
        dtgrid.Rows(dtgrid.Rows.Count - 1).Selected = True
        ' Moving the current cell to the year column makes this new row the one Salva and Elimina
        ' act on, and lets the user type the year straight away.
        dtgrid.CurrentCell = dtgrid.Rows(dtgrid.Rows.Count - 1).Cells(1)
        dtgrid.Focus()
    End Sub

    Private Sub btnsalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsalva.Click
        ' Commits a cell still being edited, so the flags counted below and the values saved match
        ' what the user sees.
        Me.Validate()


        Dim contatore_anno = 0
        For i = 0 To dtgrid.RowCount - 1
            If dtgrid(2, i).Value = True Then
                contatore_anno += 1
            End If
        Next
        ' Exactly one row must be flagged as default: with two flagged rows, or none, nothing is
        ' saved.
        If contatore_anno > 1 Then
            MsgBox("Attenzione non puoi predefinire più di un record", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
        If contatore_anno = 0 Then
            MsgBox("Attenzione predefinire un record", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If

        Dim oggetto_salva As New ixtelio.tabella_anno_esercizio

        ' Only the row holding the current cell is saved, and of the other rows only a default cleared
        ' in the grid. The count above covers every row.
        oggetto_salva.id_anno = dtgrid(0, dtgrid.CurrentCell.RowIndex).Value
        oggetto_salva.anno_esercizio = dtgrid(1, dtgrid.CurrentCell.RowIndex).Value
        oggetto_salva.predefinisci_anno = dtgrid(2, dtgrid.CurrentCell.RowIndex).Value

        ' An id of 0 marks a row never saved. The new id from contatore_record is written back
        ' into the grid once the insert succeeds, so a second Salva on the same row updates it instead of
        ' inserting again.
        If oggetto_salva.id_anno = 0 Then
            ' The id comes from the manager's counter before the insert, not from the database
            ' after it.
            oggetto_salva.id_anno = mng.contatore_record
            If mng.inserimento_record(oggetto_salva) Then
                dtgrid(0, dtgrid.CurrentCell.RowIndex).Value = oggetto_salva.id_anno
            End If
        Else
            mng.aggiornamento_record(oggetto_salva)
        End If
        ' A default cleared on another stored row is saved too, so only one default is left stored.
        For i = 0 To dtgrid.RowCount - 1
            ' Rows with id 0 are skipped because they were never stored, so there is no record to
            ' clear.
            If i <> dtgrid.CurrentCell.RowIndex AndAlso dtgrid.Item(0, i).Value > 0 AndAlso dtgrid.Item(2, i).Value = False Then
                Dim altro As New ixtelio.tabella_anno_esercizio
                altro.id_anno = dtgrid.Item(0, i).Value
                ' The stored record is read back, and only a record that exists and is still
                ' flagged default gets an update.
                altro = mng.dettagli_record(altro)
                If Not IsNothing(altro) AndAlso altro.predefinisci_anno = True Then
                    altro.predefinisci_anno = False
                    mng.aggiornamento_record(altro)
                End If
            End If
        Next
    End Sub

    Private Sub btnelimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnelimina.Click
        ' Deleting is allowed only for administrator accounts.
        If info_account.amministratore = False Then
            MsgBox("Attenzione non sei abilitato per poter esguire questa procedura", MsgBoxStyle.Critical, "DrateZo")
            Exit Sub
        End If

        ' With no current cell there is no row to delete.
        If dtgrid.CurrentCell Is Nothing Then
            Exit Sub
        End If
        Dim risposta = MsgBox("Sei sicuro di voler eseguire questa operazione", MsgBoxStyle.YesNo, "Conferma")
        If risposta = vbNo Then
            Exit Sub
        End If
        If risposta = vbYes Then

            Dim oggett_elimina As New ixtelio.tabella_anno_esercizio


            ' A second question, plus a third confirmation, decides whether data tied to this year
            ' in other tables is removed as well.
            Dim risposta_anno = MsgBox("Vuoi rimuovere anche i movimenti in magazzino e i documenti", MsgBoxStyle.YesNo, "Conferma")

            If risposta_anno = vbYes Then
                Dim risposta_anno_definitivo = MsgBox("Sei proprio sicuro di voler eseguire questa operazione", MsgBoxStyle.YesNo, "Conferma")
                ' Related data is removed only for a stored row, and each manager gets the year
                ' from column 1 as its key, not the id.
                If risposta_anno_definitivo = vbYes AndAlso dtgrid(0, dtgrid.CurrentCell.RowIndex).Value > 0 Then
                    Dim eliminia_anno_magazzino As New ixtelio.manager_tabella_movimenti_magazzino(stringa_di_connesione)
                    eliminia_anno_magazzino.elimina_anno_esercizio(dtgrid(1, dtgrid.CurrentCell.RowIndex).Value)

                    Dim eliminia_anno_testata_documenti As New ixtelio.manager_tabella_testata_documenti(stringa_di_connesione)
                    eliminia_anno_testata_documenti.elimina_anno_esercizio(dtgrid(1, dtgrid.CurrentCell.RowIndex).Value)

                    Dim eliminia_anno_testata_scadenziario As New ixtelio.manager_tabella_riepilogo_scadenza_pagamento_documenti(stringa_di_connesione)
                    eliminia_anno_testata_scadenziario.elimina_anno_esercizio(dtgrid(1, dtgrid.CurrentCell.RowIndex).Value)

                    Dim eliminia_anno_testata_riepilogo_iva As New ixtelio.manager_tabella_riepilogo_iva_documenti(stringa_di_connesione)
                    eliminia_anno_testata_riepilogo_iva.elimina_anno_esercizio(dtgrid(1, dtgrid.CurrentCell.RowIndex).Value)

                    Dim eliminia_anno_riga_lotti_documento As New ixtelio.manager_tabella_lotti(stringa_di_connesione)
                    eliminia_anno_riga_lotti_documento.elimina_anno_esercizio(dtgrid(1, dtgrid.CurrentCell.RowIndex).Value)

                    Dim eliminia_anno_testata_fondi As New ixtelio.manager_tabella_testata_fondi(stringa_di_connesione)
                    eliminia_anno_testata_fondi.elimina_anno_esercizio(dtgrid(1, dtgrid.CurrentCell.RowIndex).Value)

                    Dim eliminia_anno_righe_fondi As New ixtelio.manager_tabella_righe_fondi(stringa_di_connesione)
                    eliminia_anno_righe_fondi.elimina_anno_esercizio(dtgrid(1, dtgrid.CurrentCell.RowIndex).Value)

                    Dim eliminia_anno_righe_mancanti As New ixtelio.manager_tabella_articoli_mancanti(stringa_di_connesione)
                    eliminia_anno_righe_mancanti.elimina_anno_esercizio(dtgrid(1, dtgrid.CurrentCell.RowIndex).Value)

                    Dim eliminia_anno_righe_timbratura As New ixtelio.manager_tabella_timbratura_dipendenti(stringa_di_connesione)
                    eliminia_anno_righe_timbratura.elimina_anno_esercizio(dtgrid(1, dtgrid.CurrentCell.RowIndex).Value)

                    Dim eliminia_anno_testata_corrispettivi As New ixtelio.manager_tabella_corrispettivi(stringa_di_connesione)
                    eliminia_anno_testata_corrispettivi.elimina_anno_esercizio(dtgrid(1, dtgrid.CurrentCell.RowIndex).Value)

                    Dim eliminia_anno_riga_tracciabilita As New ixtelio.manager_tabella_tracciabilita_frantoio(stringa_di_connesione)
                    eliminia_anno_riga_tracciabilita.elimina_anno_esercizio(dtgrid(1, dtgrid.CurrentCell.RowIndex).Value)

                    Dim eliminia_anno_riga_lotti As New ixtelio.manager_tabella_lotti(stringa_di_connesione)
                    eliminia_anno_riga_lotti_documento.elimina_anno_esercizio(dtgrid(1, dtgrid.CurrentCell.RowIndex).Value)
                End If

            End If

            ' The year record itself is deleted whatever was answered about related data. A row
            ' with id 0 is neither deleted nor removed from the grid.
            oggett_elimina.id_anno = dtgrid(0, dtgrid.CurrentCell.RowIndex).Value
            If oggett_elimina.id_anno > 0 Then
                If mng.elimina_record(oggett_elimina) = True Then
                    ' The grid is reloaded only after a successful delete, so a failed delete
                    ' leaves it unchanged.
                    carica_anno()
                End If
            End If
        End If
    End Sub

    Private Sub carica_anno()
        Dim lista_anno As New List(Of ixtelio.tabella_anno_esercizio)
        lista_anno = mng.elenco_record()

        ' The grid is cleared first, so a Nothing list from the manager leaves it empty.
        dtgrid.Rows.Clear()
        If IsNothing(lista_anno) = False Then
            For i = 0 To lista_anno.Count - 1
                dtgrid.Rows.Add(lista_anno(i).id_anno, lista_anno(i).anno_esercizio, lista_anno(i).predefinisci_anno)
            Next
        End If
    End Sub

    Private Sub view_lista_anno_esercizio_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Drops the manager reference so that no handler reaches it after closing.
        mng = Nothing
    End Sub

    Private Sub view_lista_anno_esercizio_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub view_lista_anno_esercizio_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The font size comes from the user settings and is applied before the grid is filled.
        Me.Font = New Font(Me.Font.FontFamily, My.Settings.dimensione_font)
        carica_anno()
    End Sub

    Private Sub dtgrid_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellClick

    End Sub

    Private Sub dtgrid_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellContentClick
        ' Picking a year needs a stored row that is flagged default, with no other flagged row in
        ' the grid. Since the current row is flagged, passing the count check means exactly one
        ' default.
        If e.ColumnIndex = 3 Then
            Me.Validate()
            If dtgrid(0, dtgrid.CurrentCell.RowIndex).Value = 0 Then
                MsgBox("Salvare prima il record", MsgBoxStyle.Critical, "DrateZo")
                Exit Sub
            End If
            If dtgrid(2, dtgrid.CurrentCell.RowIndex).Value = False Then
                MsgBox("Predefinire prima il record", MsgBoxStyle.Critical, "DrateZo")
                Exit Sub
            End If

            Dim contatore_anno = 0
            For i = 0 To dtgrid.RowCount - 1
                If dtgrid(2, i).Value = True Then
                    contatore_anno += 1
                End If
            Next
            If contatore_anno > 1 Then
                MsgBox("Attenzione non puoi predefinire più di un record", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub
            End If
            ' Setting DialogResult closes a form shown with ShowDialog and hands OK back to the
            ' caller.
            DialogResult = Windows.Forms.DialogResult.OK
        End If

    End Sub

    Private Sub dtgrid_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick

    End Sub

    Private Sub dtgrid_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellEndEdit
        Me.Validate()
        Try
            ' Only a change to the default flag is saved here, and only for a stored row. Unlike
            ' Salva, no single-default rule is checked and other rows are not touched.
            If e.ColumnIndex = 2 Then
                If dtgrid(0, dtgrid.CurrentCell.RowIndex).Value > 0 Then
                    Dim oggetto_aggiorna As New ixtelio.tabella_anno_esercizio
                    oggetto_aggiorna.id_anno = dtgrid(0, dtgrid.CurrentCell.RowIndex).Value
                    oggetto_aggiorna.anno_esercizio = dtgrid(1, dtgrid.CurrentCell.RowIndex).Value
                    oggetto_aggiorna.predefinisci_anno = dtgrid(2, dtgrid.CurrentCell.RowIndex).Value
                    If oggetto_aggiorna.id_anno > 0 Then
                        mng.aggiornamento_record(oggetto_aggiorna)
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any failure while saving the flag is shown to the user, and the grid keeps the
            ' edited value.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try

    End Sub

    Private Sub dtgrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtgrid.KeyDown

    End Sub
End Class
