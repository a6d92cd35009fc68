' Saves, searches, deletes and edits in the grid for one pending-fund record on this form. The
' record is a header held in info_testata plus grid rows, and each row is mirrored by a warehouse
' load movement. Saving runs btnsalva_Click, then totale_qta_prezzo_medio, then salva. A new
' header is inserted on its own, while an existing one goes through
' salva_testatafondi_tabellarighe_tabellamagazzino, which writes the header, rows and movements in
' one transaction on a single manager connection. btncerca_Click loads a header and its rows into
' the controls, and the shared flags eseguiop and tastiera track whether there are unsaved edits.
Imports ixtelio

Partial Public Class view_dettagli_fondi_pendenti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks the header fields, copies the text boxes into info_testata and stores it. Every
    ''' failed check shows a message or ends quietly, and leaves the form unchanged.
    ''' </summary>
    Private Sub salva()
        ' An empty code is allowed only after the user confirms; answering No puts focus back on
        ' the code box and cancels the save.
        If txtcod.Text = "" Then
            Dim risp As Integer
            risp = MsgBox("Attenzione non è stato specificato il codice vuoi proseguire?", MsgBoxStyle.YesNo, "DrateZo")
            If risp = vbNo Then
                txtcod.Focus()
                Exit Sub
            End If
        End If
        'Controllo contatore
        If info_testata.idfondo = 0 And txtcod.Text <> "" Then
            ' A new header with a code has that code checked by controllo for the current
            ' financial year. On False the save stops here, and any message must come from
            ' controllo itself.
            Dim controllo As New manager_tabella_testata_fondi(stringa_di_connesione)
            Dim info_contatore As New tabella_testata_fondi
            info_contatore.contatore = txtcod.Text
            info_contatore.anno = My.Settings.anno_esercizio_incorso
            Dim esito As Boolean = controllo.controllo(info_contatore)
            If esito = False Then
                Exit Sub
            End If
        End If
        'Fine
        txtcod.Focus()
        ' Moving focus and calling Validate commits any edit still pending in a control, so the
        ' text boxes read below hold their final values.
        Me.Validate()
        If Not IsDate(txtdataacquisto.Text) Then
            MsgBox("Specificare la data di operazione", MsgBoxStyle.Exclamation, "Errore")
            Exit Sub
        End If
        If info_testata.fkarticolo = 0 Then
            MsgBox("Specificare un articolo", MsgBoxStyle.Exclamation, "Errore")
            Exit Sub
        End If
        If info_testata.fksoggetto = 0 Then
            MsgBox("Specificare un soggetto", MsgBoxStyle.Exclamation, "Errore")
            Exit Sub
        End If
        ' Non-numeric amounts are written back as 0 so the CDbl calls below cannot throw; for
        ' example, a blank value box becomes "0".
        If Not IsNumeric(txtvalore.Text) Then txtvalore.Text = 0
        If Not IsNumeric(txtstima.Text) Then txtstima.Text = 0
        If Not IsNumeric(txttotqta.Text) Then txttotqta.Text = 0
        If Not IsNumeric(txtpzmd.Text) Then txtpzmd.Text = 0
        '****************************INIZIO TESTATA ********************************
        Dim manager_testata As New manager_tabella_testata_fondi(stringa_di_connesione)
        With info_testata
            .data_acquisto = txtdataacquisto.Text
            .contatore = txtcod.Text
            .valore = CDbl(txtvalore.Text)
            .stima = CDbl(txtstima.Text)
            ' The document date is optional; text that is not a date stores Nothing instead of
            ' failing.
            If IsDate(txtdatadocumento.Text) Then
                .data_documento = txtdatadocumento.Text
            Else
                .data_documento = Nothing
            End If
            .numero_documento = txtndoc.Text
            .annotazioni = txtnote.Text
            .pagato = chkpag.Checked
            .evaso = chkevaso.Checked
            ' This media value is provisional; the average-price step below replaces it.
            .media = CDbl(txtpzmd.Text)
            .qtatotale = CDbl(txttotqta.Text)
            'calcolo prezzo medio
            If info_testata.valore > 0 And info_testata.qtatotale > 0 Then
                Dim risultato = info_testata.valore / info_testata.qtatotale
                txtpzmd.Text = risultato.ToString("N2")
                info_testata.media = risultato
            Else
                info_testata.media = 0
            End If
        End With
        '--------------inserimento del record---------------'
        If info_testata.idfondo = 0 Then
            ' A new header takes the current financial year and an id from contatore_record for
            ' that year before the insert. Rows are not written on this path, and
            ' btnnuovopag_Click only allows rows once idfondo is set.
            info_testata.anno = My.Settings.anno_esercizio_incorso
            info_testata.idfondo = manager_testata.contatore_record(info_testata.anno)
            Dim esito = manager_testata.inserimento_record(info_testata)
            If esito = False Then
                MsgBox("Attenzione errore nell'inserimento", MsgBoxStyle.Critical, "DrateZo")
                ' On a failed insert the form is disposed with eseguiop set to True, so no
                ' unsaved-changes prompt follows.
                eseguiop = True
                Me.Dispose()
                Exit Sub
            Else
                MsgBox("Inserimento avvenuto con successo", MsgBoxStyle.Information, "DrateZo")
            End If

        Else
            ' An existing header is saved together with its rows and warehouse movements in one
            ' transaction.
            salva_testatafondi_tabellarighe_tabellamagazzino()
        End If

        ' Reached after either branch returns; it marks the operation as done for the prompt in
        ' btncerca_Click.
        eseguiop = True
        '--------------------------------------------------------------

    End Sub

    ''' <summary>
    ''' Every write uses the one manager_righe connection, so annulla_transazione or
    ''' conferma_transazione applies to the header, all rows and all movements together. It relies
    ''' on info_testata.idfondo and anno being set, and on the grid's fixed column order.
    ''' </summary>
    Public Sub salva_testatafondi_tabellarighe_tabellamagazzino()
        Me.Validate()
        Dim errore_transazione As Boolean = False
        Dim esito As Boolean
        Dim manager_righe As New manager_tabella_righefondi_magazzino(stringa_di_connesione)
        Dim is_insert As Boolean = False
        Dim esito_connessione = manager_righe.apri_connessione
        If esito_connessione = True Then
            ' The header is updated first; if that fails, the rollback happens before any row is
            ' touched.
            esito = manager_righe.esegui_transazione_aggiorna_testata_fondi(info_testata)
            If esito = False Then
                manager_righe.annulla_transazione()
                manager_righe.chiudi_connessione()
                messaggio()
                errore_transazione = True
                Exit Sub
            Else
                'è andato tutto bene e ha salvato quindi posso salvare le righe ----'
                Dim indice As Integer = 0
                ' Any failing row or movement step rolls back, closes the connection, sets
                ' errore_transazione and leaves the loop, which skips the commit below.
                For indice = 0 To dtgrid.RowCount - 1

                    ' Cells read as numbers or dates are normalised in the grid itself. Ids,
                    ' boxes, quantity, price, lot, movement and packaging become 0, and a missing
                    ' date becomes today.
                    If Not IsNumeric(dtgrid(0, indice).Value) Then dtgrid(0, indice).Value = 0
                    If Not IsDate(dtgrid(1, indice).Value) Then dtgrid(1, indice).Value = Date.Today
                    If Not IsNumeric(dtgrid(4, indice).Value) Then dtgrid(4, indice).Value = 0
                    If Not IsNumeric(dtgrid(5, indice).Value) Then dtgrid(5, indice).Value = 0
                    If Not IsNumeric(dtgrid(6, indice).Value) Then dtgrid(6, indice).Value = 0
                    If Not IsNumeric(dtgrid(9, indice).Value) Then dtgrid(9, indice).Value = 0
                    If Not IsNumeric(dtgrid(11, indice).Value) Then dtgrid(11, indice).Value = 0
                    If Not IsNumeric(dtgrid(12, indice).Value) Then dtgrid(12, indice).Value = 0
                    is_insert = False
                    Dim info_righe As New tabella_righe_fondi
                    Dim info_magazzino As New tabella_movimenti_magazzino
                    info_righe.id_righe = dtgrid(0, indice).Value
                    ' A row id of 0 marks a new row. It gets new row and movement ids from the
                    ' counters for the header's year, and these are written back into columns 0
                    ' and 11. A later save then updates the row instead of inserting it again.
                    If info_righe.id_righe = 0 Then
                        Dim manager_righe_fondi As New manager_tabella_righe_fondi(stringa_di_connesione)
                        Dim manager_magazzino As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
                        info_righe.id_righe = manager_righe_fondi.contatore_record(info_testata.anno)
                        manager_righe_fondi = Nothing
                        info_magazzino.id_magazzino = manager_magazzino.contatore_record(info_testata.anno)
                        manager_magazzino = Nothing
                        dtgrid(0, indice).Value = info_righe.id_righe
                        dtgrid(11, indice).Value = info_magazzino.id_magazzino
                        is_insert = True
                    End If

                    ' Paid and invoiced flags come from the header check boxes, not from grid
                    ' columns 7 and 8. The article also comes from the header, so every row shares
                    ' it.
                    With info_righe
                        .id_righe = dtgrid(0, indice).Value
                        .fktestata = info_testata.idfondo 'fktestata
                        .anno = info_testata.anno
                        .data_documento = dtgrid(1, indice).Value
                        .numero_documento = dtgrid(2, indice).Value
                        .lettera = dtgrid(3, indice).Value
                        .casse = dtgrid(4, indice).Value
                        .qta = dtgrid(5, indice).Value
                        .fk_articolo = info_testata.fkarticolo 'articolo 
                        .pagato = info_testata.pagato
                        .fatturato = info_testata.evaso
                        .fk_lotto = dtgrid(9, indice).Value 'fk_lotto
                        .descrizione_lotto = dtgrid(10, indice).Value 'descrizione lotto
                        .fk_magazzino = info_magazzino.id_magazzino
                        .fk_imballo = dtgrid(12, indice).Value
                        .descrizione_imballo = dtgrid(13, indice).Value
                        .annata = dtgrid(14, indice).Value
                    End With
                    'inserisce le righe
                    If is_insert = True Then
                        ' is_insert chooses between insert and update for the row here and for its
                        ' movement further down.
                        esito = manager_righe.esegui_transazione_inserisci_rigo(info_righe)
                        If esito = False Then
                            manager_righe.annulla_transazione()
                            manager_righe.chiudi_connessione()
                            messaggio()
                            errore_transazione = True
                            Exit For
                        End If
                    Else
                        esito = manager_righe.esegui_transazione_aggiorna_rigo(info_righe)
                        If esito = False Then
                            manager_righe.annulla_transazione()
                            manager_righe.chiudi_connessione()
                            messaggio()
                            errore_transazione = True
                            Exit For
                        End If
                    End If

                    ' SET riga di magazzino
                    With info_magazzino
                        ' The movement id is read back from column 11, and the movement is linked
                        ' to both the header id and the row id.
                        .id_magazzino = dtgrid(11, indice).Value
                        .anno = info_testata.anno 'anno 
                        .fk_fondo_pendente = info_testata.idfondo 'chiave fondi pendenti
                        .fk_rigo_fondo_pendente = info_righe.id_righe ' chiave riga fondi
                        .fk_magazzino = info_testata.fk_magazzino
                        .fk_nomeclatore = -7
                        .disattiva_controllo_giacenza_articoli = True
                        .fk_anagrafica = info_testata.fksoggetto
                        .fk_lotto_confezionato = info_righe.fk_lotto
                        .codice_lotto = info_righe.descrizione_lotto
                        .data_operazione = info_righe.data_documento
                        .data_documento = info_righe.data_documento
                        ' The movement's document number joins number and letter. For example,
                        ' "125" with "B" gives "125/B"; with an empty letter it stays "125".
                        Dim descrizione_mov As String = info_righe.numero_documento
                        If info_righe.lettera <> "" Then descrizione_mov = descrizione_mov + "/" + info_righe.lettera
                        .numero_documento = descrizione_mov
                        .fk_articolo = info_testata.fkarticolo 'fkarticolo
                        .fk_cultivar = info_testata.fk_cultivar
                        .annata = ""
                        .carico = info_righe.qta
                        .scarico = 0
                        ' Article details are loaded once per row to supply the movement's
                        ' register and unit of measure.
                        Dim info_arti As New tabella_articoli
                        Dim manager_arti As New manager_tabella_articoli(stringa_di_connesione)
                        info_arti.id_prodotto = info_testata.fkarticolo
                        info_arti = manager_arti.dettagli_record(info_arti)
                        .fk_registro = info_arti.fkregistro
                        .um = info_arti.descrizione_um
                        info_arti = Nothing
                        manager_arti = Nothing
                        ' Every movement of this fund gets the same net price, the header average
                        ' in txtpzmd, which btnsalva_Click recalculated before the save.
                        If IsNumeric(txtpzmd.Text) Then
                            .prezzo_netto = CDbl(txtpzmd.Text)
                        Else
                            .prezzo_netto = 0
                        End If
                        .fkimballo = info_righe.fk_imballo
                        ' This replaces the empty annata set above with the row's own value.
                        .annata = info_righe.annata
                        ' A packaging id above 0 marks the load as packaged and counts packaging
                        ' equal to the row quantity. The collo counts are 0 in both branches.
                        If .fkimballo > 0 Then
                            .confezionato = True
                            .carico_imballi = info_righe.qta
                            .scarico_imballi = 0
                            .colli_carico = 0
                            .colli_scarico = 0
                        Else
                            .confezionato = False
                            .carico_imballi = 0
                            .scarico_imballi = 0
                            .colli_carico = 0
                            .colli_scarico = 0
                        End If
                        .prezzo_ivato = infaz.usa_prezzo_ivato
                        ' The annotation ties the movement to this fund's code and purchase date
                        ' as shown on the form.
                        .annotazioni = "OPERAZIONE DI CARICO FONDI PENDENTI N. " + txtcod.Text + " DEL " + txtdataacquisto.Text
                    End With
                    'Salvo riga magazzino 
                    If is_insert = True Then
                        ' The movement is inserted or updated in the same transaction as its row,
                        ' so a failure here also undoes the row and header changes.
                        esito = manager_righe.esegui_transazione_inserisci_magazzino(info_magazzino)
                        If esito = False Then
                            manager_righe.annulla_transazione()
                            manager_righe.chiudi_connessione()
                            messaggio()
                            errore_transazione = True
                            Exit For
                        End If
                    Else
                        esito = manager_righe.esegui_transazione_aggiorna_magazzino(info_magazzino)
                        If esito = False Then
                            manager_righe.annulla_transazione()
                            manager_righe.chiudi_connessione()
                            messaggio()
                            errore_transazione = True
                            Exit For
                        End If
                    End If

                Next
            End If
        End If
        ' The commit and success message happen only when no step set errore_transazione.
        If errore_transazione = False Then
            manager_righe.conferma_transazione()
            manager_righe.chiudi_connessione()
            MsgBox("Salvataggio avvenuto con successo", MsgBoxStyle.Information, "DrateZo")
        End If
        manager_righe = Nothing
        ' Resets the cursor to the default.
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Entry point for saving. It runs the pre-save checks, recomputes the totals, then calls
    ''' salva.
    ''' </summary>
    Private Sub btnsalva_Click(sender As System.Object, e As System.EventArgs) Handles btnsalva.Click
        ' In demo mode saving is blocked once conta_documenti exceeds 10; for example, a count of
        ' 11 blocks and 10 still saves.
        If demo_licenza = "SI" Then
            Dim manager_testata As New manager_tabella_testata_fondi(stringa_di_connesione)
            Dim num_tab As Integer = manager_testata.conta_documenti
            If num_tab > 10 Then
                MsgBox("Attenzione sei in modalità demo non puoi eseguire più di dieci ooperazioni", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub
            End If
        End If
        ' A lot typed in the box without a stored lot id means the lot was never saved, so the
        ' save is refused.
        If txtlotto.Text <> "" And info_testata.fklotto = 0 Then
            MsgBox("Attenzione non è stato salvato il lotto", MsgBoxStyle.Exclamation, "DrateZo")
            txtlotto.Focus()
            Exit Sub
        End If
        ' A working warehouse is required, because every movement copies
        ' info_testata.fk_magazzino.
        If info_testata.fk_magazzino = 0 Then
            MsgBox("Specificare il magazzino di lavorazione", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
        txtcod.Focus()
        Me.Validate()
        ' Totals are recomputed from the grid first, so salva reads an up-to-date total quantity
        ' and average price.
        totale_qta_prezzo_medio()
        salva()
    End Sub

    Private Sub btnnuovopag_Click(sender As System.Object, e As System.EventArgs) Handles btnnuovopag.Click
        ' Rows need a saved header, since their save path updates an existing header by idfondo.
        If info_testata.idfondo = 0 Then
            MsgBox("Salvare prima l'inserimento del fondo", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
        If txtlotto.Text <> "" And info_testata.fklotto = 0 Then
            MsgBox("Attenzione non è stato salvato il lotto", MsgBoxStyle.Exclamation, "DrateZo")
            txtlotto.Focus()
            Exit Sub
        End If
        ' Setting tastiera and clearing eseguiop marks unsaved work, which btncerca_Click checks.
        tastiera = True
        eseguiop = False
        ' The new row has 15 cells in grid column order, with the two check-box columns 7 and 8
        ' set to False. Its id cell is empty, so the save treats it as an insert.
        dtgrid.Rows.Add(New Object() {"", "", "", "", "", "", "", False, False, "", "", "", "", "", ""})
        dtgrid.Rows(dtgrid.Rows.Count - 1).Selected = True
        ' Editing starts on column 1, the document date.
        dtgrid.CurrentCell = dtgrid.Rows(dtgrid.Rows.Count - 1).Cells(1)
        dtgrid.Focus()

    End Sub

    ''' <summary>
    ''' After each cell edit it marks the form as unsaved, expands the short date form, checks the
    ''' lot, and refreshes the totals and conta_partite.
    ''' </summary>
    Private Sub dtgrid_CellEndEdit(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellEndEdit
        Try
            Me.Validate()
            tastiera = True
            eseguiop = False
            If e.ColumnIndex = 1 Then
                Dim data_doc As String = dtgrid(1, e.RowIndex).Value
                ' Four characters are read as day and month and completed with the current year.
                ' For example, "0503" becomes "05/03/" followed by the current year.
                If data_doc.Length = 4 Then
                    Dim giorno As String = data_doc.Substring(0, 2)
                    Dim mese As String = data_doc.Substring(2, 2)
                    Dim data_completa As String = giorno + "/" + mese + "/" + CStr(Date.Today.Year)
                    dtgrid(1, e.RowIndex).Value = data_completa
                End If
            End If
            ' A lot description without a lot id means the lot was not saved. The handler warns
            ' and returns early, skipping both the totals and conta_partite.
            If Not IsNumeric(dtgrid(9, e.RowIndex).Value) Then dtgrid(9, e.RowIndex).Value = 0
            If dtgrid(10, e.RowIndex).Value <> "" And dtgrid(9, e.RowIndex).Value = 0 Then
                MsgBox("Attenzione non è stato salvato il  lotto", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub
            End If
            totale_qta_prezzo_medio()
        Catch ex As Exception
            ' Any exception in the edit handling is shown as a message and not raised further;
            ' conta_partite still runs afterwards.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        conta_partite()
    End Sub

    ''' <summary>
    ''' Sums the grid quantities into the header total and sets the header average price from the
    ''' value box.
    ''' </summary>
    Private Sub totale_qta_prezzo_medio()
        Dim totale As Double
        Dim prezzo_medio As Double
        Dim casse, qta, prezzo As Double
        For indice = 0 To dtgrid.Rows.Count - 1
            Dim totale_rigo As Double
            ' Non-numeric quantity cells add nothing to the total. For example, rows of 200, blank
            ' and 400 give 600.
            If IsNumeric(dtgrid(5, indice).Value) Then
                qta = dtgrid(5, indice).Value
                totale = totale + qta
            Else
                qta = 0
            End If
            If IsNumeric(dtgrid(6, indice).Value) Then
                prezzo = dtgrid(6, indice).Value
                If prezzo > 0 Then
                    totale_rigo = qta * prezzo
                    prezzo_medio = totale_rigo + prezzo_medio
                End If
            Else
                prezzo = 0
            End If
        Next
        ' The total goes both to the text box and to info_testata, so a save reads the same
        ' figure.
        txttotqta.Text = totale
        info_testata.qtatotale = totale
        If IsNumeric(txtvalore.Text) Then
            info_testata.valore = CDbl(txtvalore.Text)
        Else
            info_testata.valore = 0
        End If
        ' The average uses the value box over the grid total. For example, 900 / 600 gives "1.50".
        ' When either is not positive, media becomes 0 and txtpzmd keeps its previous text.
        If info_testata.valore > 0 And totale > 0 Then
            Dim risultato = CDbl(txtvalore.Text) / totale
            txtpzmd.Text = risultato.ToString("N2")
            info_testata.media = risultato
        Else
            info_testata.media = 0
        End If

    End Sub

    Private Sub btncerca_Click(sender As System.Object, e As System.EventArgs) Handles btncerca.Click
        ' Unsaved edits trigger a warning and a Yes/No choice before they are replaced by a loaded
        ' record.
        If eseguiop = False And tastiera = True Then
            MsgBox("Attenzione non è stato salvata l'operazione", MsgBoxStyle.Exclamation, "DrateZo")
            Dim risp As Integer
            risp = MsgBox("Vuoi chiudere lo stesso senza salvare?", MsgBoxStyle.YesNo, "DrateZo")
            If risp = vbNo Then
                Exit Sub
            End If
        End If
        'chiamo la sub per ricavare il totale q.ta
        totale_qta_prezzo_medio()
        '---------- fine -------------
        Dim vis_elenco As New view_lista_fondi_pendenti
        ' The list dialog returns the chosen fund through its own grid's current row.
        Dim risultato As Windows.Forms.DialogResult = vis_elenco.ShowDialog()
        If risultato = Windows.Forms.DialogResult.OK Then
            ' Column 8 of the list holds the year; records from any year other than the current
            ' financial year are refused.
            If vis_elenco.dtgrid(8, vis_elenco.dtgrid.CurrentCell.RowIndex).Value <> My.Settings.anno_esercizio_incorso Then
                MsgBox("Attenzione operazione negata per anno di esercizio diverso da quello in corso.", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub
            End If
            Dim manager_fondo_pendente As New manager_tabella_testata_fondi(stringa_di_connesione)
            ' Only the id and year are taken from the list; dettagli_record fills in the rest of
            ' info_testata.
            info_testata.idfondo = vis_elenco.dtgrid(0, vis_elenco.dtgrid.CurrentCell.RowIndex).Value
            info_testata.anno = vis_elenco.dtgrid(8, vis_elenco.dtgrid.CurrentCell.RowIndex).Value
            info_testata = manager_fondo_pendente.dettagli_record(info_testata)
            txtdataacquisto.Text = info_testata.data_acquisto
            txtcod.Text = info_testata.contatore
            txtcercaanagrafica.Text = info_testata.denominazione_soggetto
            cmbfondi.Text = info_testata.nome_fondo
            ' The parcel text adds the particella on a second line only when one is stored.
            If info_testata.particella <> "" Then
                txtpart.Text = info_testata.nome_fondo + vbCrLf + "Particella " + info_testata.particella
            Else
                txtpart.Text = info_testata.nome_fondo
            End If
            cmbartcarico.Text = info_testata.descrizione_articolo
            txttp.Text = info_testata.descrizione_cultivar
            txtvalore.Text = info_testata.valore.ToString("N2")
            txtstima.Text = info_testata.stima.ToString("N2")
            txtdatadocumento.Text = info_testata.data_documento.ToString
            txtndoc.Text = info_testata.numero_documento
            cmbpagamenti.Text = info_testata.denominazione_tipopagamento
            cmbbanca.Text = info_testata.denominazione_banca
            txtnote.Text = info_testata.annotazioni
            chkpag.Checked = info_testata.pagato
            chkevaso.Checked = info_testata.evaso
            txttotqta.Text = info_testata.qtatotale
            txtlotto.Text = info_testata.lotto
            txtpzmd.Text = info_testata.media.ToString("N2")

            Dim lista_righe As New List(Of tabella_righe_fondi)
            Dim manager_righe As New manager_tabella_righe_fondi(stringa_di_connesione)
            Dim riga_ricerca As New tabella_righe_fondi
            riga_ricerca.fktestata = info_testata.idfondo
            riga_ricerca.anno = info_testata.anno
            lista_righe = manager_righe.elenco_record(riga_ricerca)
            ' The grid is cleared before it is refilled; a Nothing result leaves it empty.
            dtgrid.Rows.Clear()
            If IsNothing(lista_righe) = False Then
                For i = 0 To lista_righe.Count - 1
                    ' The 15 values follow the grid's column order, which the save method reads by
                    ' index. Column 11 receives the row's warehouse key, which the save reuses as
                    ' the movement id.
                    dtgrid.Rows.Add(New Object() {lista_righe(i).id_righe, _
                                                    lista_righe(i).data_documento, _
                                                    lista_righe(i).numero_documento, _
                                                    lista_righe(i).lettera, _
                                                    lista_righe(i).casse, _
                                                    lista_righe(i).qta, _
                                                    lista_righe(i).prezzo, _
                                                    lista_righe(i).pagato, _
                                                    lista_righe(i).fatturato, _
                                                    lista_righe(i).fk_lotto, _
                                                    lista_righe(i).descrizione_lotto, _
                                                    lista_righe(i).fk_magazzino, _
                                                    lista_righe(i).fk_imballo, _
                                                    lista_righe(i).descrizione_imballo, _
                                                    lista_righe(i).annata})
                Next
            End If
        End If
        ' conta_partite runs whether or not a record was loaded.
        vis_elenco = Nothing
        conta_partite()
    End Sub

    Private Sub btnelimina_Click(sender As System.Object, e As System.EventArgs) Handles btnelimina.Click
        ' Deletion needs a stored header, with both id and year positive; otherwise nothing is
        ' sent to the database.
        If info_testata.idfondo > 0 And info_testata.anno > 0 Then
            Dim manager_fondo_pendente As New manager_tabella_testata_fondi(stringa_di_connesione)
            Dim esito As Boolean
            ' Fields and variables are cleared only when elimina_record reports success.
            esito = manager_fondo_pendente.elimina_record(info_testata)
            If esito = True Then
                azzera_campi()
                azzera_variabile()
            End If
        End If
        ' The operation is marked done in every case, so btncerca_Click shows no unsaved-changes
        ' prompt afterwards.
        eseguiop = True

    End Sub
End Class
