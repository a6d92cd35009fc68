Imports ixtelio

Partial Public Class view_lista_documenti
    Inherits System.Windows.Forms.Form

    ' Aliquota e imballo scelti nei filtri: i documenti elencati restano visibili solo se hanno
    ' almeno un rigo con quell'aliquota o quell'imballo (0 = nessun filtro).
    Dim idiva As Integer = 0
    Dim idimballo As Integer = 0

#Region "AVVIO E CHIUSURA"
    Private Sub view_lista_documenti_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Font = New Font(Me.Font.FontFamily, My.Settings.dimensione_font)
        ' datada is moved one month ahead, so that day zero of that month falls on the last day of
        ' the current month. For example, in month 12 AddMonths(1) moves to month 1 of the next
        ' year, and DateSerial with day 0 of month 1 gives day 31 of month 12.
        Dim datada As DateTime = DateTime.Now
        datada = datada.AddMonths(1)
        'giorno zero prende l'ultimo giorno del mese precedente
        Dim aldata As DateTime = DateSerial(datada.Year, datada.Month, 0)
        ' The start date is built as text, and the month has no leading zero: month 3 gives
        ' "01/3/" followed by the year.
        txtdal.Text = "01/" & DateTime.Now.Month & "/" & DateTime.Now.Year
        ' aldata is converted to text implicitly. Its format follows the current culture, and
        ' because DateSerial gives midnight, the VB conversion shows only the date part.
        txtal.Text = aldata
        ' Each loader puts a blank first item with value 0 in its combo, so a filter starts as "no
        ' filter" until the user picks an entry.
        carica_tipo_documenti()
        carica_agenti()
        carica_codici_iva()
        carica_imballi()
    End Sub

    Private Sub view_lista_documenti_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        'la lista chiusa non deve più essere aggiornata dai documenti
        If fdoc Is Me Then fdoc = Nothing
        ' Dispose runs after the fdoc reference is dropped, so no shared reference is left
        ' pointing at a disposed form.
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' The combo holds anonymous-type objects. DisplayMember names the property that is shown, and
    ''' the selection handlers read value by late binding. A Nothing list or any exception resets
    ''' infcerca.fk_tipodoc to 0.
    ''' </summary>
    Private Sub carica_tipo_documenti()
        Try
            cmbtipodoc.Items.Clear()
            Dim manager As New manager_tabella_tipo_documenti(stringa_di_connesione)
            Dim elenco As List(Of tabella_tipo_documenti)
            elenco = manager.elenco_record
            If Not IsNothing(elenco) Then
                cmbtipodoc.DisplayMember = "descrizione_documento"
                cmbtipodoc.Items.Add(New With {.descrizione_documento = "", .value = 0})
                For i As Integer = 0 To elenco.Count - 1
                    cmbtipodoc.Items.Add(New With {.descrizione_documento = elenco(i).descrizione_documento, .value = elenco(i).id_tipodocumento})
                Next
            Else
                infcerca.fk_tipodoc = 0
            End If
        Catch ex As Exception
            cmbtipodoc.Items.Clear()
            infcerca.fk_tipodoc = 0
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the other loaders, a Nothing list or an exception here leaves infcerca.fk_agente as
    ''' it was; only the combo is emptied.
    ''' </summary>
    Private Sub carica_agenti()
        Try
            cmbagente.Items.Clear()
            Dim mng As New manager_tabella_agenti(stringa_di_connesione)
            Dim lst As List(Of tabella_agenti)
            lst = mng.elenco_record
            If Not IsNothing(lst) Then
                cmbagente.DisplayMember = "denominazione_agente"
                cmbagente.Items.Add(New With {.denominazione_agente = "", .value = 0})
                For i = 0 To lst.Count - 1
                    cmbagente.Items.Add(New With {.denominazione_agente = lst(i).denominazione_agente, .value = lst(i).id_gente})
                Next
            End If
        Catch ex As Exception
            cmbagente.Items.Clear()
        End Try
    End Sub

    Private Sub carica_codici_iva()
        Try
            cmbaliquote.Items.Clear()
            Dim manager As New manager_tabella_aliquoteiva(stringa_di_connesione)
            Dim elenco As List(Of tabella_aliquote_iva)
            elenco = manager.elenco_record
            If Not IsNothing(elenco) Then
                cmbaliquote.DisplayMember = "codice_iva"
                cmbaliquote.Items.Add(New With {.codice_iva = "", .value = 0})
                For i As Integer = 0 To elenco.Count - 1
                    ' The shown text joins code and description with " - ". For example, code "A"
                    ' and description "B" show as "A - B", while value keeps id_iva.
                    cmbaliquote.Items.Add(New With {.codice_iva = elenco(i).codice_iva + " - " + elenco(i).descrizione_iva, .value = elenco(i).id_iva})
                Next
            Else
                idiva = 0
            End If
        Catch ex As Exception
            cmbaliquote.Items.Clear()
        End Try
    End Sub

    Private Sub carica_imballi()
        Try
            cmbimballi.Items.Clear()
            Dim manager As New manager_tabella_imballi(stringa_di_connesione)
            Dim elenco As List(Of tabella_imballi)
            ' Unlike the other loaders, elenco_record here is called with a new, empty
            ' tabella_imballi as its argument.
            elenco = manager.elenco_record(New tabella_imballi)
            If Not IsNothing(elenco) Then
                cmbimballi.DisplayMember = "descrizione_imballo"
                cmbimballi.Items.Add(New With {.descrizione_imballo = "", .value = 0})
                For i As Integer = 0 To elenco.Count - 1
                    cmbimballi.Items.Add(New With {.descrizione_imballo = elenco(i).descrizione_imballo, .value = elenco(i).id_imballo})
                Next
            Else
                idimballo = 0
            End If
        Catch ex As Exception
            cmbimballi.Items.Clear()
        End Try
    End Sub
#End Region

#Region "FILTRI"
    Private Sub btnfiltra_Click(sender As Object, e As EventArgs) Handles btnfiltra.Click
        ' The order matters: carica_documenti refills the grid rows, and only afterwards can
        ' filtra_per_righe hide those that fail the aliquota and imballo filters.
        carica_documenti()
        filtra_per_righe()
    End Sub

    'Nasconde i documenti che non hanno righe con l'aliquota o l'imballo scelti
    Private Sub filtra_per_righe()
        ' This makes one lines query per grid row while a filter is active. With both filters at
        ' 0, every row is made visible again, which is how picking the blank item undoes the
        ' filter.
        Dim mng As New manager_tabella_righe_documenti(stringa_di_connesione)
        For t = 0 To dtgrid.RowCount - 1
            Dim visibile As Boolean = True
            If idiva > 0 Or idimballo > 0 Then
                Dim rg As New tabella_righe_documenti
                ' Column 0 (id) and column 9 (anno) together identify the document whose lines are
                ' read.
                rg.fk_testata = dtgrid.Item(0, t).Value
                rg.anno = dtgrid.Item(9, t).Value
                Dim lst As List(Of tabella_righe_documenti) = mng.elenco_record(rg)
                ' A row starts hidden once a filter is active, and a document with no lines, or a
                ' Nothing list, stays hidden.
                visibile = False
                If Not IsNothing(lst) Then
                    For r = 0 To lst.Count - 1
                        ' A single line must satisfy both active filters. For example, with idiva
                        ' 4 and idimballo 2, a document with one line of iva 4 and another line of
                        ' imballo 2 stays hidden, while one line carrying both keeps it visible.
                        ' With idimballo 0, any line with iva 4 is enough.
                        If (idiva = 0 Or lst(r).fk_iva = idiva) And (idimballo = 0 Or lst(r).fk_imballo = idimballo) Then visibile = True
                    Next
                End If
            End If
            ' The current row cannot be hidden, so the current cell is moved off it first.
            If visibile = False And Not IsNothing(dtgrid.CurrentCell) AndAlso dtgrid.CurrentCell.RowIndex = t Then dtgrid.CurrentCell = Nothing
            dtgrid.Rows(t).Visible = visibile
        Next
        mng = Nothing
    End Sub

    Private Sub btncercasoggetto_Click(sender As Object, e As EventArgs) Handles btncercasoggetto.Click
        Try
            Dim view_anag As New view_lista_anagrafica
            Dim anag As New tabella_anagrafica
            Dim manager_anag As New manager_tabella_anagrafica(stringa_di_connesione)
            ' The chosen subject is taken from column 0 of the dialog's current row and reloaded
            ' through dettagli_record. Any exception is caught with no message, and then
            ' infcerca.fk_anagrafica and the combo text keep their previous values.
            If view_anag.ShowDialog() = Windows.Forms.DialogResult.OK Then
                anag.id_anagrafica = view_anag.dtgrid.Item(0, view_anag.dtgrid.CurrentCell.RowIndex).Value
                anag = manager_anag.dettagli_record(anag)
                infcerca.fk_anagrafica = anag.id_anagrafica
                cmbsoggetti.Text = anag.denominazione
                view_anag.Close()
                view_anag = Nothing
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Setting 0 removes the subject from the search criteria, and clearing the text also
        ' empties it for nome_gruppo_sollecito.
        infcerca.fk_anagrafica = 0
        cmbsoggetti.Text = ""
    End Sub

    Private Sub chkattft_CheckedChanged(sender As Object, e As EventArgs) Handles chkattft.CheckedChanged
        ' chkft can be used only while chkattft is checked; chkpag and chkdapag below follow
        ' chkattpag the same way.
        chkft.Enabled = chkattft.Checked
    End Sub

    Private Sub chkattpag_CheckedChanged(sender As Object, e As EventArgs) Handles chkattpag.CheckedChanged
        chkpag.Enabled = chkattpag.Checked
        chkdapag.Enabled = chkattpag.Checked
    End Sub

    Private Sub cmbtipodoc_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbtipodoc.SelectedIndexChanged
        ' value is read by late binding from the anonymous item. The blank first item gives 0.
        If Not IsNothing(cmbtipodoc.SelectedItem) Then infcerca.fk_tipodoc = cmbtipodoc.SelectedItem.value
    End Sub

    ''' <summary>
    ''' Both events are handled, so infcerca.fk_agente follows code-driven index changes as well as
    ''' user choices.
    ''' </summary>
    Private Sub cmbagente_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbagente.SelectedIndexChanged, cmbagente.SelectionChangeCommitted
        If Not IsNothing(cmbagente.SelectedItem) Then infcerca.fk_agente = cmbagente.SelectedItem.value
    End Sub

    Private Sub cmbaliquote_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbaliquote.SelectedIndexChanged
        ' SelectedIndexChanged also fires when the index is set by code, so it only stores the id.
        ' The committed handler below also reapplies the filter.
        If Not IsNothing(cmbaliquote.SelectedItem) Then idiva = cmbaliquote.SelectedItem.value
    End Sub

    Private Sub cmbaliquote_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbaliquote.SelectionChangeCommitted
        ' SelectionChangeCommitted is raised only by a user choice, so the rows are re-filtered at
        ' once without pressing the filter button. That relies on an item being selected at this
        ' point.
        idiva = cmbaliquote.SelectedItem.value
        filtra_per_righe()
    End Sub

    Private Sub cmbimballi_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbimballi.SelectedIndexChanged
        If Not IsNothing(cmbimballi.SelectedItem) Then idimballo = cmbimballi.SelectedItem.value
    End Sub

    Private Sub cmbimballi_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbimballi.SelectionChangeCommitted
        ' Same pattern as the aliquota combo: the stored id is updated and the existing rows are
        ' filtered again, without a reload.
        idimballo = cmbimballi.SelectedItem.value
        filtra_per_righe()
    End Sub
#End Region

#Region "GRIGLIA"
    'La colonna 24 (Stampa) apre la stampa del documento del rigo
    Private Sub dtgrid_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellClick
        ' RowIndex is -1 for a header click, which is excluded. The print form gets the id from
        ' column 0 and anno from column 9, and opens non-modally.
        If e.RowIndex >= 0 AndAlso e.ColumnIndex = 24 Then
            Dim vv As New view_stampa_documento(dtgrid.Item(0, e.RowIndex).Value, dtgrid.Item(9, e.RowIndex).Value, "")
            vv.Show()
        End If
    End Sub

    Private Sub dtgrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        Dim tst As New tabella_testata_documenti
        tst.id_testata = dtgrid.Item(0, e.RowIndex).Value
        tst.anno = dtgrid.Item(9, e.RowIndex).Value
        Dim mng As New manager_tabella_testata_documenti(stringa_di_connesione)
        ' A True result stops here, and the form is not opened while another user holds the
        ' document.
        If mng.stato_documento_utente(tst) = True Then
            MsgBox("Attenzione documento bloccato da un altro utente", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
        tst = mng.dettagli_record(tst)
        If IsNothing(tst) Then Exit Sub
        If tst.inviata_sdi = True Then
            MsgBox("Attenzione il documento selezionato è stato inviato allo Sdi", MsgBoxStyle.Exclamation, "Documenti")
            ' Answering No to this second question leaves the document unlocked and closed.
            If MsgBox("Voui procedere lo stesso?", MsgBoxStyle.YesNo, "DrateZo") = vbNo Then Exit Sub
        End If
        ' The lock is taken before the detail form opens. SbloccaDocumento in the other partial
        ' class releases it for the current row.
        mng.blocca_documento_da_utente(tst)
        Dim frmdoc As New view_dettagli_testata_documento(tst.id_testata, tst.anno, False)
        frmdoc.Name = "frmdocumenti"
        frmdoc.Show()
    End Sub
#End Region

#Region "TOOLBAR"
    'Inverte la spunta di tutte le righe
    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        For i = 0 To dtgrid.RowCount - 1
            ' A cell with no value compares as not equal to True, so a never-touched check cell
            ' becomes checked.
            If dtgrid.Item(1, i).Value = True Then
                dtgrid.Item(1, i).Value = False
            Else
                dtgrid.Item(1, i).Value = True
            End If
        Next
    End Sub

    Private Sub StampaSenzaUtileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StampaSenzaUtileToolStripMenuItem.Click
        ' This uses the same call as the with-utile item, but passes False and an empty label
        ' instead of True and a formatted total.
        stampa_documenti(lststampa, False, "")
    End Sub

    ' The split buttons: the arrow only opens the menu, the button part runs the plain choice.
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ' When the drop-down is showing, the click came from opening the menu, so the default item
        ' is not run.
        If ToolStripButton1.DropDown.Visible Then Exit Sub
        StampaSenzaUtileToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
        If ToolStripButton7.DropDown.Visible Then Exit Sub
        DocumentiToolStripMenuItem.PerformClick()
    End Sub

    Private Sub StampaConUtileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StampaConUtileToolStripMenuItem.Click
        If chkcedi.Checked = True Then
            ' N2 gives two decimals with group separators per the current culture. For example,
            ' 1234.5 becomes "1,234.50" under an English culture. chkcedi selects utilecedi
            ' instead of totutile.
            stampa_documenti(lststampa, True, "Utile Ce.di. " & utilecedi.ToString("N2"))
        Else
            stampa_documenti(lststampa, True, "Utile " & totutile.ToString("N2"))
        End If
    End Sub

    'Gruppo della stampa: l'agente se indicato, altrimenti il soggetto
    Private Function nome_gruppo_sollecito() As String
        ' For example, agent "X" with subject "Y" gives "X", and an empty agent with subject "Y"
        ' gives "Y". With both empty the result is "".
        If cmbagente.Text <> "" Then Return cmbagente.Text
        Return cmbsoggetti.Text
    End Function

    Private Sub StampaSollecitoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StampaSollecitoToolStripMenuItem.Click
        ' The last argument is False here. The list-and-mail handlers in the other partial class
        ' pass True before sending the result by mail.
        stampa_documenti_sollecti(lststampa, nome_gruppo_sollecito(), False)
    End Sub

    Private Sub StampaSollecitoFattureDaPagareToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StampaSollecitoFattureDaPagareToolStripMenuItem.Click
        stampa_documenti_sollecti_pagamenti(lststampa, nome_gruppo_sollecito(), False)
    End Sub

    'Elimina il documento del rigo corrente
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        If IsNothing(dtgrid.CurrentCell) Then Exit Sub
        Dim tst As New tabella_testata_documenti
        tst.id_testata = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value
        tst.anno = dtgrid.Item(9, dtgrid.CurrentCell.RowIndex).Value
        Dim mng As New manager_tabella_testata_documenti(stringa_di_connesione)
        If mng.stato_documento_utente(tst) = True Then
            MsgBox("Attenzione documento bloccato da un altro utente", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
        tst = mng.dettagli_record(tst)
        If IsNothing(tst) Then Exit Sub
        If MsgBox("Sei sicuro di voler eliminare il documento", MsgBoxStyle.YesNo, "DrateZo") = MsgBoxResult.No Then Exit Sub
        ' The answer becomes a flag on the header, which elimina_record receives along with the
        ' document.
        tst.rimuoviriferimenti = (MsgBox("Voui rimuovere i riferimenti Numero,Data,e Tipo documento dal magazzino", MsgBoxStyle.YesNo, "DrateZo") = MsgBoxResult.Yes)
        If mng.elimina_record(tst) = True Then
            'diminuisco il numeratore in caso di eliminazione dell'ultimo documento
            Dim mng_tipo As New manager_tabella_tipo_documenti(stringa_di_connesione)
            Dim info_tipo As New tabella_tipo_documenti
            info_tipo.id_tipodocumento = tst.fk_tipodoc
            info_tipo = mng_tipo.dettagli_record(info_tipo)
            ' The counter is lowered only when numbering is enabled and the deleted number equals
            ' the type's current counter. For example, with counter 57, deleting document 57 sets
            ' it to 56, while deleting document 55 leaves it at 57.
            If info_tipo.disattiva_numerazione = False And info_tipo.numero_documento = tst.numero_documento Then
                info_tipo.numero_documento = info_tipo.numero_documento - 1
                mng_tipo.aggiornamento_record(info_tipo)
            End If
            ' The grid is reloaded only when deletion succeeded; otherwise the row stays as it
            ' was.
            carica_documenti()
        End If
    End Sub

    Private Sub DuplicaDocumentoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DuplicaDocumentoToolStripMenuItem.Click
        Call duplica_documento_ok(False)
    End Sub

    'Rimuove i movimenti di magazzino dei documenti spuntati
    Private Sub RimuoviMovimentiInMagazzinoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RimuoviMovimentiInMagazzinoToolStripMenuItem.Click
        Me.Validate()
        If MsgBox("Sei sicuro di voler rimuovere i movimenti in magazzino dei documenti spuntati?", MsgBoxStyle.YesNo, "DrateZo") = MsgBoxResult.No Then Exit Sub
        Dim mng As New manager_tabella_testata_documenti(stringa_di_connesione)
        For t = 0 To dtgrid.RowCount - 1
            If dtgrid.Item(1, t).Value = True Then
                Dim tst As New tabella_testata_documenti
                tst.id_testata = dtgrid.Item(0, t).Value
                tst.anno = dtgrid.Item(9, t).Value
                ' This is called once per checked row with id and anno only. Its result is not
                ' checked and the grid is not reloaded.
                mng.rimuovi_movimenti_da_magazzino(tst)
            End If
        Next
        mng = Nothing
    End Sub
#End Region

#Region "FATTURE ELETTRONICHE"
    ''' <summary>
    ''' The list includes checked rows hidden by filtra_per_righe, since the loop covers every row.
    ''' Rows whose details come back Nothing are dropped. Callers exit when the returned list is
    ''' empty, and the message has already been shown here.
    ''' </summary>
    Private Function documenti_spuntati() As List(Of tabella_testata_documenti)
        Me.Validate()
        Dim lst As New List(Of tabella_testata_documenti)
        Dim mng As New manager_tabella_testata_documenti(stringa_di_connesione)
        For t = 0 To dtgrid.RowCount - 1
            If dtgrid.Item(1, t).Value = True Then
                Dim tst As New tabella_testata_documenti
                tst.id_testata = dtgrid.Item(0, t).Value
                tst.anno = dtgrid.Item(9, t).Value
                tst = mng.dettagli_record(tst)
                If Not IsNothing(tst) Then lst.Add(tst)
            End If
        Next
        If lst.Count = 0 Then MsgBox("Selezionare i record da elaborare", MsgBoxStyle.Exclamation, "DrateZo")
        Return lst
    End Function

    Private Sub GeneraFattureToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GeneraFattureToolStripMenuItem.Click
        Dim lst As List(Of tabella_testata_documenti) = documenti_spuntati()
        If lst.Count = 0 Then Exit Sub
        If MsgBox("Sei sicuro di voler creare le fatture elettroniche", MsgBoxStyle.YesNo, "Fattura elettronica") = MsgBoxResult.No Then Exit Sub
        Dim folder As New FolderBrowserDialog
        If folder.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
        Dim itc As New tabella_azienda
        itc.id_azienda = 1
        Dim mngt As New manager_tabella_azienda(stringa_di_connesione)
        itc = mngt.dettagli_record(itc)
        Dim mngdc As New manager_tabella_testata_documenti(stringa_di_connesione)
        Me.Cursor = Cursors.WaitCursor
        For Each itst In lst
            ' Documents already marked as sent to Sdi are skipped without a message.
            If itst.inviata_sdi = True Then Continue For
            ' A document with no stored file name is treated as new. Only new documents affect the
            ' company counter, which is saved on success and lowered in memory on failure.
            Dim nuovo As Boolean = (itst.nome_fattura_elettronica = "")
            Dim nome As String = nome_fattura_elettronica(itc, itst)
            If stampa_fattura_elettronica1(itst.id_testata, itst.anno, nome, folder.SelectedPath, numero_fattura_elettronica(itc, nome), "") = True Then
                ' The header is updated for every successful file, but the company record is saved
                ' only for new documents.
                mngdc.aggiornamento_record_file_fattura_elettronica(itst)
                If nuovo Then mngt.aggiornamento_record(itc)
            ElseIf nuovo Then
                ' The lowered counter exists only in itc in memory. It reaches the database only
                ' if a later new document succeeds and saves itc.
                itc.numerazione_fattura_elettronica -= 1
            End If
        Next
        Me.Cursor = Cursors.Default
        ' The message appears even if some files failed; a failure gives no message of its own
        ' here.
        MsgBox("Fatture elettroniche esportate", MsgBoxStyle.Information, "Fatture elettroniche")
        carica_documenti()
    End Sub

    ''' <summary>
    ''' ToolStripButton4 runs this same handler. One token is requested before the loop and reused
    ''' for every document.
    ''' </summary>
    Private Sub InviaSdiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InviaSdiToolStripMenuItem.Click, ToolStripButton4.Click
        Dim lst As List(Of tabella_testata_documenti) = documenti_spuntati()
        If lst.Count = 0 Then Exit Sub
        If MsgBox("Sei sicuro di voler inviare le fatture", MsgBoxStyle.YesNo, "Invio Sdi") = MsgBoxResult.No Then Exit Sub
        Dim itc As New tabella_azienda
        itc.id_azienda = 1
        Dim mngt As New manager_tabella_azienda(stringa_di_connesione)
        itc = mngt.dettagli_record(itc)
        Dim mngdc As New manager_tabella_testata_documenti(stringa_di_connesione)
        Dim josn As New json_date
        ' Files are generated in this fixed working folder. A leftover file with the same name is
        ' deleted first, so each send uses a fresh file.
        Dim path As String = "C:\dratezo_basedati"
        Dim inviate As Integer = 0
        Me.Cursor = Cursors.WaitCursor
        Try
            ' If chiama_token or any later step throws, the loop stops there, the Catch shows the
            ' error, and the summary still reports the sends done so far.
            Dim tokenid As String = josn.chiama_token(itc.user_fattura_elettronica, itc.password_fattura_elettronica)
            For Each itst In lst
                If itst.inviata_sdi = True Then Continue For
                Dim nuovo As Boolean = (itst.nome_fattura_elettronica = "")
                Dim nome As String = nome_fattura_elettronica(itc, itst)
                If System.IO.File.Exists(path & "\" & nome) Then System.IO.File.Delete(path & "\" & nome)
                If stampa_fattura_elettronica1(itst.id_testata, itst.anno, nome, path, numero_fattura_elettronica(itc, nome), "") = True Then
                    If josn.invia_fattura(tokenid, path & "\" & nome, itst.id_testata, itst.anno, nome) = True Then
                        inviate += 1
                        ' Unlike the generate action, the header and the company record are saved
                        ' only for new documents. An already named document that is sent again
                        ' leaves both unchanged.
                        If nuovo Then mngdc.aggiornamento_record_file_fattura_elettronica(itst)
                        If nuovo Then mngt.aggiornamento_record(itc)
                        If System.IO.File.Exists(path & "\" & nome) Then System.IO.File.Delete(path & "\" & nome)
                        ' Continue For skips the counter decrement below. That line is reached
                        ' after either a generation failure or a send failure.
                        Continue For
                    End If
                    MsgBox("Errore invio fattura " & nome, MsgBoxStyle.Critical, "Invio fatture")
                End If
                If nuovo Then itc.numerazione_fattura_elettronica -= 1
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        Me.Cursor = Cursors.Default
        ' inviate counts only successful sends. For example, with three checked documents of which
        ' one was already sent and one failed, the message reports 1.
        MsgBox("Fatture inviate: " & inviate, MsgBoxStyle.Information, "Invio fatture")
        carica_documenti()
    End Sub

    'Riscrive nella cartella scelta i file xml già generati, con il loro nome
    Private Sub ScaricaFattureElettronicheToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ScaricaFattureElettronicheToolStripMenuItem.Click
        ' No database record is changed here, and inviata_sdi is not checked, so documents already
        ' sent can be exported again.
        Dim lst As List(Of tabella_testata_documenti) = documenti_spuntati()
        If lst.Count = 0 Then Exit Sub
        Dim folder As New FolderBrowserDialog
        If folder.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
        Dim itc As New tabella_azienda
        itc.id_azienda = 1
        itc = New manager_tabella_azienda(stringa_di_connesione).dettagli_record(itc)
        Me.Cursor = Cursors.WaitCursor
        For Each itst In lst
            If itst.nome_fattura_elettronica = "" Then
                MsgBox("Attenzione la fattura n. " & itst.numero_documento & " non è stata generata", MsgBoxStyle.Exclamation, "Errore")
                Continue For
            End If
            ' The stored name is reused and the number is derived from it, so the file matches the
            ' one generated before. A False result is ignored.
            stampa_fattura_elettronica1(itst.id_testata, itst.anno, itst.nome_fattura_elettronica, folder.SelectedPath, numero_fattura_elettronica(itc, itst.nome_fattura_elettronica), "")
        Next
        Me.Cursor = Cursors.Default
        ' The message appears even when some documents were skipped for having no name.
        MsgBox("Fatture elettroniche esportate", MsgBoxStyle.Information, "Fatture elettroniche")
    End Sub
#End Region

End Class
