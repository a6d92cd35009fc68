' Lets the user filter payment due dates by period and other criteria, load the matching rows into
' the grid dtgridpag through manager_tabella_riepilogo_scadenza_pagamento_documenti, edit rows,
' and print the list. Per row, the user can edit the collection date, the settled flag, the down
' payment and the bank. Filter criteria collect in the field inf_pag: the picker buttons and combo
' commits set its ids, and each search copies the text boxes and checkboxes into it just before
' calling elenco_record. Each of the three searches then builds the description text, computes the
' remaining amount and refreshes the total boxes through totale and then
' totale_saldato_da_saldare_entrate_uscite. Grid edits are written back one row at a time, keyed
' by the id in column 0 and the year in column 13. The filter is handed to the global
' infpag_generale on close and taken back on load, and the global flag avvio_lista_pagamenti skips
' the default period and the combo filling once a search has run.
Imports ixtelio
Public Class view_lista_scadenziario_pagamenti
    ''' <summary>
    ''' Current search filter. The picker buttons and combo commits set its foreign-key fields, and
    ''' each search handler sets its text and flag fields. On load it is replaced by
    ''' infpag_generale, and on close it is handed back there.
    ''' </summary>
    Private inf_pag As New tabella_riepilogo_scadenza_pagamenti_documenti

    ''' <summary>
    ''' Validate runs first so that an edit still open in the grid or a text box is committed before
    ''' the form goes away. The filter is then published to infpag_generale for the next load of
    ''' this form.
    ''' </summary>
    Private Sub view_lista_scadenziario_pagamenti_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Validate()
        infpag_generale = inf_pag
    End Sub
    ''' <summary>
    ''' Splits the grid amounts by the settled checkbox in column 12: income from column 8 and
    ''' expense from column 9 go into either the settled pair or the to-settle pair. Example: a
    ''' settled row with income 100 and expense 40, plus an open row with income 60, gives 100 and
    ''' 40 settled and 60 and 0 to settle.
    ''' </summary>
    Private Sub totale_saldato_da_saldare_entrate_uscite()
        Dim tot_ent_sald As Double
        Dim tot_ent_dasald As Double
        Dim tot_usc_sald As Double
        Dim tot_usc_dasald As Double
        ' Rows are read by position, so these indices must match the order in which the search
        ' handlers add cells.
        For i As Integer = 0 To dtgridpag.RowCount - 1 Step 1
            If dtgridpag.Item(12, i).Value = True Then
                tot_ent_sald += dtgridpag.Item(8, i).Value
                tot_usc_sald += dtgridpag.Item(9, i).Value
            Else
                tot_ent_dasald += dtgridpag.Item(8, i).Value
                tot_usc_dasald += dtgridpag.Item(9, i).Value
            End If
        Next
        ' N2 shows two decimals with group separators in the current culture. The print handler
        ' later parses these boxes back with the same culture.
        txttotsaldent.Text = tot_ent_sald.ToString("N2")
        txttotsalusc.Text = tot_usc_sald.ToString("N2")
        txttotdasaldent.Text = tot_ent_dasald.ToString("N2")
        txttotdasalusc.Text = tot_usc_dasald.ToString("N2")
    End Sub

    Private Sub view_lista_scadenziario_pagamenti_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The font size comes from the user setting dimensione_font, and the font family set on
        ' the form is kept.
        Me.Font = New System.Drawing.Font(Me.Font.FontFamily, Global.qualera.My.MySettings.Default.dimensione_font)
        ' The default period and the combo filling happen only before any search has run. After
        ' that, avvio_lista_pagamenti stays True and the boxes keep whatever they hold.
        If avvio_lista_pagamenti = False Then
            Dim cerca_data_fine As New DateTime
            cerca_data_fine = DateTime.Now
            cerca_data_fine = cerca_data_fine.AddMonths(1)
            ' DateSerial with day 0 rolls back to the last day of the previous month. Moving one
            ' month ahead and then taking day 0 therefore gives the last day of the current month:
            ' from the 15th of a 30-day month, the result is the 30th of that same month.
            cerca_data_fine = DateSerial(cerca_data_fine.Year, cerca_data_fine.Month, 0)
            ' The start is day 01 of the current month, built as text with the month and year
            ' unpadded.
            txtdal.Text = "01/" & System.DateTime.Now.Month & "/" & System.DateTime.Now.Year
            txtal.Text = cerca_data_fine

            ' Each loader puts a blank first entry with value 0 into its combo, so committing that
            ' entry stores 0 in the filter.
            carica_banche()
            carica_tipo_documenti()
            carica_tipi_pagamenti()
        End If
        ' This runs after the loaders, so the filter in force comes from infpag_generale and not
        ' from the resets the loaders made on the previous object.
        inf_pag = infpag_generale
    End Sub

    ''' <summary>
    ''' Searches all due dates in the period, settled or not, by passing voci.tutti. LinkLabel2 and
    ''' LinkLabel3 repeat the same steps with voci.saldati and voci.da_saldare, so any change to row
    ''' building or column order has to be made in all three.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Records that a search has run, so later loads keep the current period and leave the
        ' combos as they are.
        avvio_lista_pagamenti = True
        ' Empties the settled-net box, because only totale_saldato refills it and the new rows may
        ' differ.
        TextBox1.Text = ""
        Me.Cursor = Cursors.WaitCursor
        ' DoEvents lets the wait cursor appear before the blocking database call.
        My.Application.DoEvents()
        Dim elenco_lista As New List(Of tabella_riepilogo_scadenza_pagamenti_documenti)

        inf_pag.lettera_documento = txtlettera.Text
        ' A blank or non-numeric document number is stored as 0 instead of raising on conversion.
        If IsNumeric(txtndc.Text) Then
            inf_pag.numero_documento = txtndc.Text
        Else
            inf_pag.numero_documento = 0
        End If
        inf_pag.solo_entrate = chkentrate.Checked
        inf_pag.solo_uscite = chkuscite.Checked
        inf_pag.assegno_numero = txtnmass.Text
        inf_pag.cerca_per_data_incasso = chkincasso.Checked
        inf_pag.modalita_pagamento = cmbmodpag.Text
        Dim manager_riepcilogo_scadenza_pagamento_documenti As New manager_tabella_riepilogo_scadenza_pagamento_documenti(stringa_di_connesione)

        ' This is True only when neither "only income" nor "only expense" is ticked; ticking
        ' either one passes False.
        Dim cerca__entrate_uscite_anche_saldati As Boolean
        If chkentrate.Checked = False And chkuscite.Checked = False Then
            cerca__entrate_uscite_anche_saldati = True
        Else
            cerca__entrate_uscite_anche_saldati = False
        End If

        ' The period goes to elenco_record as the raw text of the two date boxes, together with
        ' the filled filter.
        elenco_lista = manager_riepcilogo_scadenza_pagamento_documenti.elenco_record(txtdal.Text, txtal.Text, inf_pag, manager_tabella_riepilogo_scadenza_pagamento_documenti.voci.tutti, cerca__entrate_uscite_anche_saldati)

        ' With CheckBox1 ticked the grid is not cleared, so new results are appended after the
        ' rows already shown and the totals cover both sets.
        If CheckBox1.Checked = False Then
            dtgridpag.Rows.Clear()
        End If

        ' When the result is Nothing, the grid stays as it is after the optional clear, and the
        ' totals below are still recomputed.
        If Not IsNothing(elenco_lista) Then

            For i As Integer = 0 To elenco_lista.Count - 1 Step 1
                Dim ndoc, descrizione As String
                Dim tot_da_pagare As Double = 0D
                ' A row tied to a document (fk_testata above 0) gets a description built from the
                ' document type, the number with its optional letter, the date and the positions;
                ' other rows keep their own causale. Both kinds then get the payment type and the
                ' mode appended on new lines. Example: number 12 with letter B gives "12/B".
                If elenco_lista(i).fk_testata > 0 Then
                    descrizione = elenco_lista(i).dstipodoc
                    If elenco_lista(i).lettera_documento <> "" Then
                        ndoc = elenco_lista(i).numero_documento & "/" & elenco_lista(i).lettera_documento
                    Else
                        ndoc = elenco_lista(i).numero_documento
                    End If
                    descrizione = descrizione & " N°. " & ndoc & " del " & elenco_lista(i).data_documento
                    If elenco_lista(i).posizione <> "" Then descrizione = descrizione & " - Posizioni n. " & elenco_lista(i).posizione
                    If elenco_lista(i).descrizione_tipo_pagamento <> "" Then descrizione = descrizione & vbNewLine & "Tipo pagamento: " & elenco_lista(i).descrizione_tipo_pagamento
                    If elenco_lista(i).modalita_pagamento <> "" Then descrizione = descrizione & vbNewLine & "Modalità: " & elenco_lista(i).modalita_pagamento
                    ' The built text is written back into the list item so that it fills column 5
                    ' of the grid.
                    elenco_lista(i).causale_pagamento = descrizione
                Else
                    Dim causale_e_rata As String = elenco_lista(i).causale_pagamento
                    If elenco_lista(i).descrizione_tipo_pagamento <> "" Then causale_e_rata = causale_e_rata & vbNewLine & "Tipo pagamento: " & elenco_lista(i).descrizione_tipo_pagamento
                    If elenco_lista(i).modalita_pagamento <> "" Then causale_e_rata = causale_e_rata & vbNewLine & "Modalità: " & elenco_lista(i).modalita_pagamento
                    elenco_lista(i).causale_pagamento = causale_e_rata

                End If
                ' The remaining amount is the nonzero side minus the down payment: income 500 with
                ' acconto 200 leaves 300. If both sides are nonzero, the expense branch runs last
                ' and wins; if both are zero, the amount stays 0.
                If elenco_lista(i).entrate > 0D Or elenco_lista(i).entrate < 0D Then
                    tot_da_pagare = elenco_lista(i).entrate - elenco_lista(i).acconto
                End If
                If elenco_lista(i).uscite > 0D Or elenco_lista(i).uscite < 0D Then
                    tot_da_pagare = elenco_lista(i).uscite - elenco_lista(i).acconto
                End If
                Dim dtsc As String
                Dim dtic As String
                ' Dates are shown as dd/MM/yy text, and anything IsDate rejects is shown blank.
                If IsDate(elenco_lista(i).scadenza) Then
                    Dim data As Date = elenco_lista(i).scadenza
                    dtsc = data.ToString("dd/MM/yy")
                Else
                    dtsc = ""
                End If
                If IsDate(elenco_lista(i).data_incasso) Then
                    Dim data_i As Date = elenco_lista(i).data_incasso
                    dtic = data_i.ToString("dd/MM/yy")
                Else
                    dtic = ""
                End If
                ' The argument order fixes the column indices used everywhere else: 0 id, 1 due
                ' date, 2 collection date, 3 bank, 4 subject, 5 description, 6 note, 7 payment
                ' type, 8 income, 9 expense, 10 down payment, 11 remaining, 12 settled, 13 year,
                ' 14 document id, 15 and 16 real income and expense, 17 subject id, 18 resource.
                dtgridpag.Rows.Add(elenco_lista(i).id_riepilogo_scadenza, dtsc, dtic, elenco_lista(i).descrizione_banca, elenco_lista(i).soggetto, elenco_lista(i).causale_pagamento, elenco_lista(i).annotazione, elenco_lista(i).descrizione_tipo_pagamento, elenco_lista(i).entrate, elenco_lista(i).uscite, elenco_lista(i).acconto, tot_da_pagare, elenco_lista(i).saldata, elenco_lista(i).anno, elenco_lista(i).fk_testata, elenco_lista(i).entrate_reali, elenco_lista(i).uscite_reali, elenco_lista(i).fk_soggetto, elenco_lista(i).risorsa)

            Next
        End If
        ' Both totals are computed from the grid contents, not from the list, so rows kept by
        ' CheckBox1 count as well.
        totale()
        totale_saldato_da_saldare_entrate_uscite()
        Me.Cursor = Cursors.Default
        ' Clearing the selection means no row looks chosen until the user picks one.
        dtgridpag.ClearSelection()
    End Sub
    ''' <summary>
    ''' Same search as LinkLabel1, but it asks for settled entries only.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        avvio_lista_pagamenti = True
        TextBox1.Text = ""
        Me.Cursor = Cursors.WaitCursor
        My.Application.DoEvents()
        Dim elenco_lista As New List(Of tabella_riepilogo_scadenza_pagamenti_documenti)
        inf_pag.lettera_documento = txtlettera.Text
        If IsNumeric(txtndc.Text) Then
            inf_pag.numero_documento = txtndc.Text
        Else
            inf_pag.numero_documento = 0
        End If
        inf_pag.solo_entrate = chkentrate.Checked
        inf_pag.solo_uscite = chkuscite.Checked
        inf_pag.assegno_numero = txtnmass.Text
        inf_pag.cerca_per_data_incasso = chkincasso.Checked
        inf_pag.modalita_pagamento = cmbmodpag.Text
        Dim cerca__entrate_uscite_anche_saldati As Boolean
        If chkentrate.Checked = False And chkuscite.Checked = False Then
            cerca__entrate_uscite_anche_saldati = True
        Else
            cerca__entrate_uscite_anche_saldati = False
        End If
        Dim manager_riepcilogo_scadenza_pagamento_documenti As New manager_tabella_riepilogo_scadenza_pagamento_documenti(stringa_di_connesione)
        ' voci.saldati is the only difference in the request from LinkLabel1.
        elenco_lista = manager_riepcilogo_scadenza_pagamento_documenti.elenco_record(txtdal.Text, txtal.Text, inf_pag, manager_tabella_riepilogo_scadenza_pagamento_documenti.voci.saldati, cerca__entrate_uscite_anche_saldati)

        If CheckBox1.Checked = False Then
            dtgridpag.Rows.Clear()
        End If
        If Not IsNothing(elenco_lista) Then
            For i As Integer = 0 To elenco_lista.Count - 1 Step 1

                Dim ndoc, descrizione As String
                Dim tot_da_pagare As Double = 0D
                If elenco_lista(i).fk_testata > 0 Then
                    descrizione = elenco_lista(i).dstipodoc
                    If elenco_lista(i).lettera_documento <> "" Then
                        ndoc = elenco_lista(i).numero_documento & "/" & elenco_lista(i).lettera_documento
                    Else
                        ndoc = elenco_lista(i).numero_documento
                    End If
                    descrizione = descrizione & " N°. " & ndoc & " del " & elenco_lista(i).data_documento
                    If elenco_lista(i).posizione <> "" Then descrizione = descrizione & " - Posizioni n. " & elenco_lista(i).posizione
                    elenco_lista(i).causale_pagamento = descrizione
                    If elenco_lista(i).descrizione_tipo_pagamento <> "" Then descrizione = descrizione & vbNewLine & "Tipo pagamento: " & elenco_lista(i).descrizione_tipo_pagamento
                    If elenco_lista(i).modalita_pagamento <> "" Then descrizione = descrizione & vbNewLine & "Modalità: " & elenco_lista(i).modalita_pagamento
                    elenco_lista(i).causale_pagamento = descrizione
                Else
                    Dim causale_e_rata As String = elenco_lista(i).causale_pagamento
                    If elenco_lista(i).descrizione_tipo_pagamento <> "" Then causale_e_rata = causale_e_rata & vbNewLine & "Tipo pagamento: " & elenco_lista(i).descrizione_tipo_pagamento
                    If elenco_lista(i).modalita_pagamento <> "" Then causale_e_rata = causale_e_rata & vbNewLine & "Modalità: " & elenco_lista(i).modalita_pagamento
                    elenco_lista(i).causale_pagamento = causale_e_rata

                End If
                If elenco_lista(i).entrate > 0D Or elenco_lista(i).entrate < 0D Then
                    tot_da_pagare = elenco_lista(i).entrate - elenco_lista(i).acconto
                End If
                If elenco_lista(i).uscite > 0D Or elenco_lista(i).uscite < 0D Then
                    tot_da_pagare = elenco_lista(i).uscite - elenco_lista(i).acconto
                End If
                Dim dtsc As String
                Dim dtic As String
                If IsDate(elenco_lista(i).scadenza) Then
                    Dim data As Date = elenco_lista(i).scadenza
                    dtsc = data.ToString("dd/MM/yy")
                Else
                    dtsc = ""
                End If
                If IsDate(elenco_lista(i).data_incasso) Then
                    Dim data_i As Date = elenco_lista(i).data_incasso
                    dtic = data_i.ToString("dd/MM/yy")
                Else
                    dtic = ""
                End If
                ' Uses the same column order as LinkLabel1, which the edit and print handlers
                ' depend on.
                dtgridpag.Rows.Add(elenco_lista(i).id_riepilogo_scadenza, dtsc, dtic, elenco_lista(i).descrizione_banca, elenco_lista(i).soggetto, elenco_lista(i).causale_pagamento, elenco_lista(i).annotazione, elenco_lista(i).descrizione_tipo_pagamento, elenco_lista(i).entrate, elenco_lista(i).uscite, elenco_lista(i).acconto, tot_da_pagare, elenco_lista(i).saldata, elenco_lista(i).anno, elenco_lista(i).fk_testata, elenco_lista(i).entrate_reali, elenco_lista(i).uscite_reali, elenco_lista(i).fk_soggetto, elenco_lista(i).risorsa)

            Next
        End If
        totale()
        totale_saldato_da_saldare_entrate_uscite()
        Me.Cursor = Cursors.Default
        dtgridpag.ClearSelection()
    End Sub
    ''' <summary>
    ''' Same search as LinkLabel1, but for entries still to settle. The filter fields are copied in
    ''' a different order, which does not change the request because all of them are set before
    ''' elenco_record runs.
    ''' </summary>
    Private Sub LinkLabel3_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        avvio_lista_pagamenti = True
        TextBox1.Text = ""
        Me.Cursor = Cursors.WaitCursor
        My.Application.DoEvents()
        Dim elenco_lista As New List(Of tabella_riepilogo_scadenza_pagamenti_documenti)
        inf_pag.solo_entrate = chkentrate.Checked
        inf_pag.solo_uscite = chkuscite.Checked
        inf_pag.assegno_numero = txtnmass.Text
        inf_pag.lettera_documento = txtlettera.Text
        inf_pag.cerca_per_data_incasso = chkincasso.Checked
        inf_pag.modalita_pagamento = cmbmodpag.Text
        If IsNumeric(txtndc.Text) Then
            inf_pag.numero_documento = txtndc.Text
        Else
            inf_pag.numero_documento = 0
        End If
        Dim cerca__entrate_uscite_anche_saldati As Boolean
        If chkentrate.Checked = False And chkuscite.Checked = False Then
            cerca__entrate_uscite_anche_saldati = True
        Else
            cerca__entrate_uscite_anche_saldati = False
        End If
        Dim manager_riepcilogo_scadenza_pagamento_documenti As New manager_tabella_riepilogo_scadenza_pagamento_documenti(stringa_di_connesione)
        ' voci.da_saldare selects the open entries.
        elenco_lista = manager_riepcilogo_scadenza_pagamento_documenti.elenco_record(txtdal.Text, txtal.Text, inf_pag, manager_tabella_riepilogo_scadenza_pagamento_documenti.voci.da_saldare, cerca__entrate_uscite_anche_saldati)

        If CheckBox1.Checked = False Then
            dtgridpag.Rows.Clear()
        End If
        If Not IsNothing(elenco_lista) Then
            For i As Integer = 0 To elenco_lista.Count - 1 Step 1

                Dim ndoc, descrizione As String
                Dim tot_da_pagare As Double = 0D
                If elenco_lista(i).fk_testata > 0 Then
                    descrizione = elenco_lista(i).dstipodoc
                    If elenco_lista(i).lettera_documento <> "" Then
                        ndoc = elenco_lista(i).numero_documento & "/" & elenco_lista(i).lettera_documento
                    Else
                        ndoc = elenco_lista(i).numero_documento
                    End If

                    descrizione = descrizione & " N°. " & ndoc & " del " & elenco_lista(i).data_documento
                    ' Here the positions follow after two spaces with no dash, unlike in the other
                    ' two searches.
                    If elenco_lista(i).posizione <> "" Then descrizione = descrizione & "  Posizioni n. " & elenco_lista(i).posizione
                    elenco_lista(i).causale_pagamento = descrizione
                    If elenco_lista(i).descrizione_tipo_pagamento <> "" Then descrizione = descrizione & vbNewLine & "Tipo pagamento: " & elenco_lista(i).descrizione_tipo_pagamento
                    If elenco_lista(i).modalita_pagamento <> "" Then descrizione = descrizione & vbNewLine & "Modalità: " & elenco_lista(i).modalita_pagamento
                    elenco_lista(i).causale_pagamento = descrizione
                Else
                    Dim causale_e_rata As String = elenco_lista(i).causale_pagamento
                    If elenco_lista(i).descrizione_tipo_pagamento <> "" Then causale_e_rata = causale_e_rata & vbNewLine & "Tipo pagamento: " & elenco_lista(i).descrizione_tipo_pagamento
                    If elenco_lista(i).modalita_pagamento <> "" Then causale_e_rata = causale_e_rata & vbNewLine & "Modalità: " & elenco_lista(i).modalita_pagamento
                    elenco_lista(i).causale_pagamento = causale_e_rata

                End If
                If elenco_lista(i).entrate > 0D Or elenco_lista(i).entrate < 0D Then
                    tot_da_pagare = elenco_lista(i).entrate - elenco_lista(i).acconto
                End If
                If elenco_lista(i).uscite > 0D Or elenco_lista(i).uscite < 0D Then
                    tot_da_pagare = elenco_lista(i).uscite - elenco_lista(i).acconto
                End If
                Dim dtsc As String
                Dim dtic As String
                If IsDate(elenco_lista(i).scadenza) Then
                    Dim data As Date = elenco_lista(i).scadenza
                    dtsc = data.ToString("dd/MM/yy")
                Else
                    dtsc = ""
                End If
                If IsDate(elenco_lista(i).data_incasso) Then
                    Dim data_i As Date = elenco_lista(i).data_incasso
                    dtic = data_i.ToString("dd/MM/yy")
                Else
                    dtic = ""
                End If
                dtgridpag.Rows.Add(elenco_lista(i).id_riepilogo_scadenza, dtsc, dtic, elenco_lista(i).descrizione_banca, elenco_lista(i).soggetto, elenco_lista(i).causale_pagamento, elenco_lista(i).annotazione, elenco_lista(i).descrizione_tipo_pagamento, elenco_lista(i).entrate, elenco_lista(i).uscite, elenco_lista(i).acconto, tot_da_pagare, elenco_lista(i).saldata, elenco_lista(i).anno, elenco_lista(i).fk_testata, elenco_lista(i).entrate_reali, elenco_lista(i).uscite_reali, elenco_lista(i).fk_soggetto, elenco_lista(i).risorsa)

            Next
        End If
        totale()
        totale_saldato_da_saldare_entrate_uscite()
        Me.Cursor = Cursors.Default
        dtgridpag.ClearSelection()
    End Sub
    ''' <summary>
    ''' Computes the net of settled rows only and writes it to TextBox1. Positive income is added
    ''' and positive expense is subtracted, so zero or negative amounts are skipped. Example:
    ''' settled rows with income 300 and expense 120 give 180.
    ''' </summary>
    Private Sub totale_saldato()
        Dim tote As Double
        ' Validate commits a pending checkbox edit, so column 12 reflects the latest click before
        ' it is read.
        Me.Validate()
        TextBox1.Text = ""
        For i As Integer = 0 To dtgridpag.RowCount - 1 Step 1
            If dtgridpag.Item(12, i).Value = True Then
                If dtgridpag.Item(8, i).Value > 0 Then
                    tote += dtgridpag.Item(8, i).Value
                End If
                If dtgridpag.Item(9, i).Value > 0 Then
                    tote -= dtgridpag.Item(9, i).Value
                End If
            End If
        Next

        TextBox1.Text = tote.ToString("N2")
    End Sub

    ''' <summary>
    ''' Sums income, expense and down payment over every grid row, settled or not, and shows income
    ''' minus expense in txttots: income 1000 and expense 400 give 600. Unlike totale_saldato,
    ''' negative amounts are summed too.
    ''' </summary>
    Private Sub totale()
        Dim tote As Double
        Dim toteu As Double
        Dim totep As Double
        Dim ritorno As Double
        For i As Integer = 0 To dtgridpag.RowCount - 1 Step 1
            tote += dtgridpag.Item(8, i).Value
            toteu += dtgridpag.Item(9, i).Value
            totep += dtgridpag.Item(10, i).Value
        Next

        txttote.Text = tote.ToString("N2")
        txttotu.Text = toteu.ToString("N2")
        txttotp.Text = totep.ToString("N2")
        ritorno = tote - toteu
        txttots.Text = ritorno.ToString("N2")
    End Sub
    Private Sub dtgridpag_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgridpag.CellClick
        If e.ColumnIndex = 2 Then
            'se clicco sulla colonna della data incasso
        End If
    End Sub

    ''' <summary>
    ''' When the form is opened with ShowDialog, setting DialogResult to OK closes it with that
    ''' result.
    ''' </summary>
    Private Sub dtgridpag_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgridpag.CellDoubleClick
        Me.DialogResult = DialogResult.OK
    End Sub
    ''' <summary>
    ''' Fills cmbbanca with anonymous items that hold descrizione_banca for display and value for
    ''' the bank id, placed after a blank entry, and resets the bank filter to 0. Any exception
    ''' leaves the combo empty.
    ''' </summary>
    Private Sub carica_banche()
        Try
            inf_pag.fkbanca = 0
            cmbbanca.Items.Clear()
            Dim manager_tabella_banca As New manager_tabella_banca(stringa_di_connesione)
            Dim oggetto_banche As New List(Of tabella_banche)
            If Not IsNothing(manager_tabella_banca) Then
                oggetto_banche = manager_tabella_banca.elenco_record

                cmbbanca.DisplayMember = "descrizione_banca"

                ' The blank entry lets the user commit 0 back into fkbanca.
                cmbbanca.Items.Add(New With {.descrizione_banca = "", .value = 0})

                For i As Integer = 0 To oggetto_banche.Count - 1
                    cmbbanca.Items.Add(New With {.descrizione_banca = oggetto_banche(i).descrizione_banca, .value = oggetto_banche(i).id_banca})
                Next
            Else
                'se vuoto
            End If
        Catch ex As Exception
            cmbbanca.Items.Clear()
        End Try
    End Sub


    ''' <summary>
    ''' Writes one edited cell back to its record, keyed by the id in column 0 and the year in
    ''' column 13. Only columns 2, 10 and 12 are handled; edits to any other column stay in the grid
    ''' only.
    ''' </summary>
    Private Sub dtgridpag_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgridpag.CellEndEdit
        If e.ColumnIndex = 2 Then

            Dim inf As New tabella_riepilogo_scadenza_pagamenti_documenti
            Dim manager As New manager_tabella_riepilogo_scadenza_pagamento_documenti(stringa_di_connesione)
            inf.id_riepilogo_scadenza = dtgridpag.Item(0, e.RowIndex).Value
            inf.anno = dtgridpag.Item(13, e.RowIndex).Value
            ' The cell value is assigned as it stands, so whatever was typed into the collection
            ' date column goes straight into data_incasso.
            inf.data_incasso = dtgridpag.Item(2, e.RowIndex).Value
            manager.aggiornamento_record_data_incasso(inf)

        End If
        If e.ColumnIndex = 12 Then
            Dim inf As New tabella_riepilogo_scadenza_pagamenti_documenti
            Dim manager As New manager_tabella_riepilogo_scadenza_pagamento_documenti(stringa_di_connesione)
            inf.id_riepilogo_scadenza = dtgridpag.Item(0, e.RowIndex).Value
            inf.anno = dtgridpag.Item(13, e.RowIndex).Value
            ' Reloads the full record so that aggiornamento_record writes every other field back
            ' as stored; only saldata, and possibly acconto, come from the grid.
            inf = manager.dettagli_record(inf)

            ' The flag is taken from the cell just edited and overrides the value that was loaded.
            inf.saldata = dtgridpag.Item(12, e.RowIndex).Value
            ' Ticking settled sets the down payment to the full positive amount and zeroes the
            ' remaining column: income 500 gives acconto 500 and remaining 0. Unticking leaves
            ' acconto as it was.
            If inf.saldata = True Then
                If inf.entrate > 0D Then
                    inf.acconto = inf.entrate
                    dtgridpag.Item(10, e.RowIndex).Value = inf.entrate
                    dtgridpag.Item(11, e.RowIndex).Value = 0D
                End If
                If inf.uscite > 0D Then
                    inf.acconto = inf.uscite
                    dtgridpag.Item(10, e.RowIndex).Value = inf.uscite
                    dtgridpag.Item(11, e.RowIndex).Value = 0D
                End If

            End If

            ' The record is saved whether the flag was ticked or cleared.
            manager.aggiornamento_record(inf)
            ' A row linked to a document also updates the amount due in that document's header.
            If inf.fk_testata <> 0 Then
                manager.aggiornamento_totale_dovuto_in_testata_documenti(inf)
            End If
            ' Both total functions run, so the settled and to-settle boxes follow the new flag.
            totale()
            totale_saldato_da_saldare_entrate_uscite()
        End If

        If e.ColumnIndex = 10 Then
            Dim inf As New tabella_riepilogo_scadenza_pagamenti_documenti
            Dim manager As New manager_tabella_riepilogo_scadenza_pagamento_documenti(stringa_di_connesione)
            inf.id_riepilogo_scadenza = dtgridpag.Item(0, e.RowIndex).Value
            inf.anno = dtgridpag.Item(13, e.RowIndex).Value
            inf = manager.dettagli_record(inf)
            ' A non-numeric down payment is neither saved nor used to recompute the remaining
            ' amount.
            If IsNumeric(dtgridpag.Item(10, e.RowIndex).Value) Then
                inf.acconto = dtgridpag.Item(10, e.RowIndex).Value

                manager.aggiornamento_record(inf)
                ' The remaining amount is recomputed from the positive side: income 500 with
                ' acconto 150 gives 350. If both sides are positive, the expense result wins
                ' because it runs last.
                If dtgridpag.Item(8, e.RowIndex).Value > 0 Then
                    dtgridpag.Item(11, e.RowIndex).Value = dtgridpag.Item(8, e.RowIndex).Value - dtgridpag.Item(10, e.RowIndex).Value
                End If
                If dtgridpag.Item(9, e.RowIndex).Value > 0 Then
                    dtgridpag.Item(11, e.RowIndex).Value = dtgridpag.Item(9, e.RowIndex).Value - dtgridpag.Item(10, e.RowIndex).Value
                End If
                ' Only the settled net and the overall totals are refreshed here; the split boxes
                ' filled by totale_saldato_da_saldare_entrate_uscite keep their earlier values.
                totale_saldato()
                totale()
            End If
        End If

    End Sub

    Private Sub LinkLabel4_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
    End Sub

    ''' <summary>
    ''' Opens the subject list as a dialog. On OK, the id in column 0 of its current row is looked
    ''' up, stored as the subject filter, and its name is shown in cmbsoggetti. Any exception is
    ''' swallowed without a message.
    ''' </summary>
    Private Sub btncercasoggetto_Click(sender As System.Object, e As System.EventArgs) Handles btncercasoggetto.Click
        Try
            Dim lista_anag As New view_lista_anagrafica
            Dim inf As New tabella_anagrafica
            Dim manager As New manager_tabella_anagrafica(stringa_di_connesione)
            If lista_anag.ShowDialog = DialogResult.OK Then
                inf.id_anagrafica = lista_anag.dtgrid.Item(0, lista_anag.dtgrid.CurrentCell.RowIndex).Value
                inf = manager.dettagli_record(inf)
                inf_pag.fk_soggetto = inf.id_anagrafica
                cmbsoggetti.Text = inf.denominazione
                lista_anag.Close()
            End If
            lista_anag.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click

    End Sub

    ''' <summary>
    ''' Clears the subject filter back to 0 and empties its display.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        inf_pag.fk_soggetto = 0
        cmbsoggetti.Text = ""
    End Sub

    ''' <summary>
    ''' Enter accepts the form in the same way as a double-click. Marking the key handled keeps the
    ''' grid from also moving to the next row.
    ''' </summary>
    Private Sub dtgridpag_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtgridpag.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    ''' <summary>
    ''' Reacts to content clicks in three columns. The subject column opens the subject card
    ''' non-modally for the id in column 17. The description column opens the linked document after
    ''' a confirmation, using columns 14 and 13. The settled column refreshes the settled net.
    ''' </summary>
    Private Sub dtgridpag_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgridpag.CellContentClick
        If e.ColumnIndex = 4 Then
            ' A row without a subject id, or with 0, opens nothing.
            If IsNumeric(dtgridpag(17, e.RowIndex).Value) Then
                If dtgridpag(17, e.RowIndex).Value > 0 Then
                    Dim viewanag As New view_anagrafica
                    viewanag.id_anagrafica = dtgridpag(17, e.RowIndex).Value
                    viewanag.Show()

                End If
            End If
        End If
        If e.ColumnIndex = 5 Then
            If IsNumeric(dtgridpag(14, e.RowIndex).Value) Then

                If dtgridpag(14, e.RowIndex).Value > 0 Then

                    Dim risposta As Integer
                    risposta = MsgBox("Sei sicuro di voler visualizzare il documento", MsgBoxStyle.YesNo, "DrateZo")
                    If risposta = vbYes Then
                        ' The document view receives the document id, its year and False. It runs
                        ' modally, so it is disposed as soon as it closes.
                        Dim viewdettust As New view_dettagli_testata_documento(dtgridpag(14, e.RowIndex).Value, dtgridpag(13, e.RowIndex).Value, False)
                        viewdettust.Name = "frmdocumenti"
                        viewdettust.ShowDialog()
                        viewdettust.Dispose()
                    End If
                End If
            End If
        End If
        If e.ColumnIndex = 12 Then

            ' The recompute happens only when the current cell belongs to the salda column and
            ' holds its TrueValue.
            Dim ht = TryCast(dtgridpag.CurrentCell, DataGridViewCheckBoxCell)
            If (ht.Value = ht.TrueValue) And ht.OwningColumn.Name.Equals(salda.Name) Then
                Me.Validate()
                totale_saldato()
            End If
        End If
    End Sub

    Private Sub cmbbanca_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbbanca.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' SelectionChangeCommitted fires only for user choices, so filling the combo does not touch
    ''' fkbanca. The value member is read late-bound from the anonymous item.
    ''' </summary>
    Private Sub cmbbanca_SelectionChangeCommitted(sender As Object, e As System.EventArgs) Handles cmbbanca.SelectionChangeCommitted
        inf_pag.fkbanca = cmbbanca.SelectedItem.value
    End Sub

    ''' <summary>
    ''' Works as a one-shot: it recomputes the settled net and then disables itself until something
    ''' enables it again.
    ''' </summary>
    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        totale_saldato()
        Timer1.Enabled = False
    End Sub

    ''' <summary>
    ''' Releasing the mouse over the settled column recomputes the settled net.
    ''' </summary>
    Private Sub dtgridpag_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dtgridpag.CellMouseUp
        If e.ColumnIndex = 12 Then
            totale_saldato()
        End If
    End Sub

    ''' <summary>
    ''' Sets one collection date, picked in view_calendario after a yes/no confirmation, on every
    ''' ticked row.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Try
            Dim calendario As New view_calendario
            Dim risposta As Integer
            risposta = MsgBox("Sei sicuro di voler eseguire questa operazione?", MsgBoxStyle.YesNo, "DrateZo")
            If risposta = vbNo Then
                Exit Sub
            End If
            If calendario.ShowDialog = DialogResult.OK Then
                For i As Integer = 0 To dtgridpag.RowCount - 1 Step 1
                    ' Each ticked row is saved on its own. A cell changes only when its update
                    ' reports success. If an error is raised partway, the rows already saved stay
                    ' saved, and the rest are skipped and the error is shown.
                    If dtgridpag.Item(12, i).Value = True Then
                        Dim inf As New tabella_riepilogo_scadenza_pagamenti_documenti
                        inf.id_riepilogo_scadenza = dtgridpag.Item(0, i).Value
                        inf.anno = dtgridpag.Item(13, i).Value
                        ' The date chosen in the calendar goes into the record and, only on
                        ' success, into column 2.
                        inf.data_incasso = calendario.dataselezionata
                        Dim manager As New manager_tabella_riepilogo_scadenza_pagamento_documenti(stringa_di_connesione)
                        If manager.aggiornamento_record_data_incasso(inf) Then
                            dtgridpag.Item(2, i).Value = calendario.dataselezionata
                        End If
                    End If
                Next
            End If
            calendario.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Prints every grid row together with a summary read from the total boxes, so the printed
    ''' totals are the ones last computed on screen.
    ''' </summary>
    Private Sub TuttiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TuttiToolStripMenuItem.Click
        Me.Validate()
        Dim elenco_lista As New List(Of tabella_riepilogo_scadenza_pagamenti_documenti)
        For i As Integer = 0 To dtgridpag.RowCount - 1 Step 1
            Dim inf As New tabella_riepilogo_scadenza_pagamenti_documenti
            inf.id_riepilogo_scadenza = dtgridpag.Item(0, i).Value
            ' The due and collection dates are taken from the grid text, in the dd/MM/yy form
            ' written at load.
            inf.scadenza = dtgridpag.Item(1, i).Value
            inf.data_incasso = dtgridpag.Item(2, i).Value
            inf.soggetto = dtgridpag.Item(4, i).Value
            inf.causale_pagamento = dtgridpag.Item(5, i).Value
            inf.annotazione = dtgridpag.Item(6, i).Value
            inf.entrate = dtgridpag.Item(8, i).Value
            inf.uscite = dtgridpag.Item(9, i).Value
            inf.saldata = dtgridpag.Item(12, i).Value
            inf.descrizione_banca = dtgridpag.Item(3, i).Value
            inf.risorsa = dtgridpag.Item(18, i).Value
            elenco_lista.Add(inf)
            inf = Nothing


        Next
        If elenco_lista.Count > 0 Then
            Dim entratep, uscitep, entratea, uscitea As Double
            ' A non-numeric balance box is set to 0, so the conversion used in the summary does
            ' not raise.
            If Not IsNumeric(txttots.Text) Then
                txttots.Text = 0
            End If
            If IsNumeric(txttotsaldent.Text) Then
                entratep = Convert.ToDouble(txttotsaldent.Text)
            Else
                entratep = 0D
            End If
            If IsNumeric(txttotdasaldent.Text) Then
                entratea = Convert.ToDouble(txttotdasaldent.Text)
            Else
                entratea = 0D
            End If
            If IsNumeric(txttotsalusc.Text) Then
                uscitep = Convert.ToDouble(txttotsalusc.Text)
            Else
                uscitep = 0D
            End If
            If IsNumeric(txttotdasalusc.Text) Then
                uscitea = Convert.ToDouble(txttotdasalusc.Text)
            Else
                uscitea = 0D
            End If
            Dim data1, data2 As New System.DateTime
            ' CDate parses the period boxes with the current culture.
            data1 = CDate(txtdal.Text)
            data2 = CDate(txtal.Text)
            ' nmese holds the month only when the start and end share both month and year, which
            ' gives a title such as "Prima nota N° 3 Dal … al …". A period spanning several months
            ' gets 0 and the plain title.
            Dim nmese As Integer
            'se il mese è uguale alora è un mese solo
            If data1.Month = data2.Month And data1.Year = data2.Year Then
                nmese = data1.Month
            Else
                nmese = 0
            End If
            Dim titolo_periodo As String
            If nmese > 0 Then
                titolo_periodo = "Prima nota N° " & nmese & " Dal " & txtdal.Text & " al " & txtal.Text
            Else
                titolo_periodo = "Dal " & txtdal.Text & " al " & txtal.Text
            End If
            ' The summary has the balance first, then settled and to-settle income, then settled
            ' and to-settle expense, each on its own line.
            Dim stringa_ritorno As String = "Saldo: " & Convert.ToDouble(txttots.Text) & vbNewLine & "Totale Entrate Saldate: " & entratep.ToString("N2") & vbNewLine & "Totale Entrate da Saldare: " & entratea.ToString("N2") & vbNewLine & "Totale Uscite Saldate: " & uscitep.ToString("N2") & vbNewLine & "Totale Uscite da Saldare: " & uscitea.ToString("N2")
            ' stampa_pagamenti receives the rows, the summary text and the title.
            stampa_pagamenti(elenco_lista, stringa_ritorno, titolo_periodo)

        End If
    End Sub
    ''' <summary>
    ''' Follows the same pattern as carica_banche for document types: it resets fk_tipodocumento,
    ''' adds a blank entry with value 0, then adds one entry per type. An exception leaves the combo
    ''' empty.
    ''' </summary>
    Private Sub carica_tipo_documenti()
        Try
            inf_pag.fk_tipodocumento = 0
            cmbtipodoc.Items.Clear()
            Dim manager_tabella As New manager_tabella_tipo_documenti(stringa_di_connesione)
            Dim oggetto_elenco As New List(Of tabella_tipo_documenti)

            oggetto_elenco = manager_tabella.elenco_record
            If Not IsNothing(oggetto_elenco) Then

                cmbtipodoc.DisplayMember = "descrizione_documento"
                cmbtipodoc.Items.Add(New With {.descrizione_documento = "", .value = 0})
                For i As Integer = 0 To oggetto_elenco.Count - 1
                    cmbtipodoc.Items.Add(New With {.descrizione_documento = oggetto_elenco(i).descrizione_documento, .value = oggetto_elenco(i).id_tipodocumento})
                Next
            Else
                'se vuoto
            End If

        Catch ex As Exception
            cmbtipodoc.Items.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Prints only the ticked rows. The summary is a single net figure, their income minus expense,
    ''' computed here from the rows instead of being read from the total boxes.
    ''' </summary>
    Private Sub SoloQuelliFleggatiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SoloQuelliFleggatiToolStripMenuItem.Click
        Me.Validate()
        Dim elenco_lista As New List(Of tabella_riepilogo_scadenza_pagamenti_documenti)
        Dim entrate_reali, uscite_reali As Double
        For i As Integer = 0 To dtgridpag.RowCount - 1 Step 1
            If dtgridpag.Item(12, i).Value = True Then
                Dim inf As New tabella_riepilogo_scadenza_pagamenti_documenti
                inf.id_riepilogo_scadenza = dtgridpag.Item(0, i).Value
                inf.scadenza = dtgridpag.Item(1, i).Value
                inf.data_incasso = dtgridpag.Item(2, i).Value
                inf.soggetto = dtgridpag.Item(4, i).Value
                inf.causale_pagamento = dtgridpag.Item(5, i).Value
                inf.annotazione = dtgridpag.Item(6, i).Value
                inf.entrate = dtgridpag.Item(8, i).Value
                inf.uscite = dtgridpag.Item(9, i).Value
                inf.saldata = dtgridpag.Item(12, i).Value
                inf.risorsa = dtgridpag.Item(18, i).Value
                inf.descrizione_banca = dtgridpag.Item(3, i).Value
                ' Example: ticked rows with income 800 and expense 300 give a net of 500.
                entrate_reali = entrate_reali + inf.entrate
                uscite_reali = uscite_reali + inf.uscite


                elenco_lista.Add(inf)
                inf = Nothing
            End If
        Next
        If elenco_lista.Count > 0 Then
            If Not IsNumeric(txttots.Text) Then
                txttots.Text = 0
            End If
            If Not IsNumeric(TextBox1.Text) Then
                TextBox1.Text = 0
            End If
            Dim tot_reale As Double = entrate_reali - uscite_reali
            Dim data1, data2 As New System.DateTime
            data1 = CDate(txtdal.Text)
            data2 = CDate(txtal.Text)
            Dim nmese As Integer
            'se il mese è uguale alora è un mese solo
            If data1.Month = data2.Month And data1.Year = data2.Year Then
                nmese = data1.Month
            Else
                nmese = 0
            End If
            Dim titolo_periodo As String
            If nmese > 0 Then
                titolo_periodo = "Prima nota N° " & nmese & " Dal " & txtdal.Text & " al " & txtal.Text
            Else
                titolo_periodo = "Dal " & txtdal.Text & " al " & txtal.Text
            End If
            ' The net figure is turned into text by the default conversion, without N2 formatting.
            Dim saldo_finale As String = tot_reale
            stampa_pagamenti(elenco_lista, saldo_finale, titolo_periodo)
        End If

    End Sub

    Private Sub cmbtipodoc_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbtipodoc.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Stores the chosen document type id in the filter, and fires only on user choices.
    ''' </summary>
    Private Sub cmbtipodoc_SelectionChangeCommitted(sender As Object, e As System.EventArgs) Handles cmbtipodoc.SelectionChangeCommitted
        inf_pag.fk_tipodocumento = cmbtipodoc.SelectedItem.value
    End Sub

    ''' <summary>
    ''' Assigns one bank, picked in view_nostrebanche, to every ticked row. The bank id comes from
    ''' column 0 and the name from column 1 of the picker's current row. The grid's bank column
    ''' changes only for rows whose update returns True, and an error stops the loop with a message
    ''' while rows already saved stay saved.
    ''' </summary>
    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        Try
            ' Validate commits a pending checkbox edit, so the set of ticked rows is current.
            Me.Validate()
            Dim lista_banca As New view_nostrebanche
            lista_banca.attivadoppoclick = True
            If lista_banca.ShowDialog = DialogResult.OK Then
                For i As Integer = 0 To dtgridpag.RowCount - 1 Step 1
                    If dtgridpag.Item(12, i).Value = True Then
                        Dim inf As New tabella_riepilogo_scadenza_pagamenti_documenti
                        inf.id_riepilogo_scadenza = dtgridpag.Item(0, i).Value
                        inf.anno = dtgridpag.Item(13, i).Value
                        inf.fkbanca = lista_banca.dtgrid.Item(0, lista_banca.dtgrid.CurrentCell.RowIndex).Value
                        Dim manager As New manager_tabella_riepilogo_scadenza_pagamento_documenti(stringa_di_connesione)
                        If manager.aggiornamento_record_banca(inf) Then
                            dtgridpag.Item(3, i).Value = lista_banca.dtgrid.Item(1, lista_banca.dtgrid.CurrentCell.RowIndex).Value
                        End If
                    End If
                Next
            End If
            lista_banca.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the period picker next to the grid. On OK it copies the picker's start and end text
    ''' into the period boxes; errors are ignored.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            Dim srcperiodo As New view_periodo
            ' The picker is placed at the grid's width horizontally and 150 pixels below the top
            ' of the start box.
            srcperiodo.Location = New Point(dtgridpag.Width, txtdal.Top + 150)
            If srcperiodo.ShowDialog = DialogResult.OK Then
                txtdal.Text = srcperiodo.txtdal.Text
                txtal.Text = srcperiodo.txtal.Text
            End If
            srcperiodo.Dispose()
            srcperiodo = Nothing
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Picks a payment causale. The box shows columns 1 and 2 of the chosen row joined by " - ",
    ''' and column 0 becomes the filter id; errors are ignored.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Try
            Dim srcperiodo As New view_causali_pagamenti
            If srcperiodo.ShowDialog = DialogResult.OK Then
                txtcausale.Text = srcperiodo.dtgrid.Item(1, srcperiodo.dtgrid.CurrentCell.RowIndex).Value & " - " & srcperiodo.dtgrid.Item(2, srcperiodo.dtgrid.CurrentCell.RowIndex).Value
                inf_pag.fk_causale_pagamento = srcperiodo.dtgrid.Item(0, srcperiodo.dtgrid.CurrentCell.RowIndex).Value

            End If
            srcperiodo.Close()
            srcperiodo = Nothing
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Clears the causale filter back to 0 and empties its box.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        inf_pag.fk_causale_pagamento = 0
        txtcausale.Text = ""
    End Sub

    ''' <summary>
    ''' Fills the payment types in the same way as the other loaders, but it does not reset
    ''' fk_idtipopagamento, and it shows the error text before emptying the combo.
    ''' </summary>
    Private Sub carica_tipi_pagamenti()
        Try
            cmbtipopag.Items.Clear()
            Dim manager_tabella As New manager_tabella_tipi_pagamenti(stringa_di_connesione)
            Dim oggetto_elenco As New List(Of tabella_tipi_pagamenti)
            oggetto_elenco = manager_tabella.elenco_record
            If Not IsNothing(oggetto_elenco) Then

                cmbtipopag.DisplayMember = "descrizione_pagamento"
                cmbtipopag.Items.Add(New With {.descrizione_pagamento = "", .value = 0})

                For i As Integer = 0 To oggetto_elenco.Count - 1
                    cmbtipopag.Items.Add(New With {.descrizione_pagamento = oggetto_elenco(i).descrizione_pagamento, .value = oggetto_elenco(i).id_pagamento})
                Next
            Else
                'se vuoto
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
            cmbtipopag.Items.Clear()
        End Try
    End Sub

    Private Sub cmbtipopag_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbtipopag.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Stores the chosen payment type id in the filter, and fires only on user choices.
    ''' </summary>
    Private Sub cmbtipopag_SelectionChangeCommitted(sender As Object, e As System.EventArgs) Handles cmbtipopag.SelectionChangeCommitted
        inf_pag.fk_idtipopagamento = cmbtipopag.SelectedItem.value
    End Sub

    ''' <summary>
    ''' Picks a resource: column 0 of the chosen row becomes fkrisorsa and column 1 is shown in
    ''' txtrisorsa. Errors are ignored.
    ''' </summary>
    Private Sub btnrisorsa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnrisorsa.Click
        Try
            Dim srcperiodo As New view_risorsa
            srcperiodo.attivadoppoclick = True
            If srcperiodo.ShowDialog = DialogResult.OK Then
                inf_pag.fkrisorsa = srcperiodo.dtgrid.Item(0, srcperiodo.dtgrid.CurrentCell.RowIndex).Value
                txtrisorsa.Text = srcperiodo.dtgrid.Item(1, srcperiodo.dtgrid.CurrentCell.RowIndex).Value
            End If
            srcperiodo.Close()
            srcperiodo = Nothing
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Clears the resource filter back to 0 and empties its box.
    ''' </summary>
    Private Sub btnannullarisorsa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnannullarisorsa.Click
        inf_pag.fkrisorsa = 0
        txtrisorsa.Text = ""
    End Sub
End Class
