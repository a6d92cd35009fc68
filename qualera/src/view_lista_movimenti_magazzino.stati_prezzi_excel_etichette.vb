Imports ixtelio
Imports System.IO

Partial Public Class view_lista_movimenti_magazzino
    Inherits System.Windows.Forms.Form

    ' Colonne di dtgrid usate qui: 0 id, 1 spunta, 2 n. op., 3 n. op. sian, 12 articolo, 13 cultivar,
    ' 17 prezzo, 19 lotto, 23 anno, 26 soggetto, 27 operazione collegata, 32 documento, 41 autofattura,
    ' 42 emette ricevuta

    'Movimenti spuntati, ciascuno con le sole chiavi (id, anno e operazione collegata)
    Private Function movimenti_spuntati() As List(Of tabella_movimenti_magazzino)
        ' Validate runs first so a check box still being edited in the grid is committed before
        ' column 1 is read. Without it, the last click may not count.
        Me.Validate()
        Dim lista As New List(Of tabella_movimenti_magazzino)
        ' Walks every grid row. Only rows that are checked and have an id above 0 go into the
        ' list, so rows without a stored movement are left out.
        For i = 0 To dtgrid.Rows.Count - 1
            ' Because And is used rather than AndAlso, both columns are always evaluated, even on
            ' unchecked rows.
            If dtgrid(1, i).Value = True And dtgrid(0, i).Value > 0 Then
                Dim mov As New tabella_movimenti_magazzino
                mov.id_magazzino = dtgrid(0, i).Value
                mov.anno = dtgrid(23, i).Value
                ' Only the id, the year and the linked operation are copied, and every other field
                ' keeps its default. Callers set whatever else the manager needs on these objects
                ' before passing them on.
                mov.id_operazione_precedente = dtgrid(27, i).Value
                lista.Add(mov)
            End If
        Next
        Return lista
    End Function

#Region "STATI AUTOFATTURA / RICEVUTA / FATTURA / SIAN"
    'stato: "autofattura", "ricevuta", "fattura" o "sian"
    Private Sub aggiorna_stato_spuntati(ByVal stato As String, ByVal valore As Boolean)
        ' The user confirms before anything is read. Answering No leaves the grid and the database
        ' untouched.
        If MsgBox("Sei sicuro di voler procedere?", MsgBoxStyle.YesNo, "DrateZo") = MsgBoxResult.No Then Exit Sub
        Try
            Dim lista As List(Of tabella_movimenti_magazzino) = movimenti_spuntati()
            ' When nothing is checked the method ends silently, with no message and no refresh.
            If lista.Count = 0 Then Exit Sub
            ' All four state flags get the same value on every movement. The Select Case below
            ' only decides which manager method receives the list.
            For Each mov In lista
                mov.autofattura = valore
                mov.emette_ricevuta = valore
                mov.fattura = valore
                mov.esportasian = valore
            Next
            ' A new manager is built on stringa_di_connesione for each run.
            Dim manager As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
            Dim esito As Boolean
            ' The state names must match these Case labels exactly. An unknown name leaves esito
            ' False, so no success message appears, but the grid is still refreshed.
            Select Case stato
                Case "autofattura" : esito = manager.aggiorna_stato_autofattura(lista)
                Case "ricevuta" : esito = manager.aggiorna_stato_ricevuta_pagamento(lista)
                Case "fattura" : esito = manager.aggiorna_stato_emette_fattura(lista)
                Case "sian" : esito = manager.aggiornamento_esportazione_sian(lista)
            End Select
            ' The success message depends on the manager's Boolean result. filtra_movimenti
            ' reloads the grid either way, so the new states become visible.
            If esito = True Then MsgBox("Operazione avvenuta con successo", MsgBoxStyle.Information, "DrateZo")
            filtra_movimenti()
        Catch ex As Exception
            ' Any exception from reading the grid or from the manager is shown, and the refresh is
            ' skipped.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    Private Sub AnnullaComeAutofatturaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AnnullaComeAutofatturaToolStripMenuItem.Click
        aggiorna_stato_spuntati("autofattura", False)
    End Sub

    ''' <summary>
    ''' Each of these menu handlers only passes a state name and a value, True to mark and False to
    ''' undo, on to aggiorna_stato_spuntati.
    ''' </summary>
    Private Sub SegnaComeRicevuteDiPagamentoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SegnaComeRicevuteDiPagamentoToolStripMenuItem.Click
        aggiorna_stato_spuntati("ricevuta", True)
    End Sub

    Private Sub AnnullaComeRicevutaDiPagamentoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AnnullaComeRicevutaDiPagamentoToolStripMenuItem.Click
        aggiorna_stato_spuntati("ricevuta", False)
    End Sub

    Private Sub segnacomeemettefattura_Click(sender As Object, e As EventArgs) Handles segnacomeemettefattura.Click
        aggiorna_stato_spuntati("fattura", True)
    End Sub

    Private Sub AnnullaComeEmetteFatturaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AnnullaComeEmetteFatturaToolStripMenuItem.Click
        aggiorna_stato_spuntati("fattura", False)
    End Sub

    Private Sub assegnacomesportatosian_Click(sender As Object, e As EventArgs) Handles assegnacomesportatosian.Click
        aggiorna_stato_spuntati("sian", True)
    End Sub

    Private Sub RimuoviStatoEsportazioneSianToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RimuoviStatoEsportazioneSianToolStripMenuItem.Click
        aggiorna_stato_spuntati("sian", False)
    End Sub

    Private Sub AutofattureToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AutofattureToolStripMenuItem.Click
        ' Same as the purchase invoice and receipt at average price, for document type 12 (Autofattura).
        genera_documento_raggruppato_ok(12)
    End Sub

    'Salva numerazioni (colonne 2 e 3) e stati autofattura/ricevuta (colonne 41 e 42) dei movimenti spuntati
    Private Sub NumeroToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NumeroToolStripMenuItem.Click
        ' Unlike movimenti_spuntati, this reloads each checked movement in full and then overlays
        ' the values edited in the grid. The update then carries the whole record, not just the
        ' keys.
        Me.Validate()
        Dim manager As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
        Dim lista As New List(Of tabella_movimenti_magazzino)
        For i = 0 To dtgrid.Rows.Count - 1
            If dtgrid(1, i).Value = True And dtgrid(0, i).Value > 0 Then
                Dim mov As New tabella_movimenti_magazzino
                mov.id_magazzino = dtgrid(0, i).Value
                mov.anno = dtgrid(23, i).Value
                ' dettagli_record is queried with id and year. A row whose record comes back as
                ' Nothing is skipped without any message.
                mov = manager.dettagli_record(mov)
                If Not IsNothing(mov) Then
                    ' Grid values in columns 2, 3, 41, 42 and 27 overwrite the stored ones, so
                    ' edits made in the grid cells are what gets saved.
                    mov.numero_operazione = dtgrid(2, i).Value
                    mov.numero_operazioni_sian = dtgrid(3, i).Value
                    mov.autofattura = dtgrid(41, i).Value
                    mov.emette_ricevuta = dtgrid(42, i).Value
                    mov.id_operazione_precedente = dtgrid(27, i).Value
                    lista.Add(mov)
                End If
            End If
        Next
        ' AndAlso keeps the manager from being called with an empty list. The message and refresh
        ' appear only when the manager returns True.
        If lista.Count > 0 AndAlso manager.aggiornamento_magazzino_solo_numerzioni(lista) = True Then
            MsgBox("Operazione avvenuta con successo", MsgBoxStyle.Information, "DrateZo")
            filtra_movimenti()
        End If
    End Sub

    'Nuova data operazione (ora compresa) per i movimenti spuntati
    Private Sub DataOperazioneToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles DataOperazioneToolStripMenuItem1.Click
        ' The movements are gathered before the prompt, so with nothing checked no input box
        ' appears at all.
        Dim lista As List(Of tabella_movimenti_magazzino) = movimenti_spuntati()
        If lista.Count = 0 Then Exit Sub
        ' The box is prefilled with the current date and time in the format it asks for. Cancel
        ' returns an empty string, which fails IsDate and ends the method.
        Dim risposta As String = InputBox("Digita data operazione (gg/mm/aaaa hh:mm)", "Data operazione", DateTime.Now.ToString("dd/MM/yyyy HH:mm"))
        If Not IsDate(risposta) Then Exit Sub
        Dim manager As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
        For Each mov In lista
            ' CDate parses the text with the current culture. Each movement is then updated with
            ' its own call, and the results are not collected, so no success message follows.
            mov.data_operazione = CDate(risposta)
            manager.aggiornamento_magazzino_solo_data_operazione(mov)
        Next
        ' The grid is refreshed once, after all the updates.
        filtra_movimenti()
    End Sub

    'Documento del rigo corrente annullato: eliminato, i suoi movimenti restano scollegati o vengono rimossi secondo il documento
    Private Sub annullaDocumentoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles annullaDocumentoToolStripMenuItem.Click
        ' The document is taken from the current cell's row, not from the checked rows.
        If IsNothing(dtgrid.CurrentCell) Then Exit Sub
        Dim r As Integer = dtgrid.CurrentCell.RowIndex
        ' A document id of 0 or less in column 32 means the movement has no document.
        If Not dtgrid(32, r).Value > 0 Then
            MsgBox("Il movimento non è collegato ad un documento", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
        Dim tst As New tabella_testata_documenti
        tst.id_testata = dtgrid(32, r).Value
        ' The document is identified by its id together with the year from column 23, the same
        ' pair used for the print key further down.
        tst.anno = dtgrid(23, r).Value
        Dim mng As New manager_tabella_testata_documenti(stringa_di_connesione)
        ' A True answer from stato_documento_utente stops the method before the document is even
        ' loaded.
        If mng.stato_documento_utente(tst) = True Then
            MsgBox("Attenzione documento bloccato da un altro utente", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
        ' The full record is loaded so the confirmation can show the type, number and date. A
        ' Nothing result ends the method silently.
        tst = mng.dettagli_record(tst)
        If IsNothing(tst) Then Exit Sub
        If MsgBox("Sei sicuro di voler annullare il documento " & tst.descrizione_tipodoc & " n. " & tst.numero_documento & " del " & tst.data_documento & "?", MsgBoxStyle.YesNo, "DrateZo") = MsgBoxResult.No Then Exit Sub
        ' This second question only sets rimuoviriferimenti. Answering No still annuls the
        ' document, but keeps number, date and type on the movements.
        tst.rimuoviriferimenti = (MsgBox("Voui rimuovere i riferimenti Numero,Data,e Tipo documento dal magazzino", MsgBoxStyle.YesNo, "DrateZo") = MsgBoxResult.Yes)
        ' The grid is reloaded only when elimina_record reports success.
        If mng.elimina_record(tst) = True Then
            filtra_movimenti()
        End If
    End Sub

    'Anteprima dei documenti (autofatture, ricevute) collegati ai movimenti spuntati, una volta ciascuno
    Private Sub StampaAutofattureRicevuteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StampaAutofattureRicevuteToolStripMenuItem.Click
        Me.Validate()
        ' Holds the keys of documents already sent to preview, so each document opens once however
        ' many checked rows point to it.
        Dim stampati As New List(Of String)
        For i = 0 To dtgrid.Rows.Count - 1
            If dtgrid(1, i).Value = True AndAlso dtgrid(32, i).Value > 0 Then
                ' Example: three checked rows on document 15 of the same year all build the key
                ' "15/" followed by that year. Only the first row calls avvia_stampa_documento.
                Dim chiave As String = dtgrid(32, i).Value & "/" & dtgrid(23, i).Value
                If Not stampati.Contains(chiave) Then
                    stampati.Add(chiave)
                    avvia_stampa_documento(dtgrid(32, i).Value, dtgrid(23, i).Value, False)
                End If
            End If
        Next
        ' The count is of distinct documents, so the warning appears only when no checked row has
        ' a document.
        If stampati.Count = 0 Then MsgBox("Nessun documento collegato ai movimenti spuntati", MsgBoxStyle.Exclamation, "DrateZo")
    End Sub

    'Un nuovo pagamento del produttore, collegato ai movimenti spuntati (che diventano pagati)
    Private Sub AssegnaRiferimentoPagamentoProduttoreToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AssegnaRiferimentoPagamentoProduttoreToolStripMenuItem.Click
        ' movimenti_spuntati supplies only keys. Those are what
        ' view_dettagli_scadenziario_pagamenti receives in elenco_magazzino.
        Dim lista As List(Of tabella_movimenti_magazzino) = movimenti_spuntati()
        If lista.Count = 0 Then
            MsgBox("Selezionare i movimenti", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
        Try
            Dim pagamenti As New view_dettagli_scadenziario_pagamenti
            pagamenti.elenco_magazzino = lista
            ' The subject comes from the first checked row whose column 26 is above 0, and Exit
            ' For stops there. The subjects of the other checked rows are not compared.
            For i = 0 To dtgrid.Rows.Count - 1
                If dtgrid(1, i).Value = True And dtgrid(26, i).Value > 0 Then
                    pagamenti.fksoggetto = dtgrid(26, i).Value
                    Dim ana As New tabella_anagrafica
                    ana.id_anagrafica = pagamenti.fksoggetto
                    ' The name is looked up only to fill descsogg. If the lookup returns Nothing,
                    ' fksoggetto is still set and the name stays empty.
                    ana = New manager_tabella_anagrafica(stringa_di_connesione).dettagli_record(ana)
                    If Not IsNothing(ana) Then pagamenti.descsogg = ana.denominazione
                    Exit For
                End If
            Next
            ' The dialog is modal. The grid is reloaded after it closes, whatever the user did in
            ' it.
            pagamenti.ShowDialog()
            filtra_movimenti()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub
#End Region

#Region "PREZZI"
    'Prezzo uguale per i movimenti spuntati; solo_dove_manca lascia quelli che hanno già un prezzo
    Private Sub assegna_prezzo(ByVal ivato As Boolean, ByVal solo_dove_manca As Boolean)
        Me.Validate()
        ' Cancel or an empty answer fails IsNumeric, so nothing is changed.
        Dim prezzo As String = InputBox("Digita prezzo", "Prezzo")
        If Not IsNumeric(prezzo) Then Exit Sub
        Dim lista As New List(Of tabella_movimenti_magazzino)
        For i = 0 To dtgrid.Rows.Count - 1
            If dtgrid(1, i).Value = True And dtgrid(0, i).Value > 0 Then
                ' With solo_dove_manca False every checked row is taken. With True, only rows
                ' whose column 17 price is 0 are taken. Example: checked rows priced 0 and 3.5
                ' lead to an update of the first only.
                If solo_dove_manca = False OrElse dtgrid(17, i).Value = 0 Then
                    Dim mov As New tabella_movimenti_magazzino
                    mov.id_magazzino = dtgrid(0, i).Value
                    mov.anno = dtgrid(23, i).Value
                    ' CDbl reads the text with the current culture. The same value goes into
                    ' prezzo_netto in both modes, and prezzo_ivato carries the ivato flag next to
                    ' it.
                    mov.prezzo_netto = CDbl(prezzo)
                    mov.prezzo_ivato = ivato
                    lista.Add(mov)
                End If
            End If
        Next
        ' If no row qualifies, the manager is not called and the grid is not reloaded.
        If lista.Count = 0 Then Exit Sub
        Dim manager As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
        If manager.aggiorna_prezzo_a_movimenti(lista) = True Then filtra_movimenti()
    End Sub

    Private Sub tlsprezzotutti_Click(sender As Object, e As EventArgs) Handles tlsprezzotutti.Click
        ' These two items take the ivato flag from iazz.usa_prezzo_ivato. The other two pairs fix
        ' it to True or False.
        assegna_prezzo(iazz.usa_prezzo_ivato, False)
    End Sub

    Private Sub tlsprezzodovemanca_Click(sender As Object, e As EventArgs) Handles tlsprezzodovemanca.Click
        assegna_prezzo(iazz.usa_prezzo_ivato, True)
    End Sub

    Private Sub TuttiToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles TuttiToolStripMenuItem2.Click
        assegna_prezzo(True, False)
    End Sub

    Private Sub SoloDoveMancaToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles SoloDoveMancaToolStripMenuItem2.Click
        assegna_prezzo(True, True)
    End Sub

    Private Sub TuttiToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles TuttiToolStripMenuItem3.Click
        assegna_prezzo(False, False)
    End Sub

    Private Sub SoloDoveMancaToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles SoloDoveMancaToolStripMenuItem3.Click
        assegna_prezzo(False, True)
    End Sub
#End Region

#Region "COLONNE E SELEZIONI"
    Private Sub TotaleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TotaleToolStripMenuItem.Click
        ' Each click inverts the stored setting, saves and reloads it, and then calls
        ' carica_colonne_tracciabilita.
        My.Settings.nscltotale = Not My.Settings.nscltotale
        My.Settings.Save()
        My.Settings.Reload()
        Call carica_colonne_tracciabilita()
    End Sub

    Private Sub SaldoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaldoToolStripMenuItem.Click
        My.Settings.nscltotsaldo = Not My.Settings.nscltotsaldo
        My.Settings.Save()
        My.Settings.Reload()
        Call carica_colonne_tracciabilita()
    End Sub

    Private Sub PagamentoToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles PagamentoToolStripMenuItem1.Click
        My.Settings.nasccolpagprod = Not My.Settings.nasccolpagprod
        My.Settings.Save()
        My.Settings.Reload()
        Call carica_colonne_tracciabilita()
    End Sub

    Private Sub SelezioneLeRigheSelezionateToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SelezioneLeRigheSelezionateToolStripMenuItem.Click
        ' This turns the highlighted rows into checked rows by setting column 1.
        ' totale_selezionati is then called once, after the loop.
        For Each riga As DataGridViewRow In dtgrid.SelectedRows
            dtgrid.Item(1, riga.Index).Value = True
        Next
        totale_selezionati()
    End Sub

    Private Sub DeselezionaLeRigheSelezionateToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeselezionaLeRigheSelezionateToolStripMenuItem.Click
        For Each riga As DataGridViewRow In dtgrid.SelectedRows
            dtgrid.Item(1, riga.Index).Value = False
        Next
        totale_selezionati()
    End Sub

    Private Sub DeselezionaTuttoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeselezionaTuttoToolStripMenuItem.Click
        ' This clears the check on every row, not only the highlighted ones.
        For i = 0 To dtgrid.RowCount - 1
            dtgrid.Item(1, i).Value = False
        Next
        totale_selezionati()
    End Sub
#End Region

#Region "EXCEL ED ETICHETTE"
    'Le colonne visibili della griglia (tutte le righe o le sole spuntate) in un foglio xlsx aperto al termine
    Private Sub esporta_excel(ByVal solo_spuntate As Boolean)
        Me.Validate()
        ' The export always goes to this fixed path, so each export overwrites the previous one.
        Dim nome_file As String = "C:\dratezo_basedati\movimenti_magazzino.xlsx"
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The old file is deleted so the package starts a new workbook, and adding the
            ' "movimenti" sheet cannot clash with one already there. If the file is open
            ' elsewhere, Delete throws and the path is shown by the Catch.
            If File.Exists(nome_file) Then File.Delete(nome_file)
            Using pacchetto As New OfficeOpenXml.ExcelPackage(New FileInfo(nome_file))
                Dim foglio = pacchetto.Workbook.Worksheets.Add("movimenti")
                Dim colonne As New List(Of DataGridViewColumn)
                For Each c As DataGridViewColumn In dtgrid.Columns
                    ' Hidden columns are skipped, and so are column 0 (the id) and column 1 (the
                    ' check box), because Index must be above 1.
                    If c.Visible And c.Index > 1 Then colonne.Add(c)
                Next
                ' Sorting by DisplayIndex makes the sheet follow the column order the user sees,
                ' even after columns have been dragged.
                colonne.Sort(Function(a, b) a.DisplayIndex.CompareTo(b.DisplayIndex))
                For k = 0 To colonne.Count - 1
                    ' EPPlus cells are 1-based, so grid column k goes to sheet column k + 1, and
                    ' row 1 holds the headers in bold.
                    foglio.Cells(1, k + 1).Value = colonne(k).HeaderText
                    foglio.Cells(1, k + 1).Style.Font.Bold = True
                Next
                ' Data rows start at sheet row 2. riga grows only for exported rows, so skipped
                ' rows leave no gaps.
                Dim riga As Integer = 2
                For i = 0 To dtgrid.RowCount - 1
                    If solo_spuntate = False OrElse dtgrid(1, i).Value = True Then
                        For k = 0 To colonne.Count - 1
                            Dim valore As Object = dtgrid(colonne(k).Index, i).Value
                            ' Dates are written as dd/MM/yyyy text, so in the sheet they are
                            ' strings, not date values. Every other value is written as it is.
                            If TypeOf valore Is Date Then
                                foglio.Cells(riga, k + 1).Value = CDate(valore).ToString("dd/MM/yyyy")
                            Else
                                foglio.Cells(riga, k + 1).Value = valore
                            End If
                        Next
                        riga += 1
                    End If
                Next
                foglio.Cells.AutoFitColumns()
                pacchetto.Save()
            End Using
            ' The cursor is restored on both the success path and the error path.
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message & vbNewLine & nome_file, MsgBoxStyle.Critical, "DrateZo")
            ' After a failure the method ends here, so no attempt is made to open a file that may
            ' not exist.
            Exit Sub
        End Try
        ' The sheet opens in the program the system gives to .xlsx files; without one its path is shown.
        Try
            Process.Start(nome_file)
        Catch ex As Exception
            MsgBox("File esportato: " & nome_file, MsgBoxStyle.Information, "DrateZo")
        End Try
    End Sub

    Private Sub ExcelToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExcelToolStripMenuItem.Click
        esporta_excel(False)
    End Sub

    Private Sub EsportaExcleSelezionateToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EsportaExcleSelezionateToolStripMenuItem.Click
        esporta_excel(True)
    End Sub

    ' Etichette ancora da stampare: una per movimento spuntato con lotto (colonna 19)
    Private etichette_da_stampare As New Queue(Of Integer)

    Private Sub StampaEtichetteBarcodeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StampaEtichetteBarcodeToolStripMenuItem.Click
        Me.Validate()
        ' Without a printer name in the settings, the method stops before the queue is touched.
        If My.Settings.nome_etichettatrice = "" Then
            MsgBox("Specificare una etichettatrice", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Errore")
            Exit Sub
        End If
        ' The queue is emptied first, so indexes left over from an interrupted earlier print are
        ' not printed again.
        etichette_da_stampare.Clear()
        For i = 0 To dtgrid.RowCount - 1
            ' Only checked rows with a non-empty lot in column 19 are queued, one label per row.
            If dtgrid(1, i).Value = True AndAlso CStr(dtgrid(19, i).Value) <> "" Then etichette_da_stampare.Enqueue(i)
        Next
        If etichette_da_stampare.Count = 0 Then
            MsgBox("Spuntare i movimenti con lotto", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
        Try
            Dim p As New Drawing.Printing.PrintDocument
            p.PrinterSettings.PrinterName = My.Settings.nome_etichettatrice
            ' The handler is attached to a PrintDocument created on each click, so it fires only
            ' for this print job.
            AddHandler p.PrintPage, AddressOf etichetta_PrintPage
            ' Print raises PrintPage repeatedly until a page sets HasMorePages to False, and each
            ' of those pages consumes one queued row.
            p.Print()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    'Come le etichette dei lotti: articolo, varietà, lotto e il suo barcode (Code 128)
    Private Sub etichetta_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs)
        ' Dequeue throws if the queue is empty, so this handler relies on the click handler having
        ' queued at least one row before Print.
        Dim r As Integer = etichette_da_stampare.Dequeue()
        ' With millimetres as the page unit, the margin, top and line spacing settings are read as
        ' millimetres.
        e.Graphics.PageUnit = GraphicsUnit.Millimeter
        Dim x As Single = My.Settings.margine_sx_etichettatrice
        Dim y As Single = My.Settings.top_etichettatrice
        Dim b As New SolidBrush(Color.Black)
        Dim carattere As New Font("MS Sans Serif", My.Settings.dimfont_etichettatrice, FontStyle.Bold)
        Dim lotto As String = CStr(dtgrid(19, r).Value)
        e.Graphics.DrawString("PROD.: " & dtgrid(12, r).Value, carattere, b, x, y)
        ' Each text line moves y down by interlinea_etichettatrice, so the barcode is drawn under
        ' the three lines.
        y += My.Settings.interlinea_etichettatrice
        e.Graphics.DrawString("VAR.: " & dtgrid(13, r).Value, carattere, b, x, y)
        y += My.Settings.interlinea_etichettatrice
        e.Graphics.DrawString("LOT.: " & lotto, carattere, b, x, y)
        y += My.Settings.interlinea_etichettatrice
        Dim objbarcode As New iTextSharp.text.pdf.Barcode128
        ' A Code 128 checksum is generated and also included in the text that goes with the bars.
        objbarcode.ChecksumText = True
        objbarcode.GenerateChecksum = True
        objbarcode.Code = lotto
        ' The barcode drawing is encoded as PNG bytes through SkiaSharp and read back with
        ' Image.FromStream, because DrawImage needs a System.Drawing image.
        Dim barcodeImage As Drawing.Image = Image.FromStream(New IO.MemoryStream(objbarcode.CreateDrawingImage(Color.Black, Color.White).Encode(SkiaSharp.SKEncodedImageFormat.Png, 100).ToArray()))
        e.Graphics.DrawImage(barcodeImage, x, y)
        ' Pages continue while rows remain. Example: three queued rows give three pages, and the
        ' third page sets HasMorePages to False.
        e.HasMorePages = etichette_da_stampare.Count > 0
    End Sub
#End Region

#Region "FILTRI"
    'Trasportatore
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Try
            Dim lista As New view_lista_anagrafica
            If lista.ShowDialog = DialogResult.OK Then
                Dim ana As New tabella_anagrafica
                ' The chosen subject's id is read from column 0 of the current row in the list's
                ' grid, then reloaded to get its name.
                ana.id_anagrafica = lista.dtgrid.Item(0, lista.dtgrid.CurrentCell.RowIndex).Value
                ana = New manager_tabella_anagrafica(stringa_di_connesione).dettagli_record(ana)
                ' If any step throws, for example when the reload returns Nothing, the empty Catch
                ' leaves the filter unchanged and shows nothing.
                infmagacerca.fk_trasportatore = ana.id_anagrafica
                txttrasp.Text = ana.denominazione
            End If
            lista.Close()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        ' Setting 0 and blank text undoes the choice made with Button3.
        infmagacerca.fk_trasportatore = 0
        txttrasp.Text = ""
    End Sub

    'Prodotto fine operazione
    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        Try
            Dim lista As New view_lista_prodotti_sian
            If lista.ShowDialog = DialogResult.OK Then
                Dim art As New tabella_articoli
                ' Same pattern as the carrier: an id from column 0 of the chosen row, reloaded,
                ' then stored in infmagacerca with its description shown.
                art.id_prodotto = lista.dtgrid.Item(0, lista.dtgrid.CurrentCell.RowIndex).Value
                art = New manager_tabella_articoli(stringa_di_connesione).dettagli_record(art)
                infmagacerca.fk_articolo_fineoperazione = art.id_prodotto
                txtprodottofop.Text = art.descrizione
            End If
            lista.Close()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        infmagacerca.fk_articolo_fineoperazione = 0
        txtprodottofop.Text = ""
    End Sub

    'Pagamento del produttore: filtra_movimenti legge txtidpag e txtannopag
    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Button15.Click
        Try
            Dim lista As New view_lista_scadenziario_pagamenti
            If lista.ShowDialog = DialogResult.OK Then
                Dim r As Integer = lista.dtgridpag.CurrentCell.RowIndex
                ' The payment is identified by its id from column 0 and its year from column 13.
                ' Columns 1 and 4 are joined only for the text shown to the user.
                txtidpag.Text = lista.dtgridpag.Item(0, r).Value
                txtannopag.Text = lista.dtgridpag.Item(13, r).Value
                txtscadpag.Text = lista.dtgridpag.Item(1, r).Value & " " & lista.dtgridpag.Item(4, r).Value
                ' Checking the box turns on the payment search that uses these fields.
                chkattivaricercaperpagmaneto.Checked = True
            End If
            lista.Close()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Button16.Click
        ' The fields go back to "0" rather than empty text, and the checkbox is cleared, switching
        ' the payment search off.
        txtidpag.Text = "0"
        txtannopag.Text = "0"
        txtscadpag.Text = ""
        chkattivaricercaperpagmaneto.Checked = False
    End Sub

    'Fondo del soggetto scelto
    Private Sub btncercafondo_Click(sender As Object, e As EventArgs) Handles btncercafondo.Click
        ' view_fondi is built for one subject, so a subject must be chosen first.
        If infmagacerca.fk_anagrafica = 0 Then
            MsgBox("Specificare prima il soggetto", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
        Try
            Dim fondi As New view_fondi(infmagacerca.fk_anagrafica)
            If fondi.ShowDialog = DialogResult.OK Then
                Dim info As New tabella_fondi
                info.id_terreno = fondi.dtgrid(0, fondi.dtgrid.CurrentCell.RowIndex).Value
                ' The lookup key pairs the chosen land id with the current subject.
                info.fkanagrafica = infmagacerca.fk_anagrafica
                info = New manager_tabella_fondi(stringa_di_connesione).dettagli_record(info)
                If Not IsNothing(info) Then
                    infmagacerca.fkfondo = info.id_terreno
                    txtfondo.Text = info.descrizione_fondo
                End If
            End If
            fondi.Close()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnannullafondo_Click(sender As Object, e As EventArgs) Handles btnannullafondo.Click
        infmagacerca.fkfondo = 0
        txtfondo.Text = ""
    End Sub

    Private Sub cmbcategoria_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbcategoria.SelectionChangeCommitted, cmbcategoria.SelectedIndexChanged
        ' The guard covers the moments when SelectedIndexChanged fires with no item selected.
        ' SelectedItem.value is then read late-bound.
        If IsNothing(cmbcategoria.SelectedItem) Then Exit Sub
        infmagacerca.fk_categoria_sian = cmbcategoria.SelectedItem.value
    End Sub

    Private Sub cmborsian_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmborsian.SelectedIndexChanged
        If IsNothing(cmborsian.SelectedItem) Then Exit Sub
        ' This keeps fk_origine_sian current on every index change, including ones made by code.
        infmagacerca.fk_origine_sian = cmborsian.SelectedItem.value
    End Sub

    Private Sub cmborsian_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmborsian.SelectionChangeCommitted
        ' SelectionChangeCommitted fires only on a user's choice, so only then is the list of
        ' specific origins emptied.
        infmagacerca.fk_origine_sian = cmborsian.SelectedItem.value
        ' Specific origins belong to the origin, so they go with it.
        dtgriorspsian.Rows.Clear()
    End Sub

    'Origine specifica dell'origine scelta, aggiunta all'elenco del filtro
    Private Sub btnorspec_Click(sender As Object, e As EventArgs) Handles btnorspec.Click
        Try
            Dim origine As New tabella_origine_sian
            ' The specific-origin list opens only for the origin currently in the filter, and only
            ' if its record has carica_origine_specifica set.
            origine.id_origine = infmagacerca.fk_origine_sian
            origine = New manager_tabella_origine_sian(stringa_di_connesione).dettagli_record(origine)
            If IsNothing(origine) OrElse origine.carica_origine_specifica = False Then Exit Sub
            Dim lista As New view_lista_origine_specifica_sian
            If lista.ShowDialog = DialogResult.OK Then
                ' The first two cells of the chosen row are added as a new row of the filter grid.
                ' Earlier entries are kept.
                dtgriorspsian.Rows.Add(lista.dtgriorspsian.Item(0, lista.dtgriorspsian.CurrentCell.RowIndex).Value, lista.dtgriorspsian.Item(1, lista.dtgriorspsian.CurrentCell.RowIndex).Value)
            End If
            lista.Close()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub chkordanno_CheckedChanged(sender As Object, e As EventArgs) Handles chkordanno.CheckedChanged
        ' The choice is the user's setting: Load reads it back.
        My.Settings.orperanno = chkordanno.Checked
        My.Settings.Save()
    End Sub

    Private Sub chksolodaespsian_CheckedChanged(sender As Object, e As EventArgs) Handles chksolodaespsian.CheckedChanged
        ' "Da inviare" and "inviati" exclude each other.
        If chksolodaespsian.Checked = True Then chksoloespsian.Checked = False
    End Sub

    Private Sub chksoloespsian_CheckedChanged(sender As Object, e As EventArgs) Handles chksoloespsian.CheckedChanged
        ' This mirrors the handler above. Unchecking the other box raises its handler, which does
        ' nothing when the box is unchecked, so the two never loop.
        If chksoloespsian.Checked = True Then chksolodaespsian.Checked = False
    End Sub

    Private Sub tlsmolctz_Click(sender As Object, e As EventArgs) Handles tlsmolctz.Click
        ' Opens the subject of the current movement (column 26).
        If IsNothing(dtgrid.CurrentCell) Then Exit Sub
        ' A subject id of 0 or less in column 26 means there is no subject to open.
        If Not dtgrid(26, dtgrid.CurrentCell.RowIndex).Value > 0 Then Exit Sub
        Dim anagrafica As New view_anagrafica
        anagrafica.id_anagrafica = dtgrid(26, dtgrid.CurrentCell.RowIndex).Value
        ' The subject window is modal, and the grid is not reloaded afterwards.
        anagrafica.ShowDialog()
    End Sub
#End Region

End Class
