''' <summary>
''' Shows a filtered list of document headers with a totals row and lets the user print it or mark
''' each document's withholding as paid. One shared search object, infcerca, carries the filters:
''' the type combo sets the document type key, the subject lookup and its reset button set or clear
''' the subject key, and carica_documenti copies three checkbox flags into it before every query.
''' The filter button passes that object, with the two date boxes, to the grouped query, which fills
''' the grid and appends a totals row. The print button rebuilds document objects from the grid
''' cells, and editing column 14 writes the paid flag for that row straight back to the database.
''' </summary>
Public Class viewlistadocumenti_contotali
    Dim infcerca As New ixtelio.tabella_testata_documenti
    ''' <summary>
    ''' Fills the type combo with anonymous items whose descrizione_documento is shown and whose
    ''' value carries the type id; if the manager returns Nothing or throws, the combo stays empty
    ''' and the type key in infcerca is reset to 0.
    ''' </summary>
    Private Sub carica_tipo_documenti()
        Try
            'pulisco la combox
            Me.cmbtipodoc.Items.Clear()
            'creo il manager
            Dim manager As New ixtelio.manager_tabella_tipo_documenti(stringa_di_connesione)
            'carico i tipo documento
            Dim lista_documenti As New List(Of ixtelio.tabella_tipo_documenti)
            lista_documenti = manager.elenco_record
            'test se trovato righe
            If Not IsNothing(lista_documenti) Then
                Me.cmbtipodoc.DisplayMember = "descrizione_documento"
                'aggiungo una voce vuota
                cmbtipodoc.Items.Add(New With {.descrizione_documento = "", .value = 0})
                For i = 0 To lista_documenti.Count - 1
                    Me.cmbtipodoc.Items.Add(New With {.descrizione_documento = lista_documenti(i).descrizione_documento, .value = lista_documenti(i).id_tipodocumento})
                Next
            Else
                Me.infcerca.fk_tipodoc = 0
            End If
        Catch ex As Exception
            Me.cmbtipodoc.Items.Clear()
            Me.infcerca.fk_tipodoc = 0
        End Try

    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Try
            Dim view As New view_periodo
            ' Places the period dialog to the right of the grid width and 150 pixels below the top
            ' of the start-date box.
            view.Location = New Point(Me.dtgrid.Width, Me.txtdal.Top + 150)
            'carico il form
            Dim result As DialogResult = view.ShowDialog()
            If result = Windows.Forms.DialogResult.OK Then
                ' Use the configuration data.
                Me.txtdal.Text = view.txtdal.Text
                Me.txtal.Text = view.txtal.Text
            End If
            ' A form shown with ShowDialog is not disposed when it closes, so it is released here
            ' whether or not the user confirmed.
            view.Dispose()
            view = Nothing
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btncercasoggetto_Click(sender As Object, e As EventArgs) Handles btncercasoggetto.Click
        Dim vista As New view_lista_anagrafica
        Try
            Dim tabella As New ixtelio.tabella_anagrafica
            Dim manager As New ixtelio.manager_tabella_anagrafica(stringa_di_connesione)
            'carico il form
            Dim result As DialogResult = vista.ShowDialog()
            If result = Windows.Forms.DialogResult.OK Then
                ' Use the configuration data.
                tabella.id_anagrafica = vista.dtgrid.Item(0, vista.dtgrid.CurrentCell.RowIndex).Value
                ' Reloads the full subject record so the name shown in cmbsoggetti matches the id
                ' saved in infcerca.
                tabella = manager.dettagli_record(tabella)
                'aggiorno infcerca
                Me.infcerca.fk_anagrafica = tabella.id_anagrafica
                Me.cmbsoggetti.Text = tabella.denominazione
                'chiudo il form
                vista.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        Finally
            If vista IsNot Nothing Then vista.Dispose()
        End Try
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Clears the subject filter by setting the key back to 0 and blanking the displayed name.
        Me.infcerca.fk_anagrafica = 0
        Me.cmbsoggetti.Text = ""
    End Sub
    Sub carica_documenti()
        Try
            Me.Cursor = Cursors.WaitCursor
            'pulisco le righe
            Me.dtgrid.Rows.Clear()
            'carico i documenti
            'carico i documenti emessi
            Dim elenco_documenti As New List(Of ixtelio.tabella_testata_documenti)
            Dim manager As New ixtelio.manager_tabella_testata_documenti(stringa_di_connesione)
            ' Only these three flags are refreshed here; the type and subject keys keep whatever
            ' the combo and lookup handlers last set.
            With Me.infcerca
                .solo_attive = Me.chkfattureattive.Checked
                .solo_passive = Me.chkpassive.Checked
                .ritenuta_pagata = Me.chkritenutadasaldare.Checked
            End With

            ' The date texts are passed exactly as typed, and infcerca supplies all remaining
            ' filters.
            elenco_documenti = manager.elenco_record_raggruppato(Me.txtdal.Text, Me.txtal.Text, Me.infcerca)
            'test se trovato righe
            Dim totimponibile As Double = 0
            Dim totimpostazero As Double = 0
            Dim totiva As Double = 0
            Dim totale As Double = 0
            Dim totaleritacc As Double = 0
            Dim totdocumento As Double = 0
            If Not IsNothing(elenco_documenti) Then
                For i = 0 To elenco_documenti.Count - 1
                    With elenco_documenti
                        ' Column order here matches the indexes read back in the print handler and
                        ' in CellEndEdit: 0 id, 1 year, 7 to 12 amounts, 14 paid flag.
                        Me.dtgrid.Rows.Add(.Item(i).id_testata,
                                           .Item(i).anno,
                                           .Item(i).descrizione_tipodoc,
                                           .Item(i).data_documento,
                                           .Item(i).numero_documento,
                                           .Item(i).lettera,
                                            .Item(i).denominazione,
                                           .Item(i).totale_imponibile,
                                           .Item(i).totale_imposta_zero,
                                           .Item(i).totale_iva,
                                           .Item(i).totale,
                                           .Item(i).totale_ritenuta_acconto,
                                           .Item(i).totale_documento,
                                           .Item(i).annotazione_documento,
                                           .Item(i).ritenuta_pagata)
                        totimponibile = totimponibile + .Item(i).totale_imponibile
                        totimpostazero = totimpostazero + .Item(i).totale_imposta_zero
                        totiva = totiva + .Item(i).totale_iva
                        totale = totale + .Item(i).totale
                        totaleritacc = totaleritacc + .Item(i).totale_ritenuta_acconto
                        totdocumento = totdocumento + .Item(i).totale_documento
                    End With
                Next
                ' Counted before the totals row is added, so that row is not in the figure.
                Me.Label9.Text = "Voci trovate " & Me.dtgrid.Rows.Count
                'inserisco le linee del totale
                Me.dtgrid.Rows.Add(0, 0, "", "", "", "", "",
                                   totimponibile.ToString("N2"),
                                   totimpostazero.ToString("N2"),
                                   totiva.ToString("N2"),
                                   totale.ToString("N2"),
                                   totaleritacc.ToString("N2"),
                                   totdocumento.ToString("N2")
                                   )
            Else
                Me.Label9.Text = "Voci trovate 0"
            End If
            'libero la memoria
            elenco_documenti = Nothing
            'tolgo la selezione
            Me.dtgrid.ClearSelection()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ' On failure the count label is reset, but rows already added before the error stay in
            ' the grid.
            Me.Label9.Text = "Voci trovate 0"
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try

    End Sub
    Private Sub btnfiltra_Click(sender As Object, e As EventArgs) Handles btnfiltra.Click
        carica_documenti()
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ' Commits any pending cell edit so the values read below are the ones the user sees.
        Me.Validate()
        'stampo le righe
        Dim elenco_documenti As New List(Of ixtelio.tabella_testata_documenti)
        ' The last index read is RowCount - 2, so the final row counted by RowCount is never
        ' copied; with 4 rows, indexes 0 to 2 are read.
        For i = 0 To Me.dtgrid.RowCount - 2
            Dim fattura As New ixtelio.tabella_testata_documenti
            With fattura
                .descrizione_tipodoc = Me.dtgrid(2, i).Value
                .data_documento = Me.dtgrid(3, i).Value
                .numero_documento = Me.dtgrid(4, i).Value
                .lettera = Me.dtgrid(5, i).Value
                .denominazione = Me.dtgrid(6, i).Value
                .totale_imponibile = Me.dtgrid(7, i).Value
                .totale_imposta_zero = Me.dtgrid(8, i).Value  'non dovuto
                .totale_iva = Me.dtgrid(9, i).Value  'imposta
                .totale = Me.dtgrid(10, i).Value
                .totale_ritenuta_acconto = Me.dtgrid(11, i).Value
                .totale_documento = Me.dtgrid(12, i).Value
                .annotazione_documento = Me.dtgrid(13, i).Value
                .ritenuta_pagata = Me.dtgrid(14, i).Value


            End With
            elenco_documenti.Add(fattura)
            'svuoto il documento
            fattura = Nothing
        Next
        'stampo
        If elenco_documenti.Count > 0 Then
            ' Printing is skipped when no row was collected.
            stampa_situazione_documenti(elenco_documenti)
        End If
        elenco_documenti = Nothing
    End Sub

    Private Sub dtgrid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub

    Private Sub dtgrid_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellEndEdit
        ' Column 14 is the paid-withholding flag; edits to any other column are not saved.
        If e.ColumnIndex = 14 Then
            'aggiorno il db
            Me.Validate()
            'aggiorno lo stato del pagamento
            Dim documento As New ixtelio.tabella_testata_documenti
            With documento
                ' The record is identified by id and year taken from the current cell's row, and
                ' only the paid flag is sent with them.
                .id_testata = Me.dtgrid.Item(0, Me.dtgrid.CurrentCell.RowIndex).Value
                .anno = Me.dtgrid.Item(1, Me.dtgrid.CurrentCell.RowIndex).Value
                .ritenuta_pagata = Me.dtgrid.Item(14, Me.dtgrid.CurrentCell.RowIndex).Value
            End With
            Dim manager As New ixtelio.manager_tabella_testata_documenti(stringa_di_connesione)
            manager.aggiornamento_record_stato_ritenutaacconto(documento)
            manager = Nothing
            documento = Nothing
        End If
    End Sub

    Private Sub viewlistadocumenti_contotali_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Forces validation of the focused control as the form closes.
        Me.Validate()
    End Sub

    Private Sub viewlistadocumenti_contotali_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'carico i tipi documento
        carica_tipo_documenti()
    End Sub

    Private Sub cmbtipodoc_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbtipodoc.SelectedIndexChanged

    End Sub

    Private Sub cmbtipodoc_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbtipodoc.SelectionChangeCommitted
        ' Late-bound read of the anonymous item's value, so the blank entry sets the type key to 0
        ' and every other entry sets its type id.
        Me.infcerca.fk_tipodoc = Me.cmbtipodoc.SelectedItem.value
    End Sub
End Class
