Imports ixtelio

Partial Public Class view_lista_documenti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lists in dtgrid the documents of the period that match the filters of the form; the
    ''' subject chosen with the search button stays in infcerca. With "Continua Ricerca" ticked the
    ''' rows found are added to those already listed. The totals of the rows listed go to lbltot
    ''' and the documents to lststampa for the prints.
    ''' </summary>
    Public Sub carica_documenti()
        ' Any exception while reading the filters or loading the documents resets the cursor and
        ' shows its message, and rows already added before the failure stay in the grid and in the
        ' totals.
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The header object is created only on the first run and reused afterwards, so the
            ' customer id set by the search button survives later reloads.
            If IsNothing(infcerca) Then infcerca = New tabella_testata_documenti

            With infcerca
                .fk_tipodoc = 0
                If Not IsNothing(cmbtipodoc.SelectedItem) Then .fk_tipodoc = cmbtipodoc.SelectedItem.value
                .fk_agente = 0
                If Not IsNothing(cmbagente.SelectedItem) Then .fk_agente = cmbagente.SelectedItem.value
                ' The customer filter is cleared only when the subject box text is empty, and
                ' otherwise the id already held in infcerca stays in force.
                If cmbsoggetti.Text = "" Then .fk_anagrafica = 0
                .posizione = txtpos.Text
                .trasbordo = txttrasb.Text
                .lettera = txtlettera.Text
                .numero_documento = 0
                ' Empty or non-numeric text leaves 0, but a numeric value too large for an Integer
                ' makes CInt throw, which ends in the Catch.
                If IsNumeric(txtndc.Text) Then .numero_documento = CInt(txtndc.Text)
                .a_numero = 0
                If IsNumeric(txtannumero.Text) Then .a_numero = CInt(txtannumero.Text)
                .attiva_cerca_pagamento = chkattpag.Checked
                .saldati = chkpag.Checked
                .da_saldare = chkdapag.Checked
                .attiva_cerca_fatt = chkattft.Checked
                .allega = chkft.Checked
                .fatture_da_generare = chksdi.Checked
                .xml_generati = chkgenerate.Checked
                .fatture_da_inviare_sdi = chkinvsdi.Checked
                .solo_attive = chkfattureattive.Checked
                .solo_passive = chkpassive.Checked
            End With

            ' With CheckBox1 unticked, both grids, the print list and all six totals restart from
            ' zero. With it ticked, the new rows and sums are appended with no check, so a
            ' document found by two searches is listed and counted twice.
            If CheckBox1.Checked = False Then
                dtgrid.Rows.Clear()
                DataGridView1.Rows.Clear()
                lststampa.Clear()
                tot = 0
                totutile = 0
                totacq = 0
                totven = 0
                utilecedi = 0
                totiv = 0
            End If

            Dim manager As New manager_tabella_testata_documenti(stringa_di_connesione)
            Dim elenco As List(Of tabella_testata_documenti)
            ' Only the date part of both pickers is passed, so the time they hold does not narrow
            ' the period.
            elenco = manager.elenco_record(txtdal.Value.Date, txtal.Value.Date, infcerca, False)
            manager = Nothing

            ' A Nothing result adds no rows, yet the total label below is still rewritten from the
            ' current totals.
            If Not IsNothing(elenco) Then
                For i As Integer = 0 To elenco.Count - 1
                    With elenco(i)
                        ' With "Ricarico Ce.di." the profit shown is the one on the Ce.Di. list.
                        Dim utile_riga As Double = .utile
                        If chkcedi.Checked = True Then utile_riga = .utile_cedi
                        ' Other handlers read this grid by position: column 0 is the id, 1 the
                        ' selection checkbox, 9 the year, 17 the position and 23 the electronic
                        ' invoice name. Reordering these values breaks them.
                        dtgrid.Rows.Add(.id_testata, False, .descrizione_tipodoc, .data_documento, .numero_documento, .lettera, .denominazione,
                                        .totale_documento, .totale_dovuto, .anno, .pagato, .allega, .fk_anagrafica, utile_riga,
                                        .utile_in_percentuale, .id_nome_fattura_elettronica_sdi, .targa_rimorchio, .posizione, .inviata_sdi,
                                        .totale_iva, .blocca_eliminazione_magazzino, .notfiche_fattura_elettronica, .fk_agente,
                                        .nome_fattura_elettronica, "Stampa")
                        tot = tot + .totale_documento
                        totven = totven + .totale_imponibile
                        totiv = totiv + .totale_iva
                        totacq = totacq + .totale_acquisto
                        ' Both profit totals are summed for every row whatever chkcedi says. The
                        ' box only chooses which one is written to the label.
                        totutile = totutile + .utile
                        utilecedi = utilecedi + .utile_cedi
                    End With
                    lststampa.Add(elenco(i))
                Next
            End If
            elenco = Nothing

            ' Each amount is written in N2 form for the current culture. For example, 3 rows
            ' totalling 1000 taxable and 220 VAT give "Documenti: 3 - Imponibile: 1,000.00 - Iva:
            ' 220.00 - Totale: 1,220.00" with a culture that uses those separators.
            lbltot.Text = "Documenti: " & dtgrid.RowCount & " - Imponibile: " & totven.ToString("N2") & " - Iva: " & totiv.ToString("N2") & " - Totale: " & tot.ToString("N2")
            If chkcedi.Checked = True Then
                lbltot.Text = lbltot.Text & " - Utile: " & utilecedi.ToString("N2")
            Else
                lbltot.Text = lbltot.Text & " - Utile: " & totutile.ToString("N2")
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    ''' <summary>
    ''' Shows in DataGridView1 the stored lines of document id_testata of year anno, in the same
    ''' column order as the document form.
    ''' </summary>
    Private Sub carica_righe(ByVal id_testata As Object, ByVal anno As Object)
        ' The grid is cleared first, so a lookup that returns Nothing leaves it empty instead of
        ' showing the previous document's lines.
        DataGridView1.Rows.Clear()
        Dim tr As New tabella_righe_documenti
        Dim listarighe As List(Of tabella_righe_documenti)
        Dim mng As New manager_tabella_righe_documenti(stringa_di_connesione)
        ' Both the header id and its year are set, because the line lookup is keyed on the pair.
        tr.fk_testata = id_testata
        tr.anno = anno
        listarighe = mng.elenco_record(tr)
        mng = Nothing
        If Not IsNothing(listarighe) Then
            For i = 0 To listarighe.Count - 1
                With listarighe(i)
                    ' The value order must match the columns of DataGridView1, and the empty
                    ' string fills the column that follows id_lotto_recipiente.
                    DataGridView1.Rows.Add(.id_riga, .codice_articolo, .barcode, .codice_lotto, .fk_lotto_confezionato, .descrizione_imballo, .fk_imballo,
                                           .descrizione_recipiente, .fk_recipiente, .descrizione_articolo, .um, .fk_articolo, .fkregistro, .annata,
                                           .pedane, .colli1, .colli, .peso_lordo, .peso_netto, .prezzo_netto, .prezzo_ivato, .sconto, .importo_netto,
                                           .codice_iva, .fk_iva, .iva, .descrizione_iva, .imposta, .note, .codice_nomeclatore, .fk_nomeclatore,
                                           .conteggio_acolli, .prezzo_acquisto, .prezzo_ordine, .utile_rigo, .utile_percentuale, .note_rigo,
                                           .importo_netto_acquisto, .peso_netto_cassetta, .peso_lordo_cassetta, .posizione, .targa, .testata_ddt,
                                           .rigo_ddt, .anno_ddt, .id_lotto_recipiente, "", .fk_pedana, .descrizione_pedana, .confezionato)
                End With
            Next
        End If
        listarighe = Nothing
    End Sub

End Class
