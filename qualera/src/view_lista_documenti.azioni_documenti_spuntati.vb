' Handles the menu and toolbar actions of the document list form that act on the rows ticked in
' column 1 of dtgrid, or on its current row. Grid columns are read by position: column 0 holds
' id_testata and column 9 the year, which together identify a document header for the manager
' classes and the SQL below. Column 15 feeds the electronic invoice status lookup, column 21
' displays a result, and column 22 holds an agent id. The two reminder handlers print a PDF to a
' fixed path, mail it to the selected contacts of infcerca.fk_anagrafica and then delete it. Other
' handlers assign agents, unlock a document, fetch invoice status with a token built from the
' credentials of company record 1, save PDFs to a chosen folder, and export ticked documents to
' XML.
Imports ixtelio
Imports System.IO
Imports System.Data.OleDb

Partial Public Class view_lista_documenti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sends a document reminder by mail. The group name comes from the combo boxes, and cmbagente
    ''' wins when both are filled: agent "A" with subject "S" gives "A", subject "S" alone gives
    ''' "S", and both empty gives "". stampa_documenti_sollecti then runs over lststampa, and the
    ''' attachment path read further down is where the mail step looks for its output.
    ''' </summary>
    Private Sub ListaSollecitoDocumentoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ListaSollecitoDocumentoToolStripMenuItem.Click
        Try
            Dim nomegruppo As String
            nomegruppo = ""
            If cmbagente.Text = "" And cmbsoggetti.Text <> "" Then nomegruppo = cmbsoggetti.Text
            If cmbagente.Text <> "" And cmbsoggetti.Text = "" Then nomegruppo = cmbagente.Text
            If cmbagente.Text <> "" And cmbsoggetti.Text <> "" Then nomegruppo = cmbagente.Text
            stampa_documenti_sollecti(lststampa, nomegruppo, True)

            ' The contacts are read with a filter record that holds only fk_anagrafica from
            ' infcerca. The loop below keeps only the contacts whose seleziona flag is True.
            Dim lst_cont As New List(Of tabella_contatti)
            Dim manager_contatti As New manager_tabella_contatti(stringa_di_connesione)
            Dim rec As New tabella_contatti
            rec.fk_anagrafica = infcerca.fk_anagrafica
            lst_cont = manager_contatti.elenco_record(rec)
            Dim elencocontatti As String
            elencocontatti = ""
            ' Each kept email is followed by a semicolon, so two selected contacts give
            ' "first;second;" with a trailing separator. With no selected contacts, or a Nothing
            ' list, an empty recipient string goes to the mail call.
            If Not IsNothing(lst_cont) Then
                For t = 0 To lst_cont.Count - 1
                    If lst_cont(t).seleziona = True Then
                        elencocontatti = elencocontatti & lst_cont(t).email & ";"
                    End If
                Next
            End If
            Dim testomail As String
            testomail = "Vi inviamo in allegato sollecito di chiusure partenze"
            Dim manager_email As New manager_tabella_email(stringa_di_connesione)
            ' The PDF at the fixed path is attached, and it is deleted only after the mail call
            ' returns. An exception in printing or mailing jumps to the catch, so the delete is
            ' skipped and the file stays on disk.
            manager_email.invio_tramite_outlooc(elencocontatti, testomail, "Sollecito di chiusure partenze", "C:\dratezo_basedati\documento.pdf")
            File.Delete("C:\dratezo_basedati\documento.pdf")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MellaDex")
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same flow as the document reminder, with the same group-name rule, contact list
    ''' and fixed PDF path. It prints through stampa_documenti_sollecti_pagamenti and uses the
    ''' payment-reminder subject and body.
    ''' </summary>
    Private Sub ListaSollecitiPagamentiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ListaSollecitiPagamentiToolStripMenuItem.Click
        Try
            Dim nomegruppo As String
            nomegruppo = ""
            If cmbagente.Text = "" And cmbsoggetti.Text <> "" Then nomegruppo = cmbsoggetti.Text
            If cmbagente.Text <> "" And cmbsoggetti.Text = "" Then nomegruppo = cmbagente.Text
            If cmbagente.Text <> "" And cmbsoggetti.Text <> "" Then nomegruppo = cmbagente.Text
            stampa_documenti_sollecti_pagamenti(lststampa, nomegruppo, True)

            Dim lst_cont As New List(Of tabella_contatti)
            Dim manager_contatti As New manager_tabella_contatti(stringa_di_connesione)
            Dim rec As New tabella_contatti
            rec.fk_anagrafica = infcerca.fk_anagrafica
            lst_cont = manager_contatti.elenco_record(rec)
            Dim elencocontatti As String
            elencocontatti = ""
            If Not IsNothing(lst_cont) Then
                For t = 0 To lst_cont.Count - 1
                    If lst_cont(t).seleziona = True Then
                        elencocontatti = elencocontatti & lst_cont(t).email & ";"
                    End If
                Next
            End If
            Dim testomail As String
            testomail = "Vi inviamo in allegato sollecito di pagameto"
            Dim manager_email As New manager_tabella_email(stringa_di_connesione)
            manager_email.invio_tramite_outlooc(elencocontatti, testomail, "Sollecito di pagamento", "C:\dratezo_basedati\documento.pdf")
            File.Delete("C:\dratezo_basedati\documento.pdf")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Messaggio")
        End Try
    End Sub

    ''' <summary>
    ''' Validate commits a pending checkbox edit before the ticks are read. When the agent dialog
    ''' closes with OK, one header record is built per ticked row. Each record carries the id and
    ''' year of its row, plus the agent id from column 0 of the dialog grid's current row, so all
    ''' ticked documents get the same agent.
    ''' </summary>
    Private Sub AssegnaAgenteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AssegnaAgenteToolStripMenuItem.Click
        Try
            Me.Validate()
            With New view_lista_agente
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    Dim lst_document As New List(Of tabella_testata_documenti)
                    For t = 0 To dtgrid.RowCount - 1
                        If dtgrid.Item(1, t).Value = True Then
                            Dim rec As New tabella_testata_documenti
                            rec.id_testata = dtgrid.Item(0, t).Value
                            rec.anno = dtgrid.Item(9, t).Value
                            rec.fk_agente = .dtgrid.Item(0, .dtgrid.CurrentCell.RowIndex).Value
                            lst_document.Add(rec)
                            rec = Nothing
                        End If
                    Next
                    ' A single call sends the whole list to the manager. With no ticked rows, an
                    ' empty list is passed.
                    Dim manager_documenti As New manager_tabella_testata_documenti(stringa_di_connesione)
                    manager_documenti.aggiornamento_agente(lst_document)
                    .Close()
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    ''' <summary>
    ''' Works only on the current row of dtgrid and ignores the ticks. An empty grid does nothing.
    ''' </summary>
    Private Sub SbloccaDocumentoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SbloccaDocumentoToolStripMenuItem.Click
        Try
            If dtgrid.RowCount > 0 Then
                Dim rec As New tabella_testata_documenti
                rec.id_testata = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value
                rec.anno = dtgrid.Item(9, dtgrid.CurrentCell.RowIndex).Value
                With New manager_tabella_testata_documenti(stringa_di_connesione)
                    .sblocca_documento_da_utente(rec)
                End With
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try

    End Sub

    Private Sub dtgrid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub

    Private Sub dtgrid_KeyDown(sender As Object, e As KeyEventArgs) Handles dtgrid.KeyDown

    End Sub

    Private Sub dtgrid_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dtgrid.EditingControlShowing

    End Sub

    Private Sub dtgrid_KeyUp(sender As Object, e As KeyEventArgs) Handles dtgrid.KeyUp

    End Sub

    ''' <summary>
    ''' Reloads the detail grid DataGridView1 with the rows of the document that just became
    ''' current, using its id and year. When there is no current cell, for example while the grid is
    ''' being cleared, reading RowIndex throws. The catch then empties DataGridView1 without showing
    ''' a message.
    ''' </summary>
    Private Sub dtgrid_CurrentCellChanged(sender As Object, e As EventArgs) Handles dtgrid.CurrentCellChanged
        Try
            Dim cellacorrente As Integer
            cellacorrente = dtgrid.CurrentCell.RowIndex
            carica_righe(dtgrid.Item(0, cellacorrente).Value, dtgrid.Item(9, cellacorrente).Value)
        Catch ex As Exception
            DataGridView1.Rows.Clear()
        End Try

    End Sub

    ''' <summary>
    ''' Runs from both the menu item and ToolStripButton5. It counts the ticked rows and stops with
    ''' a warning when there are more than 10: 11 ticks stop it, 10 pass. It then reads company
    ''' record 1 for its credentials, obtains a token and asks for the status of each ticked row.
    ''' The status is only shown in column 21 and is not saved.
    ''' </summary>
    Private Sub CaricaStatoFattureElettronicheSSdiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CaricaStatoFattureElettronicheSSdiToolStripMenuItem.Click, ToolStripButton5.Click
        Me.Validate()
        Try
            Dim conta As Integer
            conta = 0
            For t = 0 To dtgrid.RowCount - 1
                If dtgrid.Item(1, t).Value = True Then conta = conta + 1
            Next
            If conta > 10 Then
                MsgBox("Limite raggiunto", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub
            End If

            ' The status column is shown before any remote call, so it is visible even when every
            ' row is later skipped.
            dtgrid.Columns(21).Visible = True
            Dim json As New json_date
            Dim rec As New tabella_azienda
            rec.id_azienda = 1
            With New manager_tabella_azienda(stringa_di_connesione)
                rec = .dettagli_record(rec)
            End With
            Dim recjson As String
            recjson = json.chiama_token(rec.user_fattura_elettronica, rec.password_fattura_elettronica)
            rec = Nothing

            ' An empty token string skips every row without any message. Column 21 still stays
            ' visible.
            If recjson <> "" Then
                For t = 0 To dtgrid.RowCount - 1
                    If dtgrid.Item(1, t).Value = True Then
                        ' Ticked rows with an empty column 15 are skipped, and their column 21
                        ' keeps whatever it held before.
                        If dtgrid.Item(15, t).Value <> "" Then
                            Dim statofattura As String
                            statofattura = json.stato_fattura_inviata_sdi(recjson, dtgrid.Item(15, t).Value)
                            dtgrid.Item(21, t).Value = statofattura
                        End If
                    End If
                Next
            End If
            json = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "DrateZo")
            ' Column 21 is hidden again on any error. A successful run leaves it visible.
            dtgrid.Columns(21).Visible = False
        End Try

    End Sub

    ''' <summary>
    ''' Opens the analysis certificate form modally. Its arguments are columns 11, 9 and 18 of the
    ''' current row in DataGridView1 and column 6 of the current row in dtgrid. It exits at once
    ''' when either grid has no current cell. There is no Try here, so an error while building or
    ''' showing the form reaches the caller.
    ''' </summary>
    Private Sub StampaCertificatoAnalisiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StampaCertificatoAnalisiToolStripMenuItem.Click
        If DataGridView1.CurrentCell Is Nothing OrElse dtgrid.CurrentCell Is Nothing Then Exit Sub
        Dim form_analitica As New view_analitica(DataGridView1.Item(11, DataGridView1.CurrentCell.RowIndex).Value, DataGridView1.Item(9, DataGridView1.CurrentCell.RowIndex).Value, DataGridView1.Item(18, DataGridView1.CurrentCell.RowIndex).Value, dtgrid.Item(6, dtgrid.CurrentCell.RowIndex).Value)
        form_analitica.ShowDialog()
    End Sub

    ''' <summary>
    ''' Uses the same token and per-row status lookup as the handler above, but has no 10-row limit.
    ''' Each result is stored in the document header through
    ''' aggiornamento_notifica_fattura_elettronica instead of being written into column 21.
    ''' carica_documenti then reloads the list, so the grid shows what was saved.
    ''' </summary>
    Private Sub AcquiisciRicevuteFattureElettronicheToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AcquiisciRicevuteFattureElettronicheToolStripMenuItem.Click
        Me.Validate()
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim conta As Integer
            conta = 0
            For t = 0 To dtgrid.RowCount - 1
                If dtgrid.Item(1, t).Value = True Then conta = conta + 1
            Next
            dtgrid.Columns(21).Visible = True
            Dim json As New json_date
            Dim rec As New tabella_azienda
            rec.id_azienda = 1
            With New manager_tabella_azienda(stringa_di_connesione)
                rec = .dettagli_record(rec)
            End With
            Dim recjson As String
            recjson = json.chiama_token(rec.user_fattura_elettronica, rec.password_fattura_elettronica)
            rec = Nothing

            ' With an empty token no row is updated, but carica_documenti still runs and the
            ' cursor is reset.
            If recjson <> "" Then
                For t = 0 To dtgrid.RowCount - 1
                    If dtgrid.Item(1, t).Value = True Then
                        If dtgrid.Item(15, t).Value <> "" Then
                            Dim notificafattura As String
                            notificafattura = json.stato_fattura_inviata_sdi(recjson, dtgrid.Item(15, t).Value)
                            ' A new manager and header record are created for each ticked row with
                            ' a non-empty column 15. The record carries only the id, the year and
                            ' the notification text.
                            With New manager_tabella_testata_documenti(stringa_di_connesione)
                                Dim rec_testata As New tabella_testata_documenti
                                rec_testata.id_testata = dtgrid.Item(0, t).Value
                                rec_testata.anno = dtgrid.Item(9, t).Value
                                rec_testata.notfiche_fattura_elettronica = notificafattura
                                .aggiornamento_notifica_fattura_elettronica(rec_testata)
                                rec_testata = Nothing
                            End With
                        End If
                    End If
                Next
            End If
            json = Nothing
            carica_documenti()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "DrateZo")
            Me.Cursor = Cursors.Default
            dtgrid.Columns(21).Visible = False
        End Try
        ' The cursor is reset here again after both the success and the error paths.
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Any change to chkpassive, including unchecking it, sets chkfattureattive to False.
    ''' </summary>
    Private Sub chkpassive_CheckedChanged(sender As Object, e As EventArgs) Handles chkpassive.CheckedChanged
        chkfattureattive.Checked = False
    End Sub

    ''' <summary>
    ''' Any change to chkfattureattive, including unchecking it, sets chkpassive to False.
    ''' </summary>
    Private Sub chkfattureattive_CheckedChanged(sender As Object, e As EventArgs) Handles chkfattureattive.CheckedChanged
        chkpassive.Checked = False
    End Sub

    ''' <summary>
    ''' Turns the highlighted selection into ticks. GetRowCount gives the number of selected rows,
    ''' and SelectedRows is indexed from 0 to that count minus one to find each grid row index. Rows
    ''' that are ticked but not selected keep their tick.
    ''' </summary>
    Private Sub SpuntaLeRigheSelezionateToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SpuntaLeRigheSelezionateToolStripMenuItem.Click
        Dim righe As Integer
        righe = dtgrid.Rows.GetRowCount(DataGridViewElementStates.Selected)
        If righe > 0 Then
            For t = 0 To righe - 1
                dtgrid.Item(1, dtgrid.SelectedRows(t).Index).Value = True
            Next
        End If
    End Sub

    ''' <summary>
    ''' The reverse of the handler above: it clears the tick on each selected row and leaves the
    ''' ticks on unselected rows alone.
    ''' </summary>
    Private Sub DeselezionaLeRigheSelezionateToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeselezionaLeRigheSelezionateToolStripMenuItem.Click
        Dim righe As Integer
        righe = dtgrid.Rows.GetRowCount(DataGridViewElementStates.Selected)
        If righe > 0 Then
            For t = 0 To righe - 1
                dtgrid.Item(1, dtgrid.SelectedRows(t).Index).Value = False
            Next
        End If
    End Sub

    ''' <summary>
    ''' Clears the tick on every row, whether it is selected or not.
    ''' </summary>
    Private Sub DeselezionaTuttoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeselezionaTuttoToolStripMenuItem.Click
        For i = 0 To dtgrid.RowCount - 1
            dtgrid.Item(1, i).Value = False
        Next
    End Sub

    ''' <summary>
    ''' Validate commits a pending checkbox edit before the ticks are counted. conta starts at 0 as
    ''' the Integer default, and with no ticked rows the handler warns and stops. Cancelling the
    ''' folder dialog does nothing.
    ''' </summary>
    Private Sub ScaricaPdfToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ScaricaPdfToolStripMenuItem.Click
        Me.Validate()
        Dim conta As Integer
        For t = 0 To dtgrid.RowCount - 1
            If dtgrid.Item(1, t).Value = True Then conta = conta + 1
        Next
        If conta = 0 Then
            MsgBox("Selezionare i record da inviare", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim folder As New FolderBrowserDialog
            If folder.ShowDialog = Windows.Forms.DialogResult.OK Then
                For t = 0 To dtgrid.RowCount - 1
                    If dtgrid.Item(1, t).Value = True Then
                        ' The shared path_destination_file is set to the chosen folder before each
                        ' call. avvia_stampa_documento receives the row's id and year with True,
                        ' and the output is expected in that folder.
                        path_destination_file = folder.SelectedPath
                        avvia_stampa_documento(dtgrid.Item(0, t).Value, dtgrid.Item(9, t).Value, True)
                    End If

                Next
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Messaggio")
        End Try

    End Sub

    ''' <summary>
    ''' Exports each ticked document to its own XML file after an information message, a Yes/No
    ''' confirmation and a check that at least one row is ticked. One OLE DB connection is opened
    ''' once and reused for every row. Each row fills a DataSet named dtsetdocumenti with its
    ''' header, lines, VAT summary, payment schedule and, when present, the agent code, and that
    ''' DataSet is written as XML.
    ''' </summary>
    Private Sub EsportaInFormatoXmlDatiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EsportaInFormatoXmlDatiToolStripMenuItem.Click
        Me.Validate()
        MsgBox("Attenzione usare questa procedura per i documenti che non sono agganciati al magazzino ed allo scadenziario dei pagamenti", MsgBoxStyle.Information, "DrateZo")
        Dim conferma = MsgBox("Vuoi procedere?", MsgBoxStyle.YesNo, "DrateZo")
        If conferma = MsgBoxResult.No Then Exit Sub
        Dim selezionato As Boolean
        selezionato = False
        For t = 0 To dtgrid.RowCount - 1
            If dtgrid.Item(1, t).Value = True Then selezionato = True
        Next
        If selezionato = False Then
            MsgBox("Attenzione non è stato spuntato nessun documento", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
        ' The connection is created before the Try so that the catch can close it.
        Dim objconnection As New System.Data.OleDb.OleDbConnection(stringa_di_connesione)
        Try
            Dim folder As New FolderBrowserDialog
            If folder.ShowDialog = Windows.Forms.DialogResult.OK Then
                objconnection.Open()
                For t = 0 To dtgrid.RowCount - 1
                    If dtgrid.Item(1, t).Value = True Then

                        Dim sqlstring As Object
                        ' OLE DB uses positional "?" placeholders, so the parameters must be added
                        ' in the same order as the placeholders: the id first, then the year. The
                        ' names given to AddWithValue do not decide the binding.
                        sqlstring = "SELECT * FROM testata_documenti WHERE id_testata=? AND anno=?"
                        Dim objecomand As New System.Data.OleDb.OleDbCommand
                        Dim objeadapt As OleDb.OleDbDataAdapter
                        objecomand.CommandText = sqlstring
                        objecomand.Parameters.AddWithValue("id_testata", dtgrid.Item(0, t).Value)
                        objecomand.Parameters.AddWithValue("anno", dtgrid.Item(9, t).Value)
                        objecomand.Connection = objconnection
                        objeadapt = New OleDb.OleDbDataAdapter(objecomand)
                        Dim dtset As DataSet = New DataSet("dtsetdocumenti")
                        objeadapt.Fill(dtset, "testata_documenti")
                        objecomand = Nothing
                        objeadapt = Nothing
                        ' The child tables are filtered by fk_testata and year, using the same two
                        ' grid values as the header query. Each Fill adds its own named table to
                        ' the same DataSet.
                        sqlstring = "SELECT * FROM righe_documenti WHERE fk_testata=? AND anno=?"
                        Dim objecomandrighdoc As New System.Data.OleDb.OleDbCommand
                        Dim objeadaptrighdoc As OleDb.OleDbDataAdapter
                        objecomandrighdoc.CommandText = sqlstring
                        objecomandrighdoc.Parameters.AddWithValue("fk_testata", dtgrid.Item(0, t).Value)
                        objecomandrighdoc.Parameters.AddWithValue("anno", dtgrid.Item(9, t).Value)
                        objecomandrighdoc.Connection = objconnection
                        objeadaptrighdoc = New OleDb.OleDbDataAdapter(objecomandrighdoc)
                        objeadaptrighdoc.Fill(dtset, "righe_documenti")
                        objecomandrighdoc = Nothing
                        objeadaptrighdoc = Nothing

                        sqlstring = "SELECT * FROM riepilogo_iva_documenti WHERE fk_testata=? AND anno=?"
                        Dim objecomandriepilogiva As New System.Data.OleDb.OleDbCommand
                        Dim objeadaptriepilogiva As OleDb.OleDbDataAdapter
                        objecomandriepilogiva.CommandText = sqlstring
                        objecomandriepilogiva.Parameters.AddWithValue("fk_testata", dtgrid.Item(0, t).Value)
                        objecomandriepilogiva.Parameters.AddWithValue("anno", dtgrid.Item(9, t).Value)
                        objecomandriepilogiva.Connection = objconnection
                        objeadaptriepilogiva = New OleDb.OleDbDataAdapter(objecomandriepilogiva)
                        objeadaptriepilogiva.Fill(dtset, "riepilogo_iva_documenti")
                        objecomandriepilogiva = Nothing
                        objeadaptriepilogiva = Nothing

                        ' The agenti table, holding only codiceagente, is added only when column
                        ' 22 is greater than zero. Documents with 0 there produce XML without an
                        ' agent table.
                        If dtgrid.Item(22, t).Value > 0 Then
                            sqlstring = "SELECT codiceagente FROM agenti WHERE id_agente=?"
                            Dim objecomandagenti As New System.Data.OleDb.OleDbCommand
                            Dim objeadaptagenti As OleDb.OleDbDataAdapter
                            objecomandagenti.CommandText = sqlstring
                            objecomandagenti.Parameters.AddWithValue("id_agente", dtgrid.Item(22, t).Value)
                            objecomandagenti.Connection = objconnection
                            objeadaptagenti = New OleDb.OleDbDataAdapter(objecomandagenti)
                            objeadaptagenti.Fill(dtset, "agenti")
                            objecomandagenti = Nothing
                            objeadaptagenti = Nothing
                        End If


                        sqlstring = "SELECT * FROM riepilogo_scadenza_pagamento_documenti WHERE fk_testata=? AND anno=?"
                        Dim objecomandscadpag As New System.Data.OleDb.OleDbCommand
                        Dim objeadaptscadpag As OleDb.OleDbDataAdapter
                        objecomandscadpag.CommandText = sqlstring
                        objecomandscadpag.Parameters.AddWithValue("fk_testata", dtgrid.Item(0, t).Value)
                        objecomandscadpag.Parameters.AddWithValue("anno", dtgrid.Item(9, t).Value)
                        objecomandscadpag.Connection = objconnection
                        objeadaptscadpag = New OleDb.OleDbDataAdapter(objecomandscadpag)
                        objeadaptscadpag.Fill(dtset, "riepilogo_scadenza_pagamento_documenti")
                        objecomandscadpag = Nothing
                        objeadaptscadpag = Nothing

                        If Not IsNothing(dtset) Then
                            Dim nomefile As String
                            ' The file name joins the id, year and agent id with no separator. For
                            ' example, id 12, year 24 and agent 3 give "12243", and agent 0 adds a
                            ' trailing "0".
                            nomefile = dtgrid.Item(0, t).Value & dtgrid.Item(9, t).Value & dtgrid.Item(22, t).Value
                            ' The file goes into the chosen folder, and StreamWriter replaces any
                            ' existing file with the same name. The success message below appears
                            ' only after every ticked row has been written.
                            Dim writer As New StreamWriter(folder.SelectedPath & "/" & nomefile & ".xml")
                            dtset.WriteXml(writer)
                            writer.Close()
                            writer = Nothing
                            dtset = Nothing
                        End If
                    End If
                Next
                objconnection.Close()
                objconnection = Nothing
                MsgBox("Esportazione termintata con successo", MsgBoxStyle.Information, "DrateZo")
            End If

        Catch ex As Exception
            ' On error the connection is closed even if it was never opened, which
            ' OleDbConnection.Close allows. Files already written for earlier rows stay in the
            ' folder.
            objconnection.Close()
            objconnection = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try

    End Sub


End Class
