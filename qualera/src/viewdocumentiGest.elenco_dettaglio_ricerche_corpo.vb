Imports ixtelio

Partial Public Class viewdocumentiGest
    Inherits System.Windows.Forms.Form

    ' Colonne di dtgrid: 0 spunta, 1 id, 2 anno; di dtgridcorpo: 3/4 lotto, 5/6 imballo, 7/8 sottoimballo,
    ' 11/12 pedana, 13/14 recipiente, 15 articolo, 17 annata, 19 colore, 20 taglia, 40-43 iva;
    ' di dtgridpag: 3 importo, 4 saldata, 6/8 risorsa

    ' Documenti sorgente di una trasformazione: al salvataggio del nuovo documento vengono evasi e collegati a esso
    Dim documentiDaTrasformare As New List(Of model_testata_documento)

#Region "ELENCO DOCUMENTI"
    ''' <summary>
    ''' Opens the detail view for the highlighted document. The key is the id in column 1 and the
    ''' year in column 2, because a document is identified by that pair. The guard covers an empty
    ''' list or no current cell, so nothing is read from a row that does not exist.
    ''' </summary>
    Private Sub tlsdettagli_Click(sender As Object, e As EventArgs) Handles tlsdettagli.Click
        If dtgrid.RowCount = 0 OrElse IsNothing(dtgrid.CurrentCell) Then Exit Sub
        dettagli(dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value, dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value)
    End Sub

    'Elimina il documento corrente con righe e pagamenti
    Private Sub tlselimina_Click(sender As Object, e As EventArgs) Handles tlselimina.Click
        ' Any exception from the grid, the dialog or the data layer is caught here and shown as a
        ' critical message. The list is left as it was.
        Try
            If dtgrid.RowCount = 0 OrElse IsNothing(dtgrid.CurrentCell) Then Exit Sub
            ' The confirmation comes before any connection is opened. Answering No leaves the
            ' database and the list untouched.
            Dim risp As DialogResult = MessageBox.Show("Sei sicuro di voler eliminare la voce selezionata?", "DrateZo", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
            If risp = Windows.Forms.DialogResult.No Then Exit Sub
            Dim info As New model_testata_documento
            info.id_testata = dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value
            info.anno = dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value
            ' If the connection cannot be opened, only the generic connection error is shown, and
            ' no transaction is started.
            If mng.apri_connessione() Then
                mng.inizia_transazione()
                ' Rows and payments are deleted before the header, so the header is removed last.
                ' AndAlso stops at the first call that returns False. In that case the remaining
                ' deletes never run, and the Else branch closes the connection without calling
                ' conferma_transazione.
                If mng.elimina_record_tabella_righeDocumentoperTestata(info) AndAlso mng.elimina_record_tabella_righePagamentoperTestata(info) AndAlso mng.elimina_record_tabella_testataDocumento(info) Then
                    mng.conferma_transazione()
                    mng.chiudi_connessione()
                    ' The grid row is removed only after the commit, so the list never loses a
                    ' document the database still holds. The count shown is then refreshed.
                    dtgrid.Rows.Remove(dtgrid.CurrentRow)
                    visualizza_totale_record_trovati()
                    ProceduraOk()
                Else
                    mng.chiudi_connessione()
                    ProceduraKO()
                End If
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    Private Sub tlspulisci_Click(sender As Object, e As EventArgs) Handles tlspulisci.Click
        ' Clears only the list shown; the filter (Generale) loads it again.
        pulisci_griglia_documenti()
        ' Refreshes the record count after the grid was emptied, as tlselimina does after removing
        ' a row.
        visualizza_totale_record_trovati()
    End Sub

    Private Sub tlsseltutto_Click(sender As Object, e As EventArgs) Handles tlsseltutto.Click
        ' Sets the check column (0) on every row, whether or not it is visible or highlighted. The
        ' other actions read these checks.
        For i = 0 To dtgrid.RowCount - 1
            dtgrid.Item(0, i).Value = True
        Next
    End Sub

    Private Sub tlsdeseltutto_Click(sender As Object, e As EventArgs) Handles tlsdeseltutto.Click
        ' Clears the check column on every row of the list.
        For i = 0 To dtgrid.RowCount - 1
            dtgrid.Item(0, i).Value = False
        Next
    End Sub

    Private Sub tlsselrigheselezionate_Click(sender As Object, e As EventArgs) Handles tlsselrigheselezionate.Click
        ' Only rows highlighted in the grid's selection are checked. The checks on all other rows
        ' are left as they are.
        For Each riga As DataGridViewRow In dtgrid.SelectedRows
            dtgrid.Item(0, riga.Index).Value = True
        Next
    End Sub

    Private Sub tlsdeselrigheselezionate_Click(sender As Object, e As EventArgs) Handles tlsdeselrigheselezionate.Click
        ' Unchecks only the highlighted rows and leaves every other check unchanged.
        For Each riga As DataGridViewRow In dtgrid.SelectedRows
            dtgrid.Item(0, riga.Index).Value = False
        Next
    End Sub

    'Il documento corrente riaperto come nuovo: stesse righe (come nuove), data di oggi, nuovo numero
    Private Sub DuplicaDocumentoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DuplicaDocumentoToolStripMenuItem.Click
        ' Needs a current list row. Its id and year choose the document to copy.
        If dtgrid.RowCount = 0 OrElse IsNothing(dtgrid.CurrentCell) Then Exit Sub
        dettagli(dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value, dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value)
        ' dettagli fills infoTestatadocumento. If it is still Nothing, the document could not be
        ' loaded and nothing is duplicated.
        If IsNothing(infoTestatadocumento) Then Exit Sub
        avvia_connesione_database()
        ' The rows object must exist before the command fills it. It is destroyed only after
        ' carica_righe_corpo has copied its content into the body grid. The connection is closed
        ' in between, because loading the grid needs no database access.
        crea_oggetto_righe_documento()
        esegui_comando_carica_righe_corpo()
        avvia_chiusura_connesione_database()
        ' True is the same argument the transformation passes when it loads source rows into a
        ' document that is not yet saved.
        carica_righe_corpo(True)
        distruggi_oggetto_righeDocumento()
        ' Runs after the rows are in the grid, so the header reset and calcola_totale see the
        ' copied rows.
        nuovo_da_documento_caricato()
    End Sub

    'Le righe dei documenti spuntati del soggetto filtrato in un nuovo documento del tipo scelto
    Private Sub TrasformaDocumentiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TrasformaDocumentiToolStripMenuItem.Click
        Try
            ' Validate commits a check box still being edited, so the loop below reads the current
            ' value of column 0.
            Me.Validate()
            ' idanagraficaperTrasformazione is 0 until the list has been filtered by one subject.
            ' Without it, rows of different subjects could be merged into one document.
            If idanagraficaperTrasformazione = 0 Then
                MsgBox("Filtrare prima i documenti di un soggetto", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub
            End If
            documentiDaTrasformare.Clear()
            For i = 0 To dtgrid.RowCount - 1
                ' A row is taken only if it is checked and its column 11 equals the filtered
                ' subject. For example, three checked rows where one belongs to another subject
                ' give two source documents.
                If dtgrid.Item(0, i).Value = True And dtgrid.Item(11, i).Value = idanagraficaperTrasformazione Then
                    Dim doc As New model_testata_documento
                    doc.id_testata = dtgrid.Item(1, i).Value
                    doc.anno = dtgrid.Item(2, i).Value
                    doc.numero_documento = dtgrid.Item(5, i).Value
                    ' Appending an empty string turns a missing letter into an empty string, so
                    ' the test for a non-empty letter below works.
                    doc.lettera = dtgrid.Item(6, i).Value & ""
                    doc.data_documento = dtgrid.Item(4, i).Value
                    documentiDaTrasformare.Add(doc)
                End If
            Next
            If documentiDaTrasformare.Count = 0 Then
                MsgBox("Spuntare i documenti da trasformare", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub
            End If
            ' aggiungi prepares a new document. The collected list is copied before that call and
            ' put back after it, so the selection survives whatever aggiungi does to the field.
            Dim elenco As List(Of model_testata_documento) = New List(Of model_testata_documento)(documentiDaTrasformare)
            aggiungi()
            documentiDaTrasformare = elenco
            carica_tipo_documento()
            avvia_connesione_database()
            ' The new document gets the filtered subject. imposta_soggetto copies the loaded data
            ' into the header and the subject box.
            infoanagrafica.id_anagrafica = idanagraficaperTrasformazione
            esegui_comando_dettagli_anagrafica()
            imposta_soggetto()
            ' All rows of every source document are appended in the order the documents were
            ' collected. A source that returns Nothing adds no rows but is still listed as a
            ' reference.
            lstrigo = New List(Of model_righeDocumenti)
            For Each doc In documentiDaTrasformare
                Dim cerca As New model_righeDocumenti
                cerca.fk_testata = doc.id_testata
                cerca.anno = doc.anno
                Dim righe As List(Of model_righeDocumenti) = mng.elenco_record_tabella_righeDocumento(cerca)
                If Not IsNothing(righe) Then lstrigo.AddRange(righe)
                ' Each source goes into the DDT grid as "number/letter", or just the number when
                ' the letter is empty, with its date as dd/MM/yyyy. For example, number 15 with
                ' letter A shows as 15/A. leggi_campi later packs this grid into note_ddt.
                dtgridddt.Rows.Add(doc.numero_documento & If(doc.lettera <> "", "/" & doc.lettera, ""), doc.data_documento.ToString("dd/MM/yyyy"))
            Next
            avvia_chiusura_connesione_database()
            carica_righe_corpo(True)
            ' The rows object is destroyed only after carica_righe_corpo has read it, as in the
            ' duplicate action.
            distruggi_oggetto_righeDocumento()
            ' Every real body row is recomputed before the totals. The grid's placeholder row for
            ' new entries is skipped.
            For r = 0 To dtgridcorpo.RowCount - 1
                If Not dtgridcorpo.Rows(r).IsNewRow Then calcola_rigo(r)
            Next
            calcola_totale()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub
    'File xml (FatturaPA) delle fatture spuntate, nella cartella scelta, con il nome già assegnato o il successivo della numerazione aziendale
    Private Sub GeneraFileXmlToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GeneraFileXmlToolStripMenuItem.Click
        Try
            ' Validate commits a pending check-box edit before the checked rows are collected.
            Me.Validate()
            ' Row indexes are collected first, so the export loop below does not depend on the
            ' checks changing while files are written.
            Dim spuntati As New List(Of Integer)
            For i = 0 To dtgrid.RowCount - 1
                If dtgrid.Item(0, i).Value = True Then spuntati.Add(i)
            Next
            If spuntati.Count = 0 Then
                MsgBox("Spuntare le fatture da esportare", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub
            End If
            ' Cancelling the folder dialog exits before any database access.
            Dim cartella As New FolderBrowserDialog
            If cartella.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
            ' Company record 1 is loaded once. It holds the numbering counter, which stays in
            ' memory for the whole loop and is saved only when a new name has produced a file.
            Dim azienda As New tabella_azienda
            azienda.id_azienda = 1
            Dim mng_azienda As New manager_tabella_azienda(stringa_di_connesione)
            azienda = mng_azienda.dettagli_record(azienda)
            Dim mng_testata As New manager_tabella_testata_documenti(stringa_di_connesione)
            Me.Cursor = Cursors.WaitCursor
            ' Each header is read again from the database rather than from the grid, so the name
            ' already stored for it is known. A header that can no longer be found is skipped
            ' silently.
            For Each r In spuntati
                Dim tst As New tabella_testata_documenti
                tst.id_testata = dtgrid.Item(1, r).Value
                tst.anno = dtgrid.Item(2, r).Value
                tst = mng_testata.dettagli_record(tst)
                If IsNothing(tst) Then Continue For
                ' This flag must be computed before nome_fattura_elettronica, which gives an empty
                ' name the next number of the company numbering. After that call, the flag is the
                ' only way to know the name was new.
                Dim nuovo As Boolean = (tst.nome_fattura_elettronica = "")
                nome_fattura_elettronica(azienda, tst)
                ' If the file is written, the name is stored on the header. The company counter is
                ' saved only for a name created in this pass, so re-exporting an already named
                ' invoice keeps both its name and the counter.
                If scrivi_fattura_elettronica(tst.id_testata, tst.anno, tst.nome_fattura_elettronica, cartella.SelectedPath, foglio_stile_1) = True Then
                    mng_testata.aggiornamento_record_file_fattura_elettronica(tst)
                    If nuovo Then mng_azienda.aggiornamento_record(azienda)
                ElseIf nuovo Then
                    ' If a newly named file fails, the counter steps back. The next checked
                    ' invoice then gets the same number again. For example, a counter moved from
                    ' 10 to 11 for a failed file returns to 10, and the next invoice is given 11.
                    azienda.numerazione_fattura_elettronica -= 1
                End If
            Next
            ' The completion message is shown even if some rows were skipped or some files failed.
            Me.Cursor = Cursors.Default
            MsgBox("Fatture elettroniche esportate", MsgBoxStyle.Information, "Fatture elettroniche")
        Catch ex As Exception
            ' The wait cursor set before the loop is reset here as well, so an error does not
            ' leave it showing.
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub
#End Region

#Region "DETTAGLIO DOCUMENTO"
    Private Sub tlsindietro_Click(sender As Object, e As EventArgs) Handles tlsindietro.Click
        ' Leaves the detail view. Clearing documentiDaTrasformare matters: otherwise an abandoned
        ' transformation would mark its source documents when an unrelated document is saved
        ' later.
        distruggi_oggetti_settati()
        documentiDaTrasformare.Clear()
        nascondi_form_dettagli_documenti()
        visualizza_form_griglia_documenti()
    End Sub

    Private Sub tlsinserisci_Click(sender As Object, e As EventArgs) Handles tlsinserisci.Click
        ' Insert path: a new id and year are assigned, and the type's numbering may advance.
        salva_documento(True)
    End Sub

    Private Sub tlsmodifica_Click(sender As Object, e As EventArgs) Handles tlsmodifica.Click
        ' Update path: the header already has its id and year, and they are kept.
        salva_documento(False)
    End Sub

    'Il documento caricato nel dettaglio diventa un documento nuovo, ancora da inserire
    Private Sub nuovo_da_documento_caricato()
        ' The id goes back to 0 and the year becomes the current fiscal year, so the copy can only
        ' be inserted. Paid and evaded flags, electronic-invoice name and notifications, SDI id,
        ' parent-document link and DDT references are reset, so the copy starts unsent and linked
        ' to nothing.
        With infoTestatadocumento
            .id_testata = 0
            .anno = My.Settings.anno_esercizio_incorso
            .pagato = False
            .allega = False
            .inviata_sdi = False
            .nome_fattura_elettronica = ""
            .notfiche_fattura_elettronica = ""
            .id_nome_fattura_elettronica_sdi = ""
            .fkrifdoc = 0
            .annorifdoc = 0
            .note_ddt = ""
        End With
        ' These boxes are cleared as well, because leggi_campi copies chkpagato into pagato and
        ' chkevaso into allega when saving.
        chkpagato.Checked = False
        chkevaso.Checked = False
        imposta_data_documento()
        imposta_data_operazione()
        ' The proposed number is the type's stored counter plus one. For example, a counter of 41
        ' proposes 42. With no type loaded, or with numbering disabled, the number is 0.
        If Not IsNothing(infotipodoc) AndAlso infotipodoc.disattiva_numerazione = False Then
            txtnum.Text = infotipodoc.numero_documento + 1
        Else
            txtnum.Text = 0
        End If
        ' Payments and DDT references belong to the original document, so both grids are emptied
        ' before the totals are recomputed on the copied rows.
        pulisci_griglia_pagamenti()
        pulisci_griglia_ddt()
        calcola_totale()
        ' Only the insert button is left, so the next save goes through salva_documento(True).
        nascondi_bottone_modifica()
        visualizza_bottone_inserisci()
    End Sub

    'Scrive in testata i campi della maschera che setta_campi mostra
    Private Sub leggi_campi()
        With infoTestatadocumento
            ' A date is overwritten only when the box holds a valid date, so an invalid entry
            ' keeps the previous value. Numeric boxes instead fall back to 0 when their text is
            ' not a number.
            If IsDate(txtdatadoc.Text) Then .data_documento = CDate(txtdatadoc.Text)
            If IsDate(txtdataop.Text) Then .data_operazione = CDate(txtdataop.Text)
            If IsNumeric(txtnum.Text) Then .numero_documento = CInt(txtnum.Text) Else .numero_documento = 0
            .lettera = cmblettera.Text
            .data_protocollo = txtdataprot.Text
            .id_protocollo = txtnumprot.Text
            .cessione_committente = chkcescomm.Checked
            .esigibilita_iva = cmbesigibilita.Text
            .data_ora = txtdataora.Text
            .targa_rimorchio = txtrimorchio.Text
            .targa_motrice = txtmot.Text
            If IsNumeric(txtcolli.Text) Then .totale_colli = CDbl(txtcolli.Text) Else .totale_colli = 0
            If IsNumeric(txtpeso.Text) Then .totale_peso = CDbl(txtpeso.Text) Else .totale_peso = 0
            If IsNumeric(txtpedanedate.Text) Then .pedane_date = CDbl(txtpedanedate.Text) Else .pedane_date = 0
            If IsNumeric(txtpedanerese.Text) Then .pedane_rese = CDbl(txtpedanerese.Text) Else .pedane_rese = 0
            If IsNumeric(txtimportobollo.Text) Then .bolli = CDbl(txtimportobollo.Text) Else .bolli = 0
            .annotazione_documento = txtannotazionedoc.Text
            .luogo_di_partenza = txtluogopartz.Text
            .annotazione_anagrafica = txtannotazioneanagrafica.Text
            .posizione = txtpos.Text
            .trasbordo = txttrasb.Text
            .descrizione_cmr = txtcmr.Text
            .annotazione_per_contratto = txtannotazionecontratto.Text
            If IsNumeric(txtpercritacc.Text) Then .ritenuta_acconto = CDbl(txtpercritacc.Text) Else .ritenuta_acconto = 0
            If IsNumeric(txtpercimpcalcolo.Text) Then .percentuale_imponibile_ritenuta = CDbl(txtpercimpcalcolo.Text) Else .percentuale_imponibile_ritenuta = 0
            .tipo_ritenuta = cmbtiporitenuta.Text
            .codice_causale_pagamento_ritenuta = cmbcauspagrit.Text
            If IsNumeric(txtpercaliqcassa.Text) Then .percentuale_cassa = CDbl(txtpercaliqcassa.Text) Else .percentuale_cassa = 0
            If IsNumeric(txtimpobilecassadiCalcolo.Text) Then .imponibileCassaCalcolo = CDbl(txtimpobilecassadiCalcolo.Text) Else .imponibileCassaCalcolo = 0
            .tipo_cassa = cmbtipocassa.Text
            ' The evaded check box is stored in the field allega. The transformation sets the same
            ' field on the source documents.
            .allega = chkevaso.Checked
            .pagato = chkpagato.Checked
            .usa_di = chkdicintendo.Checked
            .stampa_riferimenti_ddt = chkstampariferimenti.Checked
            ' note_ddt is rebuilt from the DDT grid on every read. Entries are joined by "}" and
            ' each entry is "number]date". Two rows, 15/A and 16, give "15/A]date1}16]date2".
            .note_ddt = ""
            For i = 0 To dtgridddt.RowCount - 1
                ' The placeholder row and rows with an empty first cell are left out, so blank
                ' lines add no separators.
                If Not dtgridddt.Rows(i).IsNewRow AndAlso dtgridddt.Item(0, i).Value & "" <> "" Then
                    If .note_ddt <> "" Then .note_ddt = .note_ddt & "}"
                    .note_ddt = .note_ddt & dtgridddt.Item(0, i).Value & "]" & dtgridddt.Item(1, i).Value
                End If
            Next
        End With
    End Sub

    'Inserisce (nuovo) o aggiorna testata, righe e pagamenti in una sola transazione
    Private Sub salva_documento(ByVal nuovo As Boolean)
        Try
            ' Validate commits any pending grid or box edit before the fields are read.
            Me.Validate()
            ' Type and subject are checked before any database work, so an incomplete document
            ' never opens a transaction.
            If infoTestatadocumento.fk_tipodoc = 0 Then
                MsgBox("Specificare il tipo documento", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub
            End If
            If infoTestatadocumento.fk_anagrafica = 0 Then
                MsgBox("Specificare il soggetto", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub
            End If
            ' Fields are read first, so calcola_totale works with the values just typed, and its
            ' results in the total boxes are copied into the header below.
            leggi_campi()
            calcola_totale()
            avvia_connesione_database()
            mng.inizia_transazione()
            If nuovo = True Then
                ' A new document always takes the current fiscal year. Its id comes from the
                ' counter record and must be confirmed before use. If confirmation fails, the save
                ' stops without inserting anything.
                infoTestatadocumento.anno = My.Settings.anno_esercizio_incorso
                infoTestatadocumento.id_testata = mng.recupera_ultimo_contatore_record(47)
                If mng.conferma_ultimo_contatore_record(47, infoTestatadocumento.id_testata) = False Then
                    mng.chiudi_connessione()
                    ProceduraKO()
                    Exit Sub
                End If
                With infoTestatadocumento
                    ' CDbl throws if a total box does not hold a number. The exception goes to the
                    ' Catch below, which closes the connection.
                    .totale_imponibile = CDbl(txttotimponibile.Text)
                    .ritenuta_enasarco = CDbl(txtimponibilecassa.Text)
                    .totaleIvacassa = CDbl(txttotivacassa.Text)
                    .totale_iva = CDbl(txttotimposta.Text)
                    .totale = CDbl(txttotdocumento.Text)
                    .totale_ritenuta_acconto = CDbl(txttotritenuta.Text)
                    .arrotonda = CDbl(txtarrotonda.Text)
                    .totale_documento = CDbl(txtnettoapagare.Text)
                End With
                ' A failed header insert stops the save before any row or payment is written.
                If mng.inserimento_record_tabella_testataDocumento(infoTestatadocumento) = False Then
                    mng.chiudi_connessione()
                    ProceduraKO()
                    Exit Sub
                End If
                ' The number used becomes the type's counter (or that of the type whose counter it shares), so the next one proposes it + 1;
                ' an imported invoice's number is its supplier's.
                If infotipodoc.disattiva_numerazione = False And Not caricoDaImportazioneXML Then
                    Dim numerazione As New model_tipodocumento
                    ' The counter written is the type named in contatore_documento_numero when
                    ' that is greater than 0, otherwise the document's own type. For example, a
                    ' type sharing type 3's counter updates type 3. The stored value is the number
                    ' actually used, not the next one.
                    numerazione.id_tipodocumento = If(infotipodoc.contatore_documento_numero > 0, infotipodoc.contatore_documento_numero, infotipodoc.id_tipodocumento)
                    numerazione.numero_documento = infoTestatadocumento.numero_documento
                    mng.aggiornamento_record_tabella_tipodocumento_numero_documento(numerazione)
                End If
            Else
                ' Update path: only the existing header is written. Its id and year are kept.
                esegui_comando_testata_documento()
            End If
            ' Rows are written after the header exists, so they can refer to its id and year.
            esegui_comando_righe_documento()
            ' The form may have been closed while the rows were written. The connection is then
            ' closed and the rest of the save is skipped.
            If Me.IsDisposed Then
                mng.chiudi_connessione()
                Exit Sub
            End If
            ' A document saved without instalments gets the schedule of its payment type.
            If dtgridpag.Rows.Cast(Of DataGridViewRow)().All(Function(x) x.IsNewRow) Then crea_scadenziario_pagamento()
            ' Payments are written after the schedule may have been created from the payment type.
            esegui_comando_righe_pagamento()
            ' Each source of a transformation is linked to the saved document through its id and
            ' year and marked allega. This happens inside the same transaction, so the sources are
            ' marked only if the whole save commits.
            For Each doc In documentiDaTrasformare
                doc.fkrifdoc = infoTestatadocumento.id_testata
                doc.annorifdoc = infoTestatadocumento.anno
                doc.allega = True
                mng.aggiornamento_record_tabella_riferimentiDocumenti(doc)
            Next
            mng.conferma_transazione()
            avvia_chiusura_connesione_database()
            ' The sources are forgotten once linked, so a second save of the same document does
            ' not update them again.
            documentiDaTrasformare.Clear()
            ' Only a new document is added to the list grid. An updated one already appears there.
            If nuovo = True Then inserisci_griglia_documento()
            ProceduraOk()
            ' After the first insert, the buttons switch so that later saves of the same document
            ' go through the update path.
            nascondi_bottone_inserisci()
            visualizza_bottone_modifica()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            ' Closing the connection also rolls back a transaction still pending.
            mng.chiudi_connessione()
        End Try
    End Sub

    Private Sub tlsindietroarticolitrovati_Click(sender As Object, e As EventArgs) Handles tlsindietroarticolitrovati.Click
        ' Hides the found-articles panel and returns focus to the body grid.
        Panel2.Visible = False
        dtgridcorpo.Focus()
    End Sub

    Private Sub txtarrotonda_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtarrotonda.KeyPress, txtpercaliqcassa.KeyPress, txtpercimpcalcolo.KeyPress, txtpercritacc.KeyPress
        ' A period typed in these boxes becomes a comma, the decimal separator expected when the
        ' values are converted with IsNumeric and CDbl.
        If e.KeyChar = "."c Then e.KeyChar = ","c
    End Sub

    Private Sub txtarrotonda_LostFocus(sender As Object, e As EventArgs) Handles txtarrotonda.LostFocus, txtpercaliqcassa.LostFocus, txtpercimpcalcolo.LostFocus, txtpercritacc.LostFocus
        ' calcola_totale reads these boxes directly.
        calcola_totale()
    End Sub

    Private Sub dtgridpag_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dtgridpag.CellEndEdit
        ' The balances are recomputed after every payment cell edit, not only after edits to the
        ' amount.
        calcola_saldi_pagamenti()
    End Sub

    Private Sub dtgridpag_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles dtgridpag.EditingControlShowing
        ' The grid reuses its text editing control across cells. The handler is removed before it
        ' is added, so it is attached only once however many cells are edited.
        Dim txtcel As TextBox = TryCast(e.Control, TextBox)
        If txtcel IsNot Nothing Then
            RemoveHandler txtcel.KeyPress, AddressOf cella_pagamenti_keypress
            AddHandler txtcel.KeyPress, AddressOf cella_pagamenti_keypress
        End If
    End Sub

    'Nell'importo (colonna 3) il punto diventa la virgola decimale
    Private Sub cella_pagamenti_keypress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        ' Only the amount column converts a period. Text typed in other payment columns is left as
        ' typed.
        If dtgridpag.CurrentCell.ColumnIndex = 3 And e.KeyChar = "."c Then e.KeyChar = ","c
    End Sub
#End Region

#Region "CAMPI DI TESTATA (Canc azzera il campo)"
    Private Sub txtagente_KeyDown(sender As Object, e As KeyEventArgs) Handles txtagente.KeyDown
        ' Each handler in this region clears its header field and the data behind it through the
        ' matching azzera routine when Delete is pressed.
        If e.KeyCode = Keys.Delete Then azzera_campoAgente()
    End Sub

    Private Sub txtaliquotacassa_KeyDown(sender As Object, e As KeyEventArgs) Handles txtaliquotacassa.KeyDown
        If e.KeyCode = Keys.Delete Then azzera_campoAliquotaIvaCassa()
    End Sub

    Private Sub txtaspetto_KeyDown(sender As Object, e As KeyEventArgs) Handles txtaspetto.KeyDown
        If e.KeyCode = Keys.Delete Then azzera_campoAspetto()
    End Sub

    Private Sub txtbanca_KeyDown(sender As Object, e As KeyEventArgs) Handles txtbanca.KeyDown
        If e.KeyCode = Keys.Delete Then azzera_campoBanca()
    End Sub

    Private Sub txtcausale_KeyDown(sender As Object, e As KeyEventArgs) Handles txtcausale.KeyDown
        If e.KeyCode = Keys.Delete Then azzera_campoCausale()
    End Sub

    Private Sub txtdestaggiuntiva_KeyDown(sender As Object, e As KeyEventArgs) Handles txtdestaggiuntiva.KeyDown
        If e.KeyCode = Keys.Delete Then azzera_campoDesinazione1()
    End Sub

    Private Sub txtdestinazionemerce_KeyDown(sender As Object, e As KeyEventArgs) Handles txtdestinazionemerce.KeyDown
        If e.KeyCode = Keys.Delete Then azzera_campoDesinazioni()
    End Sub

    Private Sub txtfilefe_KeyDown(sender As Object, e As KeyEventArgs) Handles txtfilefe.KeyDown
        If e.KeyCode = Keys.Delete Then azzera_campoAllpdf()
    End Sub

    Private Sub txtlistino_KeyDown(sender As Object, e As KeyEventArgs) Handles txtlistino.KeyDown
        If e.KeyCode = Keys.Delete Then azzera_campoListino()
    End Sub

    Private Sub txtnomeclatore_KeyDown(sender As Object, e As KeyEventArgs) Handles txtnomeclatore.KeyDown
        If e.KeyCode = Keys.Delete Then azzera_campoNomeclatore()
    End Sub

    Private Sub txtporto_KeyDown(sender As Object, e As KeyEventArgs) Handles txtporto.KeyDown
        If e.KeyCode = Keys.Delete Then azzera_campoPort()
    End Sub

    Private Sub txttipopag_KeyDown(sender As Object, e As KeyEventArgs) Handles txttipopag.KeyDown
        If e.KeyCode = Keys.Delete Then azzera_campoPagamento()
    End Sub

    Private Sub txttrasp2_KeyDown(sender As Object, e As KeyEventArgs) Handles txttrasp2.KeyDown
        If e.KeyCode = Keys.Delete Then azzera_campoTrasportatoreCMR()
    End Sub

    Private Sub txttrasportatore_KeyDown(sender As Object, e As KeyEventArgs) Handles txttrasportatore.KeyDown
        If e.KeyCode = Keys.Delete Then azzera_campoTrasportatore()
    End Sub

    Private Sub txttrasporto_KeyDown(sender As Object, e As KeyEventArgs) Handles txttrasporto.KeyDown
        If e.KeyCode = Keys.Delete Then azzera_campoTrasporto()
    End Sub
#End Region

#Region "RICERCHE DI TESTATA"
    'Id (colonna 0) della riga scelta in una lista in modalità scelta (attivadoppoclick); 0 se annullata
    Private Function id_scelto(ByVal vista As Object) As Integer
        ' The list form is late-bound through Object, so any list that exposes attivadoppoclick,
        ' ShowDialog and a control named dtgrid can be passed. Callers treat 0 as "nothing
        ' chosen", so a row whose id is 0 looks the same as a cancel.
        Dim id As Integer = 0
        vista.attivadoppoclick = True
        If vista.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' dtgrid is Friend: late binding sees only Public members, so the grid is found by name.
            Dim griglia As DataGridView = vista.Controls.Find("dtgrid", True)(0)
            ' The id is read from column 0 of the list's current row when the dialog returns OK.
            id = griglia(0, griglia.CurrentCell.RowIndex).Value
        End If
        ' The form is closed on both paths, whether a row was chosen or not.
        vista.Close()
        Return id
    End Function

    'Dati del soggetto in infoanagrafica riportati in testata
    Private Sub imposta_soggetto()
        With infoTestatadocumento
            ' Only the fields copied here are taken from the subject. The header keeps its own
            ' copy, so later edits to the subject do not change a saved document.
            .fk_anagrafica = infoanagrafica.id_anagrafica
            .codice = infoanagrafica.codice
            .denominazione = infoanagrafica.denominazione
            .indirizzo = infoanagrafica.indirizzo
            .cap = infoanagrafica.cap
            .citta = infoanagrafica.citta
            .prov = infoanagrafica.prov
            .partita_iva = infoanagrafica.partita_iva
            .codice_fiscale = infoanagrafica.codice_fiscale
            ' The box shows code, name, address, then postcode, city and province, then VAT number
            ' and tax code, each on its own line.
            txtanagrafica.Text = .codice & ControlChars.NewLine & .denominazione & ControlChars.NewLine & .indirizzo & ControlChars.NewLine & .cap & " " & .citta & " " & .prov & ControlChars.NewLine & "P.Iva/CodFisc: " & .partita_iva & " " & .codice_fiscale
        End With
    End Sub

    Private Sub lnksoggetto_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnksoggetto.LinkClicked
        ' Same pattern as the other lookups: pick an id, load the record, copy its fields into the
        ' header. Cancel leaves everything unchanged.
        Dim id As Integer = id_scelto(New viewanagrafica)
        If id = 0 Then Exit Sub
        avvia_connesione_database()
        ' esegui_comando_dettagli_anagrafica works from infoanagrafica, so the chosen id must be
        ' set before the call.
        infoanagrafica.id_anagrafica = id
        esegui_comando_dettagli_anagrafica()
        avvia_chiusura_connesione_database()
        imposta_soggetto()
    End Sub

    Private Sub lnkdatitrasportaotre_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkdatitrasportaotre.LinkClicked
        ' The carrier is picked from the same subject list as the customer.
        Dim id As Integer = id_scelto(New viewanagrafica)
        If id = 0 Then Exit Sub
        crea_oggetto_anagrafica_trasportatore()
        infoanagraficaTrasportatore.id_anagrafica = id
        avvia_connesione_database()
        infoanagraficaTrasportatore = mng.dettagli_record_tabella_anagrafica(infoanagraficaTrasportatore)
        avvia_chiusura_connesione_database()
        ' A carrier that cannot be found leaves the header unchanged.
        If IsNothing(infoanagraficaTrasportatore) Then Exit Sub
        infoTestatadocumento.fk_trasportatore = id
        txttrasportatore.Text = infoanagraficaTrasportatore.denominazione & ControlChars.NewLine & infoanagraficaTrasportatore.indirizzo & ControlChars.NewLine & infoanagraficaTrasportatore.cap & " " & infoanagraficaTrasportatore.citta & " " & infoanagraficaTrasportatore.prov
        ' The composed text is stored in the header as dati_trasportatore, so the carrier block is
        ' kept as it was shown.
        infoTestatadocumento.dati_trasportatore = txttrasportatore.Text
    End Sub

    Private Sub lnksecondotrasportatorecmr_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnksecondotrasportatorecmr.LinkClicked
        ' The second (CMR) carrier keeps only its id and name in the header.
        Dim id As Integer = id_scelto(New viewanagrafica)
        If id = 0 Then Exit Sub
        crea_oggetto_anagrafica_trasportatore2()
        infoanagraficaTrasportatore2.id_anagrafica = id
        avvia_connesione_database()
        infoanagraficaTrasportatore2 = mng.dettagli_record_tabella_anagrafica(infoanagraficaTrasportatore2)
        avvia_chiusura_connesione_database()
        If IsNothing(infoanagraficaTrasportatore2) Then Exit Sub
        infoTestatadocumento.fktrasportatoreCMR = id
        infoTestatadocumento.denominazione_secondotrasportatore_cmr = infoanagraficaTrasportatore2.denominazione
        txttrasp2.Text = infoanagraficaTrasportatore2.denominazione
    End Sub

    Private Sub lnklistino_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnklistino.LinkClicked
        Dim info As New model_listino_vendite
        ' The details call replaces info. It is Nothing when the price list cannot be found, and
        ' then the header is left unchanged.
        info.id_listino = id_scelto(New view_listino_vendite)
        If info.id_listino = 0 Then Exit Sub
        avvia_connesione_database()
        info = mng.dettagli_record_tabella_listino_vendite(info)
        avvia_chiusura_connesione_database()
        If IsNothing(info) Then Exit Sub
        infoTestatadocumento.fk_listino = info.id_listino
        infoTestatadocumento.descrizione_listino = info.descrizione_listino
        txtlistino.Text = info.descrizione_listino
    End Sub

    Private Sub lnkagente_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkagente.LinkClicked
        Dim info As New model_agenti
        ' The lookup uses id_gente, the identifier field of model_agenti.
        info.id_gente = id_scelto(New view_agenti)
        If info.id_gente = 0 Then Exit Sub
        avvia_connesione_database()
        info = mng.dettagli_record_tabella_agenti(info)
        avvia_chiusura_connesione_database()
        If IsNothing(info) Then Exit Sub
        infoTestatadocumento.fk_agente = info.id_gente
        infoTestatadocumento.denominazione_agente = info.denominazione_agente
        txtagente.Text = info.denominazione_agente
    End Sub

    Private Sub lnkbanca_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkbanca.LinkClicked
        Dim info As New model_nostrebanche
        ' The bank's description is stored in the header as denominazione_banca.
        info.id_banca = id_scelto(New view_nostrebanche)
        If info.id_banca = 0 Then Exit Sub
        avvia_connesione_database()
        info = mng.dettagli_record_tabella_nostra_banca(info)
        avvia_chiusura_connesione_database()
        If IsNothing(info) Then Exit Sub
        infoTestatadocumento.fk_banca = info.id_banca
        infoTestatadocumento.denominazione_banca = info.descrizione_banca
        txtbanca.Text = info.descrizione_banca
    End Sub

    Private Sub lnktipopagamento_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnktipopagamento.LinkClicked
        Dim id As Integer = id_scelto(New view_lista_tipo_pagamento)
        If id = 0 Then Exit Sub
        avvia_connesione_database()
        infotipoPagamento.id_pagamento = id
        ' The command works from infotipoPagamento, so the chosen id is set on it before the call.
        ' The fields copied below come from what the command loaded.
        esegui_comando_dettagli_tipo_pagamento()
        avvia_chiusura_connesione_database()
        infoTestatadocumento.fk_pagamento = infotipoPagamento.id_pagamento
        infoTestatadocumento.descrizione_tipo_pagamento = infotipoPagamento.descrizione_pagamento
        txttipopag.Text = infotipoPagamento.descrizione_pagamento
        ' The schedule follows the payment type chosen.
        crea_scadenziario_pagamento()
    End Sub

    Private Sub lnkcausale_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkcausale.LinkClicked
        ' The causal object is created before the lookup, because the chosen id is written
        ' straight into it.
        crea_oggetto_causale()
        infoCausale.id_causale = id_scelto(New view_causali)
        If infoCausale.id_causale = 0 Then Exit Sub
        avvia_connesione_database()
        infoCausale = mng.dettagli_record_tabella_causali(infoCausale)
        avvia_chiusura_connesione_database()
        If IsNothing(infoCausale) Then Exit Sub
        infoTestatadocumento.fk_causale = infoCausale.id_causale
        infoTestatadocumento.denominazione_causale = infoCausale.descrizione_causale
        txtcausale.Text = infoCausale.descrizione_causale
    End Sub

    Private Sub lnkporto_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkporto.LinkClicked
        ' A fresh object receives the chosen id. The details call replaces it, and it is Nothing
        ' if the record is missing.
        infoPorto = New model_porto
        infoPorto.id_porto = id_scelto(New view_porto)
        If infoPorto.id_porto = 0 Then Exit Sub
        avvia_connesione_database()
        infoPorto = mng.dettagli_record_tabella_porto(infoPorto)
        avvia_chiusura_connesione_database()
        If IsNothing(infoPorto) Then Exit Sub
        infoTestatadocumento.fk_porto = infoPorto.id_porto
        infoTestatadocumento.descrizione_porto = infoPorto.descrizione_porto
        txtporto.Text = infoPorto.descrizione_porto
    End Sub

    Private Sub lnktrasporto_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnktrasporto.LinkClicked
        ' The transport object is created first, because the chosen id is written straight into
        ' it.
        crea_oggetto_trasporto()
        infoTrasporto.id_trasporto = id_scelto(New viewTrasporti)
        If infoTrasporto.id_trasporto = 0 Then Exit Sub
        avvia_connesione_database()
        infoTrasporto = mng.dettagli_record_tabella_trasporto(infoTrasporto)
        avvia_chiusura_connesione_database()
        If IsNothing(infoTrasporto) Then Exit Sub
        infoTestatadocumento.fk_trasporto = infoTrasporto.id_trasporto
        infoTestatadocumento.descrizione_trasporto = infoTrasporto.descrizione_trasporto
        txttrasporto.Text = infoTrasporto.descrizione_trasporto
    End Sub

    Private Sub lnkaspetto_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkaspetto.LinkClicked
        ' Same pattern: the object is created, the id is set, the record is loaded, and the header
        ' is updated only if the record exists.
        crea_oggetto_aspetto()
        infoAspetto.id_aspetto = id_scelto(New view_aspetto)
        If infoAspetto.id_aspetto = 0 Then Exit Sub
        avvia_connesione_database()
        infoAspetto = mng.dettagli_record_tabella_aspetto(infoAspetto)
        avvia_chiusura_connesione_database()
        If IsNothing(infoAspetto) Then Exit Sub
        infoTestatadocumento.fk_aspetto = infoAspetto.id_aspetto
        infoTestatadocumento.descrizione_aspetto = infoAspetto.descrizione_aspetto
        txtaspetto.Text = infoAspetto.descrizione_aspetto
    End Sub

    Private Sub lnkmagazzino_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkmagazzino.LinkClicked
        infoMagazzini = New model_magazzini
        ' The warehouse id set here also filters the container list that tlsrecipienti opens.
        infoMagazzini.id_magazzino = id_scelto(New view_magazzini)
        If infoMagazzini.id_magazzino = 0 Then Exit Sub
        avvia_connesione_database()
        infoMagazzini = mng.dettagli_record_tabella_magazzino(infoMagazzini)
        avvia_chiusura_connesione_database()
        If IsNothing(infoMagazzini) Then Exit Sub
        infoTestatadocumento.fk_magazzino = infoMagazzini.id_magazzino
        infoTestatadocumento.descrizione_magazzino = infoMagazzini.denominazione
        txtmagazzino.Text = infoMagazzini.denominazione
    End Sub

    Private Sub lnknomeclatoremagazzino_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnknomeclatoremagazzino.LinkClicked
        infoNomeclatore = New modelnomeclatore_magazzino
        ' The chosen entry is stored in the header's register fields (fk_registro and registro).
        infoNomeclatore.id_nomeclatore = id_scelto(New viewnomeclatore)
        If infoNomeclatore.id_nomeclatore = 0 Then Exit Sub
        avvia_connesione_database()
        infoNomeclatore = mng.dettagli_record_tabella_nomeclatore_magazzino(infoNomeclatore)
        avvia_chiusura_connesione_database()
        If IsNothing(infoNomeclatore) Then Exit Sub
        infoTestatadocumento.fk_registro = infoNomeclatore.id_nomeclatore
        infoTestatadocumento.registro = infoNomeclatore.descrizione
        txtnomeclatore.Text = infoNomeclatore.descrizione
    End Sub

    Private Sub lnkaliquoteivacassa_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkaliquoteivacassa.LinkClicked
        infoivacassa = New model_aliquote_iva
        ' A fund VAT rate stores its id, code and percentage in the header.
        infoivacassa.id_iva = id_scelto(New view_aliquoteiva)
        If infoivacassa.id_iva = 0 Then Exit Sub
        avvia_connesione_database()
        infoivacassa = mng.dettagli_record_tabella_aliquote_iva(infoivacassa)
        avvia_chiusura_connesione_database()
        If IsNothing(infoivacassa) Then Exit Sub
        infoTestatadocumento.fk_ivacassa = infoivacassa.id_iva
        infoTestatadocumento.codiva_cassa = infoivacassa.codice_iva
        infoTestatadocumento.percentuale_iva_cassa = infoivacassa.iva
        txtaliquotacassa.Text = infoivacassa.codice_iva
        ' The fund VAT percentage changes the totals, so they are recomputed at once.
        calcola_totale()
    End Sub

    'Indirizzo aggiuntivo del soggetto scelto dalla sua lista; Nothing se annullato
    Private Function indirizzo_scelto() As model_altriindirizzi
        ' Additional addresses belong to a subject, so none can be chosen before the header has
        ' one.
        If infoTestatadocumento.fk_anagrafica = 0 Then
            MsgBox("Specificare prima il soggetto", MsgBoxStyle.Exclamation, "DrateZo")
            Return Nothing
        End If
        Dim info As model_altriindirizzi = Nothing
        Dim vista As New view_lista_indirizzi_aggiuntivi(infoTestatadocumento.fk_anagrafica)
        If vista.ShowDialog() = Windows.Forms.DialogResult.OK Then
            info = New model_altriindirizzi
            ' The typed list exposes dtgrid directly, so column 0 of its current row gives the
            ' address id.
            info.id_indirizzo_aggiuntivo = vista.dtgrid.Item(0, vista.dtgrid.CurrentCell.RowIndex).Value
            avvia_connesione_database()
            ' The details call can return Nothing, and callers then leave the header as it was.
            info = mng.dettagli_record_tabella_altriindirizzi(info)
            avvia_chiusura_connesione_database()
        End If
        vista.Close()
        Return info
    End Function

    Private Sub lnkdestinazione_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkdestinazione.LinkClicked
        ' The chosen address is kept in infodestinazioni, and its fields are copied into the
        ' header's destination fields.
        infodestinazioni = indirizzo_scelto()
        If IsNothing(infodestinazioni) Then Exit Sub
        With infoTestatadocumento
            .fk_destinazione = infodestinazioni.id_indirizzo_aggiuntivo
            .denominazione_dest = infodestinazioni.denominazione
            .indirizzo_dest = infodestinazioni.indirizzo
            .cap_dest = infodestinazioni.cap
            .citta_dest = infodestinazioni.citta
            .prov_dest = infodestinazioni.prov
            ' The box shows name, address, then postcode, city and province, each on its own line.
            txtdestinazionemerce.Text = .denominazione_dest & ControlChars.NewLine & .indirizzo_dest & ControlChars.NewLine & .cap_dest & " " & .citta_dest & " " & .prov_dest
        End With
    End Sub

    Private Sub lnkdestinazioneagg_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkdestinazioneagg.LinkClicked
        Dim info As model_altriindirizzi = indirizzo_scelto()
        If IsNothing(info) Then Exit Sub
        ' Only the second destination's id is stored as a key. Its text goes into a separate
        ' field.
        infoTestatadocumento.fk_destinazione1 = info.id_indirizzo_aggiuntivo
        ' The second destination is kept as text (nazione_destinazione), as setta_campi shows it.
        infoTestatadocumento.nazione_destinazione = info.denominazione & ControlChars.NewLine & info.indirizzo & ControlChars.NewLine & info.cap & " " & info.citta & " " & info.prov
        txtdestaggiuntiva.Text = infoTestatadocumento.nazione_destinazione
    End Sub

    Private Sub lnkdataora_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkdataora.LinkClicked
        ' Stamps the current date and time as dd/MM/yyyy HH:mm in both the box and the header.
        txtdataora.Text = DateTime.Now.ToString("dd/MM/yyyy HH:mm")
        infoTestatadocumento.data_ora = txtdataora.Text
    End Sub
#End Region

#Region "RIGHE DEL CORPO"
    'Riga corrente del corpo (una nuova se il corpo è vuoto o è sulla riga di inserimento)
    Private Function riga_corpo() As Integer
        ' A new row is added when there is no current cell or the cursor sits on the placeholder
        ' row. Lookups then always write into a real row.
        If IsNothing(dtgridcorpo.CurrentCell) OrElse dtgridcorpo.Rows(dtgridcorpo.CurrentCell.RowIndex).IsNewRow Then
            dtgridcorpo.Rows.Add()
            Dim r As Integer = dtgridcorpo.RowCount - 1
            ' When the grid keeps a placeholder row at the end, that row is last, so the row just
            ' added is the one before it. For example, three data rows plus the placeholder give
            ' five rows after the add, and the new row is index 3.
            If dtgridcorpo.Rows(r).IsNewRow Then r = r - 1
            ' Moving the current cell to column 1 of the new row lets later lookups write to the
            ' same row.
            dtgridcorpo.CurrentCell = dtgridcorpo.Rows(r).Cells(1)
        End If
        Return dtgridcorpo.CurrentCell.RowIndex
    End Function

    Private Sub tlsarticoli_Click(sender As Object, e As EventArgs) Handles tlsarticoli.Click
        ' The target row is chosen before the connection opens. The article object is created,
        ' filled by the command and copied into that row, then destroyed before the connection
        ' closes.
        Dim id As Integer = id_scelto(New view_articoli)
        If id = 0 Then Exit Sub
        Dim r As Integer = riga_corpo()
        avvia_connesione_database()
        crea_oggetto_infocercaArticolo()
        infoartcerca.id_prodotto = id
        esegui_comandi_dettagli_articoli()
        carica_informazioni_articolo_su_griglia(r)
        distruggi_oggetto_infocercaArticolo()
        avvia_chiusura_connesione_database()
    End Sub

    Private Sub tlsaliquoteiva_Click(sender As Object, e As EventArgs) Handles tlsaliquoteiva.Click
        Dim info As New model_aliquote_iva
        info.id_iva = id_scelto(New view_aliquoteiva)
        ' A cancelled choice, or a rate that cannot be found, exits before riga_corpo, so no empty
        ' row is added.
        If info.id_iva = 0 Then Exit Sub
        avvia_connesione_database()
        info = mng.dettagli_record_tabella_aliquote_iva(info)
        avvia_chiusura_connesione_database()
        If IsNothing(info) Then Exit Sub
        Dim r As Integer = riga_corpo()
        ' Columns 40 to 43 take the rate's id, code, description and percentage. The row is then
        ' recomputed with the new rate.
        dtgridcorpo(40, r).Value = info.id_iva
        dtgridcorpo(41, r).Value = info.codice_iva
        dtgridcorpo(42, r).Value = info.descrizione_iva
        dtgridcorpo(43, r).Value = info.iva
        calcola_rigo(r)
    End Sub

    Private Sub tlsannate_Click(sender As Object, e As EventArgs) Handles tlsannate.Click
        Dim vista As New view_annate
        vista.attivadoppoclick = True
        If vista.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Column 1 of the vintage list goes into column 17 of the current or new body row.
            dtgridcorpo(17, riga_corpo()).Value = vista.dtgrid.Item(1, vista.dtgrid.CurrentCell.RowIndex).Value
        End If
        vista.Close()
    End Sub

    Private Sub tlsimballo_Click(sender As Object, e As EventArgs) Handles tlsimballo.Click
        crea_oggetto_Imballi()
        infoImballi.id_imballo = id_scelto(New viewImballi)
        ' Cancelling exits before the packaging is loaded and before a row is chosen.
        If infoImballi.id_imballo = 0 Then Exit Sub
        avvia_connesione_database()
        infoImballi = mng.dettagli_record_tabella_imballi(infoImballi)
        avvia_chiusura_connesione_database()
        If Not IsNothing(infoImballi) Then
            Dim r As Integer = riga_corpo()
            ' Packaging id and description go into columns 5 and 6, and the row is recomputed.
            dtgridcorpo(5, r).Value = infoImballi.id_imballo
            dtgridcorpo(6, r).Value = infoImballi.descrizione_imballo
            calcola_rigo(r)
        End If
        distruggi_oggetto_Imballi()
    End Sub

    Private Sub tlssottoimballo_Click(sender As Object, e As EventArgs) Handles tlssottoimballo.Click
        crea_oggetto_sottoImballi()
        infosottoImballi.id_sottoimballo = id_scelto(New viewsottoimballi)
        If infosottoImballi.id_sottoimballo = 0 Then Exit Sub
        avvia_connesione_database()
        infosottoImballi = mng.dettagli_record_tabella_sotto_imballi(infosottoImballi)
        avvia_chiusura_connesione_database()
        If Not IsNothing(infosottoImballi) Then
            Dim r As Integer = riga_corpo()
            ' Besides id and description, the sub-packaging's net and gross weights go into
            ' columns 9 and 10 before the row is recomputed.
            dtgridcorpo(7, r).Value = infosottoImballi.id_sottoimballo
            dtgridcorpo(8, r).Value = infosottoImballi.descrizione_sotto_imballo
            dtgridcorpo(9, r).Value = infosottoImballi.peso_netto
            dtgridcorpo(10, r).Value = infosottoImballi.peso_lordo
            calcola_rigo(r)
        End If
        distruggi_oggetto_sottoImballi()
    End Sub

    Private Sub tlstipopedana_Click(sender As Object, e As EventArgs) Handles tlstipopedana.Click
        crea_oggetto_Tipopedana()
        infoTipopedane.id = id_scelto(New view_pedane)
        If infoTipopedane.id = 0 Then Exit Sub
        avvia_connesione_database()
        infoTipopedane = mng.dettagli_record_tabella_tipopedane(infoTipopedane)
        avvia_chiusura_connesione_database()
        If Not IsNothing(infoTipopedane) Then
            Dim r As Integer = riga_corpo()
            ' Pallet id and description go into columns 11 and 12. The row is not recomputed here.
            dtgridcorpo(11, r).Value = infoTipopedane.id
            dtgridcorpo(12, r).Value = infoTipopedane.descrizione
        End If
        distruggi_oggetto_Tipopedana()
    End Sub

    Private Sub tlslotti_Click(sender As Object, e As EventArgs) Handles tlslotti.Click
        Dim vista As New view_lista_lotti
        If vista.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim r As Integer = riga_corpo()
            ' Column 0 (id) and column 2 of the lot list go into body columns 3 and 4.
            dtgridcorpo(3, r).Value = vista.dtgrid.Item(0, vista.dtgrid.CurrentCell.RowIndex).Value
            dtgridcorpo(4, r).Value = vista.dtgrid.Item(2, vista.dtgrid.CurrentCell.RowIndex).Value
        End If
        vista.Close()
    End Sub

    Private Sub tlsrecipienti_Click(sender As Object, e As EventArgs) Handles tlsrecipienti.Click
        ' The container list is opened for the header's warehouse, with its name passed for
        ' display.
        Dim vista As New view_lista_recipienti(infoTestatadocumento.fk_magazzino, txtmagazzino.Text)
        If vista.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim r As Integer = riga_corpo()
            dtgridcorpo(13, r).Value = vista.dtgrid.Item(0, vista.dtgrid.CurrentCell.RowIndex).Value
            dtgridcorpo(14, r).Value = vista.dtgrid.Item(1, vista.dtgrid.CurrentCell.RowIndex).Value
        End If
        vista.Close()
    End Sub

    'Gestione dei barcode per colore e taglia dell'articolo del rigo
    Private Sub tlsbarcodetaglia_Click(sender As Object, e As EventArgs) Handles tlsbarcodetaglia.Click
        If IsNothing(dtgridcorpo.CurrentCell) Then Exit Sub
        Dim r As Integer = dtgridcorpo.CurrentCell.RowIndex
        ' The article id in column 15 must be a non-zero number before barcodes can be managed.
        If Not IsNumeric(dtgridcorpo(15, r).Value) OrElse CInt(dtgridcorpo(15, r).Value) = 0 Then
            MsgBox("Specificare prima l'articolo", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
        ' The article id is passed together with the values of columns 51 and 52. Appending an
        ' empty string turns missing values into empty strings.
        Dim vista As New view_barcode_taglie_colori(CInt(dtgridcorpo(15, r).Value), dtgridcorpo(51, r).Value & "", dtgridcorpo(52, r).Value & "")
        vista.ShowDialog()
        vista.Close()
    End Sub

    Private Sub tlsrisorsa_Click(sender As Object, e As EventArgs) Handles tlsrisorsa.Click
        ' Works only on a real row of the payment grid, never on its placeholder row.
        If IsNothing(dtgridpag.CurrentCell) OrElse dtgridpag.Rows(dtgridpag.CurrentCell.RowIndex).IsNewRow Then Exit Sub
        Dim vista As New view_risorsa
        vista.attivadoppoclick = True
        If vista.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Column 0 of the resource list (its id) goes into payment column 8, and column 1 goes
            ' into payment column 6.
            dtgridpag.Item(8, dtgridpag.CurrentCell.RowIndex).Value = vista.dtgrid.Item(0, vista.dtgrid.CurrentCell.RowIndex).Value
            dtgridpag.Item(6, dtgridpag.CurrentCell.RowIndex).Value = vista.dtgrid.Item(1, vista.dtgrid.CurrentCell.RowIndex).Value
        End If
        vista.Close()
    End Sub
#End Region

End Class
