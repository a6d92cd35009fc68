' Handles the actions of the document list form. These are duplicating the selected document
' (header, rows, stock movements and VAT summary), with an option to switch it to another
' customer; opening related or print views; picking a date period; keeping the paid and to-pay
' filters exclusive; and building mail messages that carry electronic invoices or printed PDFs of
' the ticked rows. Every action takes the document id from grid column 0 and its year from column
' 9. Duplication sends the header, row and movement inserts through one manager so that any
' failure rolls them all back. After the commit it updates the numbering counter, copies the VAT
' summary and reloads the list.
Imports ixtelio
Partial Public Class view_lista_documenti
    Inherits System.Windows.Forms.Form

#Region "DUPLICA DOCUMENTO CON CAMBIO DI ANAGRAFICA"
    'Viene richiamata dalle routine che gestisceno i bottoni
    Private Sub duplica_documento_ok(ByVal cambio_anagrafica As Boolean)
        ' Validates the control that has focus first, so an edit still pending in the grid is
        ' settled before the current row is read below.
        Me.Validate()

        ' Set on every failure path; the commit, counter update and VAT summary copy further down
        ' run only while this stays False.
        Dim errore As Boolean = False

        'PRIMA DI TUTTO DOMANDO AL'OPERATORE SE VUOLE DUPLICARE IL DOCUMENTO
        Dim dom = MsgBox("Sei sicuro di voler duplicare il documento?", MsgBoxStyle.YesNo, "Duplica")
        ' Answering No leaves before any connection is opened, so nothing needs to be closed.
        If dom = MsgBoxResult.No Then
            Exit Sub
        End If

        ' Holds the header being built for the copy; it is filled from the source header and later
        ' read by the row and stock-movement steps.
        Dim infcerca As New tabella_testata_documenti
        ' Document type record; it supplies the numbering data and also the load/unload, sign and
        ' description flags used for stock movements.
        Dim idoc_documenti As New tabella_tipo_documenti
        Dim manager_doc As New manager_tabella_tipo_documenti(stringa_di_connesione)

        ' All inserts for the copy go through this one manager and its open connection, so the
        ' header, rows and movements are confirmed or cancelled together.
        Dim manager As New manager_tabella_righe_documenti_righe_magazzino(stringa_di_connesione)
        If manager.apri_connessione = True Then


            '---------------------------------------
            'Cambio e duplico testata documento
            '----------------------------------------
            Dim visualizza = New view_lista_anagrafica
            Dim infcerca_anagrafica As New tabella_anagrafica
            Dim manager_anagrafica As New manager_tabella_anagrafica(stringa_di_connesione)
            ' Only the change-of-customer path shows the customer list; the plain path keeps the
            ' source document's customer data.
            If cambio_anagrafica = True Then
                'Mostra l'anagrafica dei clienti da cambiare
                If visualizza.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' The chosen customer id is taken from column 0 of the current row in the
                    ' picker's grid, and the year is set to the running fiscal year before the
                    ' full record is loaded.
                    infcerca_anagrafica.id_anagrafica = visualizza.dtgrid.Item(0, visualizza.dtgrid.CurrentCell.RowIndex).Value
                    infcerca_anagrafica.anno = My.Settings.anno_esercizio_incorso
                    infcerca_anagrafica = manager_anagrafica.dettagli_record(infcerca_anagrafica)
                Else
                    ' Cancelling the picker closes the connection already opened above and leaves
                    ' without writing anything.
                    manager.chiudi_connessione()
                    Exit Sub
                End If
                manager_anagrafica = Nothing
            End If


            'Vado a recuperare i dati della testata del mlastro e preparo l'oggetto da ricomporre
            Dim infcerca_testata_inserita As New tabella_testata_documenti
            Dim manager_testata_inserita As New manager_tabella_testata_documenti(stringa_di_connesione)
            ' Both the id and the year of the source come from the form's current grid row, so the
            ' source may belong to a year other than the one the copy gets.
            infcerca_testata_inserita.id_testata = Me.dtgrid.Item(0, Me.dtgrid.CurrentCell.RowIndex).Value 'ID della trstata
            infcerca_testata_inserita.anno = Me.dtgrid.Item(9, Me.dtgrid.CurrentCell.RowIndex).Value 'Anno della testata
            ' dettagli_record returns the full header, or Nothing when no match exists, which
            ' leads to the Else branch that sets the error flag.
            infcerca_testata_inserita = manager_testata_inserita.dettagli_record(infcerca_testata_inserita)
            ' When the source header is not found nothing is inserted and the error flag is set.
            If Not IsNothing(infcerca_testata_inserita) Then
                ' The copy starts as the source header and keeps all of its fields except those
                ' reset or replaced below.
                infcerca = infcerca_testata_inserita
                If Not cambio_anagrafica = True Then
                    With infcerca
                        ' The copy gets a new id from the counter of the running fiscal year and
                        ' is moved into that year, whatever year the source had; payment,
                        ' attachment, deferred-invoice links and electronic-invoice status are
                        ' cleared.
                        .id_testata = manager_testata_inserita.contatore_record(My.Settings.anno_esercizio_incorso)
                        .anno = My.Settings.anno_esercizio_incorso
                        .pagato = False
                        .allega = False
                        .anno_fatturadifferita = 0
                        .fk_testatata_fattura_differita = 0
                        'Campi fattura elettronica
                        .inviata_sdi = False
                        .id_nome_fattura_elettronica_sdi = ""
                        .stato_fattura_elettronica = ""
                        .nome_fattura_elettronica = ""
                        .notfiche_fattura_elettronica = ""
                    End With
                Else
                    ' Same resets as the other branch, plus the customer, price list, payment,
                    ' bank, agent and registered-address fields taken from the chosen customer;
                    ' the separate destination-address fields are emptied.
                    With infcerca
                        .id_testata = manager_testata_inserita.contatore_record(My.Settings.anno_esercizio_incorso)
                        .anno = My.Settings.anno_esercizio_incorso
                        .pagato = False
                        .allega = False
                        .anno_fatturadifferita = 0
                        .fk_testatata_fattura_differita = 0

                        .fk_anagrafica = infcerca_anagrafica.id_anagrafica
                        .fk_listino = infcerca_anagrafica.fk_listino
                        .fk_pagamento = infcerca_anagrafica.fk_pagamento
                        .fk_banca = infcerca_anagrafica.fk_banca
                        .nazione_destinazione = infcerca_anagrafica.annotazione
                        .fk_agente = infcerca_anagrafica.fk_agente

                        .denominazione = infcerca_anagrafica.denominazione
                        .indirizzo = infcerca_anagrafica.indirizzo
                        .cap = infcerca_anagrafica.cap
                        .citta = infcerca_anagrafica.citta
                        .prov = infcerca_anagrafica.prov
                        .partita_iva = infcerca_anagrafica.partita_iva
                        .codice_fiscale = infcerca_anagrafica.codice_fiscale
                        .nazione_destinazione = infcerca_anagrafica.annotazione
                        .denominazione_dest = ""
                        .indirizzo_dest = ""
                        .cap_dest = ""
                        .citta_dest = ""
                        .prov_dest = ""

                        .inviata_sdi = False
                        .id_nome_fattura_elettronica_sdi = ""
                        .stato_fattura_elettronica = ""
                        .nome_fattura_elettronica = ""
                        .notfiche_fattura_elettronica = ""
                    End With
                    infcerca_anagrafica = Nothing
                End If
                ' The copy is dated today, and its operation timestamp is stored as a
                ' day/month/year hours:minutes string.
                infcerca.data_documento = Date.Today
                infcerca.data_operazione = DateTime.Now.ToString("dd/MM/yyyy HH:mm")
                idoc_documenti.id_tipodocumento = infcerca.fk_tipodoc
                ' Loads the copy's document type to decide how it is numbered.
                idoc_documenti = manager_doc.dettagli_record(idoc_documenti)

                ' With numbering on, the next number is the type's stored number plus one; for
                ' example, a stored 41 gives the copy 42. The raised value stays only in memory
                ' until the counter is saved after the commit.
                If idoc_documenti.disattiva_numerazione = False Then
                    If Not idoc_documenti.usa_contatore_fatture_vendita Then
                        infcerca.lettera = idoc_documenti.lettera
                        idoc_documenti.numero_documento += 1
                        infcerca.numero_documento = idoc_documenti.numero_documento
                        infcerca.annotazione_documento = idoc_documenti.annotazione_documento
                    Else
                        ' When the type uses the sales-invoice counter, the type record with id 2
                        ' is loaded instead, and the letter and number are assigned from it only
                        ' when that record does not itself use the shared counter. Otherwise the
                        ' copy keeps the source's letter and number.
                        idoc_documenti.id_tipodocumento = 2
                        idoc_documenti = manager_doc.dettagli_record(idoc_documenti)
                        If Not idoc_documenti.usa_contatore_fatture_vendita Then
                            idoc_documenti = manager_doc.dettagli_record(idoc_documenti)
                            infcerca.lettera = idoc_documenti.lettera
                            idoc_documenti.numero_documento += 1
                            infcerca.numero_documento = idoc_documenti.numero_documento
                            infcerca.annotazione_documento = idoc_documenti.annotazione_documento
                        End If
                    End If
                Else
                    ' With numbering off, the copy has no letter and number 0, but it still takes
                    ' the type's note text.
                    infcerca.lettera = ""
                    infcerca.numero_documento = 0
                    infcerca.annotazione_documento = idoc_documenti.annotazione_documento
                End If
                ' The header is inserted first because the rows and movements below point to its
                ' new id and year.
                If manager.esegui_transazione_inserisci_testata_documento(infcerca) = False Then
                    manager.annulla_transazione()
                    manager.chiudi_connessione()
                    errore = True
                    ' Leaves at once after the rollback, so the commit, the counter update and the
                    ' list reload at the end do not run.
                    Exit Sub
                End If

                infcerca_testata_inserita = Nothing

                '----------------------------------------
                'inserimento Righe documento
                '----------------------------------------
                'Recupero tutti i dati della riga documento per il suo ID
                Dim elenco_righe As New List(Of tabella_righe_documenti)
                Dim manager_elenco_righe = New manager_tabella_righe_documenti(stringa_di_connesione)
                Dim i_ricerca_rigo = New tabella_righe_documenti
                ' Rows are looked up by the source header's id and year, not the copy's, because
                ' the copy has no rows yet.
                i_ricerca_rigo.anno = Me.dtgrid.Item(9, Me.dtgrid.CurrentCell.RowIndex).Value 'anno della testata
                i_ricerca_rigo.fk_testata = Me.dtgrid.Item(0, Me.dtgrid.CurrentCell.RowIndex).Value
                elenco_righe = manager_elenco_righe.elenco_record(i_ricerca_rigo)

                'Una volta recuperati i dati memorizzo tutto nell'apposito oggetto
                If Not IsNothing(elenco_righe) Then
                    Dim irigo As New tabella_righe_documenti
                    ' Each source row is reinserted under the copy, with a new row id from the
                    ' counter of the copy's year. Its links to a transport document are set to
                    ' zero so the copy refers to none.
                    For a As Integer = 0 To elenco_righe.Count - 1
                        irigo = New tabella_righe_documenti
                        irigo = elenco_righe.Item(a)
                        irigo.id_riga = manager_elenco_righe.contatore_record(infcerca.anno)
                        irigo.fk_testata = infcerca.id_testata
                        irigo.anno = infcerca.anno
                        irigo.anno_ddt = 0
                        irigo.rigo_ddt = 0
                        irigo.testata_ddt = 0

                        'Procedo ad inserire il rigo documento
                        If manager.esegui_transazione_inserisci_rigo(irigo) = False Then
                            manager.annulla_transazione()
                            manager.chiudi_connessione()
                            errore = True
                            ' Ends the row loop after a rollback; the error flag keeps the final
                            ' block from committing on the closed connection.
                            Exit For
                        End If

                        '-----------------------------------------
                        'INSERIMENTO DELLE RIGHE DI MAGAZZINO
                        '-----------------------------------------
                        Dim movimenti_magazzino As Boolean = False

                        Dim idoc_documenti_m_m As New tabella_tipo_documenti
                        Dim manager_doc_m_m As New manager_tabella_tipo_documenti(stringa_di_connesione)
                        ' Each row reloads the copy's document type only to read its stock flag.
                        ' The load/unload, sign and description values below come from
                        ' idoc_documenti, which may hold the type loaded by id 2 in the counter
                        ' branch.
                        idoc_documenti_m_m.id_tipodocumento = infcerca.fk_tipodoc
                        idoc_documenti_m_m = manager_doc_m_m.dettagli_record(idoc_documenti_m_m)
                        manager_doc_m_m = Nothing
                        ' A movement is written only when the type tracks stock, the row is not a
                        ' note and the header does not block stock handling. The row must also
                        ' carry an article id above zero or a packaging id above zero.
                        If idoc_documenti_m_m.magazzino = True And irigo.fk_articolo > 0 And irigo.note = False And infcerca.blocca_eliminazione_magazzino = False Then
                            movimenti_magazzino = True
                        End If
                        If idoc_documenti_m_m.magazzino = True And irigo.fk_imballo > 0 And irigo.note = False And infcerca.blocca_eliminazione_magazzino = False Then
                            movimenti_magazzino = True
                        End If
                        idoc_documenti_m_m = Nothing

                        If movimenti_magazzino = True Then
                            Dim i_movimento_magazzino_m_m As New tabella_movimenti_magazzino

                            'Inserimento riga di magazzino

                            Dim manager_m_m As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
                            ' The movement id comes from the movements counter for the copy's
                            ' year.
                            i_movimento_magazzino_m_m.id_magazzino = manager_m_m.contatore_record(infcerca.anno)
                            manager_m_m = Nothing
                            With i_movimento_magazzino_m_m
                                .fk_nomeclatore = infcerca.fk_registro
                                .fkfondo = infcerca.fk_fondo_provenienza
                                ' Turns off the stock-level check on this movement, so the copy
                                ' does not depend on the stock available for the article.
                                .disattiva_controllo_giacenza_articoli = True

                                .data_operazione = infcerca.data_operazione
                                .data_documento = infcerca.data_documento
                                .numero_documento = infcerca.numero_documento
                                ' With a letter the reference joins number and letter with a
                                ' backslash; number 42 with letter A gives 42\A, and without a
                                ' letter it is just 42.
                                If Not infcerca.lettera = "" Then
                                    .numero_documento = infcerca.numero_documento & "\" & infcerca.lettera
                                End If
                                .fk_tipodocumento = infcerca.fk_tipodoc
                                .fk_anagrafica = infcerca.fk_anagrafica
                                .denominazione_anagrafica = infcerca.denominazione
                                .codice_anagrafica = infcerca.codice
                                .fk_articolo = irigo.fk_articolo
                                .fk_registro = irigo.fkregistro
                                .codice_articolo = irigo.codice_articolo
                                .descrizione_articolo = irigo.descrizione_articolo
                                .um = irigo.um

                                ' Unload is applied after load, so a type that has both flags ends
                                ' up as an unload, with the load quantities set to zero. A type
                                ' that has neither flag leaves the quantities as the new movement
                                ' object holds them.
                                If idoc_documenti.carico = True Then
                                    .carico = irigo.peso_netto
                                    .colli_carico = irigo.colli
                                    .scarico = 0
                                    .colli_scarico = 0
                                End If

                                If idoc_documenti.scarico = True Then
                                    .scarico = irigo.peso_netto
                                    .colli_scarico = irigo.colli
                                    .carico = 0
                                    .colli_carico = 0
                                End If

                                ' Types marked negative flip only positive quantities, so a load
                                ' of 10 kg and 3 packages is stored as -10 and -3.
                                If idoc_documenti.negativo = True Then
                                    If .carico > 0 Then .carico *= -1
                                    If .scarico > 0 Then .scarico *= -1
                                    If .colli_carico > 0 Then .colli_carico *= -1
                                    If .colli_scarico > 0 Then .colli_scarico *= -1
                                End If

                                .prezzo_netto = irigo.prezzo_netto
                                .iva = irigo.iva
                                Dim num_doc As String
                                ' The description uses a slash instead; for example, a sales
                                ' invoice numbered 42 with letter A reads as the type description,
                                ' then N.° 42/A, then del and the document date.
                                If Not infcerca.lettera = "" Then
                                    num_doc = infcerca.numero_documento & "/" & infcerca.lettera
                                Else
                                    num_doc = infcerca.numero_documento
                                End If
                                .causale_documento = idoc_documenti.descrizione_documento & " N.° " & num_doc & " del " & infcerca.data_documento
                                .fk_testata_documento = infcerca.id_testata
                                .fk_rigo_documento = irigo.id_riga
                                .anno = infcerca.anno
                                .data_documento = infcerca.data_documento
                                .data_operazione = infcerca.data_operazione
                                .fk_listino = infcerca.fk_listino
                                .fk_magazzino = infcerca.fk_magazzino
                                .codice_lotto = irigo.codice_lotto
                                .fk_recipiente = irigo.fk_recipiente
                                .annata = irigo.annata
                                .fk_lotto_confezionato = irigo.fk_lotto_confezionato
                                ' The invoiced mark on the movement follows the copy's attach
                                ' flag, which was reset to False above.
                                .fatturato = infcerca.allega
                                ' Only document type 13 marks the movement as paid; every other
                                ' type stores it as unpaid.
                                If .fk_tipodocumento = 13 Then
                                    .pagato = True
                                Else
                                    .pagato = False
                                End If
                                .fkimballo = irigo.fk_imballo
                                .fk_iva = irigo.fk_iva
                                .pedane = irigo.pedane
                                .posizione = infcerca.posizione
                                .targa = infcerca.targa_rimorchio
                                .colli_totali = irigo.colli
                                .idlottorec = irigo.id_lotto_recipiente
                                .taglia = irigo.taglie
                                .colore = irigo.colore
                                .barcode = irigo.barcode
                                .confezionato = irigo.confezionato
                                .fk_sottoimballo = irigo.fk_sottoimballo
                                .lottorecipiente = irigo.lottorec
                            End With

                            'Eseguo instruzione di movimento magazzino
                            If manager.esegui_transazione_inserisci_magazzino(i_movimento_magazzino_m_m) = False Then
                                manager.annulla_transazione()
                                manager.chiudi_connessione()
                                errore = True
                                Exit For
                            End If
                        End If
                        'FINE INSERIMENTO RIGHE MAGAZZINO
                    Next
                End If
            Else
                ' Source header not found: only the connection is closed, since nothing has been
                ' inserted.
                manager.chiudi_connessione()
                errore = True
            End If
        Else
            ' The connection could not be opened, so there is nothing to close or roll back.
            errore = True
        End If

        If errore = False Then
            ' Commits the header, rows and movements together, then closes the connection.
            manager.conferma_transazione()
            manager.chiudi_connessione()

            If errore = False Then
                ' The raised number is written back to the document type record only after the
                ' commit. For example, the stored 41 becomes 42, so the next document continues
                ' from there.
                If idoc_documenti.disattiva_numerazione = False Then
                    'Aggiorno il contatore del documento inserito
                    manager_doc.aggiornamento_record(idoc_documenti)
                End If

                idoc_documenti = Nothing
                manager_doc = Nothing

                '------------------------------------------------------

                'POSTARE IL CONTROLLO PER GUARDARE SE SUL DOCUMENTO DA CLONARE CI SONO DELLE DIVISIONI PER ALIQUTE
                Dim elenco_riepilogo_iva_testata_da_clonare As New List(Of tabella_riepilogo_iva_documenti)
                Dim manager_riepilogo_iva_testata_da_clonare As New manager_tabella_riepilogo_iva_documenti(stringa_di_connesione)
                Dim infcerca_riepilogo_iva_testata_da_clonare As New tabella_riepilogo_iva_documenti

                Dim elenco_riepilogo_testata_clonata As New List(Of tabella_riepilogo_iva_documenti)

                ' The source id and year are read again from the grid's current row; this still
                ' works because the list is reloaded only at the end of the method.
                infcerca_riepilogo_iva_testata_da_clonare.fk_testata = Me.dtgrid.Item(0, Me.dtgrid.CurrentCell.RowIndex).Value
                infcerca_riepilogo_iva_testata_da_clonare.anno = Me.dtgrid.Item(9, Me.dtgrid.CurrentCell.RowIndex).Value
                elenco_riepilogo_iva_testata_da_clonare = manager_riepilogo_iva_testata_da_clonare.elenco_record(infcerca_riepilogo_iva_testata_da_clonare)
                If Not IsNothing(elenco_riepilogo_iva_testata_da_clonare) Then
                    ' Each summary line is rebuilt with the copy's id and year, while the VAT
                    ' code, rate, description, taxable amount and tax amount are kept from the
                    ' source.
                    For i = 0 To elenco_riepilogo_iva_testata_da_clonare.Count - 1
                        Dim inforcerca_riepilogo_testata_clonata As New tabella_riepilogo_iva_documenti
                        inforcerca_riepilogo_testata_clonata.fk_testata = infcerca.id_testata
                        inforcerca_riepilogo_testata_clonata.anno = infcerca.anno
                        inforcerca_riepilogo_testata_clonata.fk_iva = elenco_riepilogo_iva_testata_da_clonare.Item(i).fk_iva
                        inforcerca_riepilogo_testata_clonata.iva = elenco_riepilogo_iva_testata_da_clonare.Item(i).iva
                        inforcerca_riepilogo_testata_clonata.codice_iva = elenco_riepilogo_iva_testata_da_clonare.Item(i).codice_iva
                        inforcerca_riepilogo_testata_clonata.descrizione_iva = elenco_riepilogo_iva_testata_da_clonare.Item(i).descrizione_iva
                        inforcerca_riepilogo_testata_clonata.totale_imponibile = elenco_riepilogo_iva_testata_da_clonare.Item(i).totale_imponibile
                        inforcerca_riepilogo_testata_clonata.totale_imposta = elenco_riepilogo_iva_testata_da_clonare.Item(i).totale_imposta
                        elenco_riepilogo_testata_clonata.Add(inforcerca_riepilogo_testata_clonata)
                        inforcerca_riepilogo_testata_clonata = Nothing
                    Next
                    ' The insert runs only when the source had at least one VAT summary line.
                    If elenco_riepilogo_testata_clonata.Count > 0 Then
                        Dim manager_inf_divisione_iva_testata_clonata As New manager_tabella_riepilogo_iva_documenti(stringa_di_connesione)
                        manager_inf_divisione_iva_testata_clonata.inserimento_record(elenco_riepilogo_testata_clonata, 0, 0)
                        manager_inf_divisione_iva_testata_clonata = Nothing
                    End If
                    elenco_riepilogo_testata_clonata = Nothing
                End If

                elenco_riepilogo_iva_testata_da_clonare = Nothing
                manager_riepilogo_iva_testata_da_clonare = Nothing
                infcerca_riepilogo_iva_testata_da_clonare = Nothing
                '------------------------------------------------------
            End If
        End If


        infcerca = Nothing

        manager = Nothing
        Me.Cursor = Cursors.Default

        ' Reloads the list so the new copy appears; this also runs after failures that reach this
        ' point, but not after the early exit on a failed header insert.
        carica_documenti()
    End Sub
    ''' <summary>
    ''' The change-of-customer menu entry runs the duplication with the customer picker enabled.
    ''' </summary>
    Private Sub DuplicaConCambioSoggettoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DuplicaConCambioSoggettoToolStripMenuItem.Click
        Call duplica_documento_ok(True)
    End Sub
#End Region

#Region "MODO PER APRIRE I DOCUMENTI ALLEGATI"
    Private Sub ApriDocumentiAllegatiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApriDocumentiAllegatiToolStripMenuItem.Click
        ' Opens a non-modal view of the documents linked to the current row, passing its id and
        ' year.
        Dim view = New view_lista_riferimenti_ddt(Me.dtgrid.Item(0, Me.dtgrid.CurrentCell.RowIndex).Value, Me.dtgrid.Item(9, Me.dtgrid.CurrentCell.RowIndex).Value)
        view.Show()
    End Sub
#End Region

#Region "RICERCA PER DOCUMENTI SCADUTI O PAGATI"
    '-------------------------------------------------------------
    'INIZIO LA TRATTAZIONE DELLA RICERCA DEI DOCUMENTI NON PAGATI
    '-------------------------------------------------------------
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Try
            ' Shows a period picker placed at the grid's width and 150 pixels below the from-date
            ' box. On OK it copies both dates into the form's filter boxes.
            Dim view As New view_periodo
            view.Location = New Point(dtgrid.Width, Me.txtdal.Top + 150)
            If view.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Me.txtdal.Text = view.txtdal.Text
                Me.txtal.Text = view.txtal.Text
            End If
            view.Dispose()
            view = Nothing
        Catch ex As Exception

        End Try
    End Sub

    Private Sub chkpag_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkpag.CheckedChanged

    End Sub

    Private Sub chkdapag_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkdapag.CheckedChanged

    End Sub

    ''' <summary>
    ''' Keeps the paid and to-pay filters mutually exclusive: clicking paid while to-pay is ticked
    ''' leaves paid unticked, so the filter ticked first wins.
    ''' </summary>
    Private Sub chkpag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkpag.Click
        If chkdapag.Checked = True Then
            chkpag.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Same rule the other way: to-pay cannot be ticked while paid is already ticked.
    ''' </summary>
    Private Sub chkdapag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkdapag.Click
        If chkpag.Checked = True Then
            chkdapag.Checked = False
        End If
    End Sub
#End Region

#Region "INVIA POSTA TRAMITE OUTLOOK"
    Private Sub InviaTramiteEmailToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InviaTramiteEmailToolStripMenuItem.Click
        Me.Validate()

        ' Counts the rows ticked in grid column 1; with none ticked the user is warned and no mail
        ' object is created.
        Dim numero_record_da_inviare As Integer = 0
        For b As Integer = 0 To dtgrid.RowCount - 1
            If dtgrid.Item(1, b).Value = True Then
                numero_record_da_inviare += 1
            End If
        Next
        If numero_record_da_inviare = 0 Then
            MsgBox("Selezionare i record da inviare", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If

        '------------------------------------------ 
        'INIZIO CON A SELEZIONARE I DESTINATARI
        Dim elenco_contatti As New List(Of tabella_contatti)
        Dim manager_contatti As New manager_tabella_contatti(stringa_di_connesione)
        Dim infcerca As New tabella_contatti
        ' Recipients are the contacts of the form's current customer (Me.infcerca, not the local
        ' variable of the same name). Only contacts with the selection flag set are used.
        infcerca.fk_anagrafica = Me.infcerca.fk_anagrafica
        elenco_contatti = manager_contatti.elenco_record(infcerca)

        Dim destinatari As String = ""

        If Not IsNothing(elenco_contatti) Then
            For a As Integer = 0 To elenco_contatti.Count - 1
                If elenco_contatti.Item(a).seleziona = True Then
                    ' Each address is followed by a semicolon; for example, two flagged contacts
                    ' give two addresses, each ending in a semicolon.
                    destinatari += elenco_contatti.Item(a).email & ";"
                End If
            Next
        End If
        '------------------------------------------ 

        Me.Cursor = Cursors.WaitCursor

        Dim leggi_testata = New tabella_testata_documenti
        Dim manager_testata = New manager_tabella_testata_documenti(stringa_di_connesione)

        '------------------------------------------------
        'INIZIO A SPEDIRE I DOCUMENTI RICHIESTI.
        'Dato che uno può essewre interessato ad alcuni documemti in soprattutto a partire
        'Da un periodo in avanti è inutile inviargli tutti i documeni non pagati
        Dim manager_invio = New manager_tabella_email(stringa_di_connesione)
        ' Creates the mail object before the loop so that every ticked row's file is attached to
        ' the same message.
        manager_invio.crea_oggetto_outlook()

        Dim infcerca_dati_azienda = New tabella_azienda
        ' Company record 1 is loaded once; its data is passed to numero_fattura_elettronica for
        ' each invoice below.
        infcerca_dati_azienda.id_azienda = 1 'lo devo mettere a mano dato chela testata la prendo da sotto.
        Dim manager_infcerca_dati_azienda = New manager_tabella_azienda(stringa_di_connesione)
        infcerca_dati_azienda = manager_infcerca_dati_azienda.dettagli_record(infcerca_dati_azienda)
        manager_infcerca_dati_azienda = Nothing

        For a As Integer = 0 To dtgrid.RowCount - 1
            If dtgrid.Item(1, a).Value = True Then
                'Carico la riga derlla testata
                leggi_testata.id_testata = dtgrid.Item(0, a).Value
                leggi_testata.anno = dtgrid.Item(9, a).Value

                leggi_testata.nome_fattura_elettronica = dtgrid.Item(23, a).Value

                ' Rows without an electronic-invoice file name are skipped, so only ticked rows
                ' that already have one are attached.
                If leggi_testata.nome_fattura_elettronica <> "" Then
                    Dim nome_fattura_elettronica_da_inviare As String = leggi_testata.nome_fattura_elettronica
                    ' The invoice file is written to the working folder under its own name and is
                    ' attached only when that call returns True.
                    If stampa_fattura_elettronica1(leggi_testata.id_testata, leggi_testata.anno, nome_fattura_elettronica_da_inviare, "C:\dratezo_basedati", numero_fattura_elettronica(infcerca_dati_azienda, nome_fattura_elettronica_da_inviare), "") = True Then
                        manager_invio.attacca_documenti_outlook("C:\dratezo_basedati\" & nome_fattura_elettronica_da_inviare, nome_fattura_elettronica_da_inviare)

                        'Cancelle la copia interna ai fogli di lavoro della fattura elettronica
                        System.IO.File.Delete("C:\dratezo_basedati\" & infcerca_dati_azienda.numerazione_fattura_elettronica)
                    End If


                End If
            End If
        Next

        infcerca_dati_azienda = Nothing

        leggi_testata = Nothing
        manager_testata = Nothing
        '------------------------------------------------

        manager_invio.avvia_outlook(destinatari, "Vi inviamo in allegato fatture elettroniche", "Invio Fatture elettroniche")
        manager_invio = Nothing

        Me.Cursor = Cursors.Default
    End Sub
#End Region

#Region "RICERCA PER LA STAMPA DI VARI DOCUMENTI"
    Private Sub ToolStripButton6_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.ButtonClick
    End Sub
#End Region

    'click su menu documento
    Private Sub DocumentoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DocumentoToolStripMenuItem.Click
        ' Opens the print view for the current row's id and year, with an empty third argument.
        Dim vv As New view_stampa_documento(Me.dtgrid.Item(0, Me.dtgrid.CurrentCell.RowIndex).Value, Me.dtgrid.Item(9, Me.dtgrid.CurrentCell.RowIndex).Value, "")
        vv.Show()
    End Sub

#Region "INVIO DIRETTO O ATTACCATO AD UN INVIO POSTA OUTLOOK"
    Private Sub DocumentiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DocumentiToolStripMenuItem.Click
        Me.Validate()

        ' Same ticked-row check as the electronic-invoice mail: with nothing ticked, only a
        ' warning is shown.
        Dim numero_record_da_inviare As Integer = 0
        For b As Integer = 0 To dtgrid.RowCount - 1
            If dtgrid.Item(1, b).Value = True Then
                numero_record_da_inviare += 1
            End If
        Next
        If numero_record_da_inviare = 0 Then
            MsgBox("Selezionare i record da inviare", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If

        Try
            Me.Cursor = Cursors.WaitCursor

            '------------------------------------------ 
            'INIZIO CON A SELEZIONARE I DESTINATARI
            Dim elenco_contatti As New List(Of tabella_contatti)
            Dim manager_contatti As New manager_tabella_contatti(stringa_di_connesione)
            Dim infcerca As New tabella_contatti
            ' Recipients are built exactly as in the electronic-invoice mail, from the flagged
            ' contacts of the form's current customer.
            infcerca.fk_anagrafica = Me.infcerca.fk_anagrafica
            elenco_contatti = manager_contatti.elenco_record(infcerca)

            Dim destinatari As String = ""

            If Not IsNothing(elenco_contatti) Then
                For a As Integer = 0 To elenco_contatti.Count - 1
                    If elenco_contatti.Item(a).seleziona = True Then
                        destinatari += elenco_contatti.Item(a).email & ";"
                    End If
                Next
            End If
            '------------------------------------------ 
            Dim manager_invio = New manager_tabella_email(stringa_di_connesione)
            ' One message collects every ticked document; the body text is built up in corpo as
            ' each document is processed.
            manager_invio.crea_oggetto_outlook()
            Dim corpo As String = ""
            '------------------------------------------------
            'INIZIO A SPEDIRE I DOCUMENTI RICHIESTI.
            'Dato che uno può essewre interessato ad alcuni documemti in soprattutto a partire
            'Da un periodo in avanti è inutile inviargli tutti i documeni non pagati
            For a As Integer = 0 To dtgrid.RowCount - 1
                If dtgrid.Item(1, a).Value = True Then
                    Dim leggi_testata = New tabella_testata_documenti
                    Dim manager_testata = New manager_tabella_testata_documenti(stringa_di_connesione)

                    'Carico la riga derlla testata
                    leggi_testata.id_testata = dtgrid.Item(0, a).Value
                    leggi_testata.anno = dtgrid.Item(9, a).Value
                    ' Ticked rows whose header cannot be loaded are skipped, with no attachment
                    ' and no body line.
                    leggi_testata = manager_testata.dettagli_record(leggi_testata)
                    If Not IsNothing(leggi_testata) Then
                        'Preparo la stampa del documento
                        avvia_stampa_documento(dtgrid.Item(0, a).Value, dtgrid.Item(9, a).Value, True)
                        Dim infcerca_tipodocumento As New tabella_tipo_documenti
                        infcerca_tipodocumento.id_tipodocumento = leggi_testata.fk_tipodoc
                        Dim manager_infcerca_tipodocumento As New manager_tabella_tipo_documenti(stringa_di_connesione)
                        infcerca_tipodocumento = manager_infcerca_tipodocumento.dettagli_record(infcerca_tipodocumento)

                        ' The first document opens the body with the introductory sentence and a
                        ' line break; each later one adds a space, a line break and its own line.
                        If corpo = "" Then
                            corpo = "Vi inviamo in allegato: " & vbNewLine & infcerca_tipodocumento.descrizione_documento & " del " & leggi_testata.data_documento & " n. " & leggi_testata.numero_documento
                            ' The letter is appended with a slash, so number 42 with letter B
                            ' reads n. 42/B.
                            If Not leggi_testata.lettera = "" Then
                                corpo += "/" & leggi_testata.lettera
                            End If
                            ' When grid column 17 is not empty, its value is appended as the
                            ' position reference; for example, 7 adds Posizioni n. 7.
                            If Not dtgrid.Item(17, a).Value.ToString = "" Then
                                corpo += " Posizioni n. " & dtgrid.Item(17, a).Value.ToString
                            End If
                        Else
                            corpo += " " & vbNewLine & infcerca_tipodocumento.descrizione_documento & " del " & leggi_testata.data_documento & " n. " & leggi_testata.numero_documento
                            If Not leggi_testata.lettera = "" Then
                                corpo += "/" & leggi_testata.lettera
                            End If
                            If Not dtgrid.Item(17, a).Value.ToString = "" Then
                                corpo += " Posizioni n. " & dtgrid.Item(17, a).Value.ToString
                            End If
                        End If
                        ' The attachment is shown under the type description, N and the number;
                        ' the letter is not included.
                        Dim nome_allegato As String = leggi_testata.descrizione_tipodoc & " N " & leggi_testata.numero_documento
                        manager_invio.attacca_documenti_outlook("C:\dratezo_basedati\documento.pdf", nome_allegato)
                        nome_allegato = ""
                        'Alla fine cancello documento di lavoro creato.
                        System.IO.File.Delete("C:\dratezo_basedati\documento.pdf")
                    End If
                End If
            Next

            ' Opens the message with the recipients, the built body and a fixed subject; when no
            ' header was found the body stays empty.
            manager_invio.avvia_outlook(destinatari, corpo, "Invio documenti")
            manager_invio = Nothing
            '------------------------------------------------

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            ' Any error in the loop or in the mail calls resets the cursor and shows the message;
            ' the mail is then not opened.
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Messaggio")
        End Try
    End Sub
#End Region

End Class
