' Event handlers for the document-details form. They import order lines from an external Access
' database into the line grid, print or close the document, fill the destination address, pick an
' attachment file or an annotation, and print missing articles. The handlers share the form's
' state: info_testata (the document header), info_tipodoc (its document type),
' stringa_di_connesione, the anomalie flag, DataGridView1 (document lines) and dtgridpag (payment
' schedule). The print and close handlers follow the same sequence: commit pending edits,
' validate, reconcile payments, recount, then save. After saving, print opens the viewer, while
' close unlocks the document and disposes the form.
Imports ixtelio

Partial Public Class view_dettagli_testata_documento
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads every line of the order whose number is typed in ToolStriptxtriford from the company's
    ''' orders database. It adds one reference row followed by one row per order line, then recounts
    ''' the document.
    ''' </summary>
    Private Sub TXTDaOrdiniToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles TXTDaOrdiniToolStripMenuItem1.Click
        ' Company settings come from the record with id 1; they supply the orders path, the
        ' database kind and the number of price decimals.
        Dim informazioni_azienda As New tabella_azienda
        informazioni_azienda.id_azienda = 1
        Dim manager_informazioni_azienda As New manager_tabella_azienda(stringa_di_connesione)
        informazioni_azienda = manager_informazioni_azienda.dettagli_record(informazioni_azienda)

        ' Both the path and the provider must be filled before any connection is attempted.
        If informazioni_azienda.path_ordini = "" Then
            MsgBox("Specificare il percorso degli ordini", MsgBoxStyle.Exclamation, "Errore")
            Exit Sub
        End If

        If informazioni_azienda.provider_ordine = "" Then
            MsgBox("Specificare il provider del database", MsgBoxStyle.Exclamation, "Errore")
            Exit Sub
        End If

        ' Only the values "mdb" (Jet 4.0) and "accdb" (ACE 12.0) produce a connection string; any
        ' other provider value leaves it empty.
        Dim stringa_connessione As String = ""
        If informazioni_azienda.provider_ordine = "mdb" Then
            stringa_connessione = ("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + informazioni_azienda.path_ordini)
        End If

        If informazioni_azienda.provider_ordine = "accdb" Then
            stringa_connessione = ("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" + informazioni_azienda.path_ordini) + ";Persist Security Info=False;"
        End If

        Dim cn As New System.Data.OleDb.OleDbConnection(stringa_connessione)
        cn.Open()
        Dim sql As String
        ' The join returns one row per order line, with the header columns repeated on each row,
        ' for the header whose numero matches.
        sql = "SELECT * FROM testata INNER JOIN righe ON testata.id=righe.fktestata WHERE numero=?"
        Dim cm As New System.Data.OleDb.OleDbCommand(sql, cn)
        ' OleDb binds parameters by position to the "?" marks, so the name given here does not
        ' matter.
        cm.Parameters.AddWithValue("@numero", ToolStriptxtriford.Text)
        Dim dt As System.Data.OleDb.OleDbDataReader
        dt = cm.ExecuteReader
        ' With no matching order, no rows are added, but the connection is still closed and the
        ' recount still runs.
        If dt.HasRows Then
            ' The reference row carries only the header key, the year, note 1 and a description
            ' naming the order number. It precedes the imported lines so they can be traced back
            ' to the order.
            Dim riferimento_ordini As New tabella_righe_documenti
            With riferimento_ordini
                .fk_testata = info_testata.id_testata
                .descrizione_articolo = "Riferimento Ordine n. " & ToolStriptxtriford.Text
                .note = 1
                .anno = info_testata.anno
            End With

            ' The argument order of this Add call must match DataGridView1's column order. The
            ' per-line Add below uses the same sequence, including the blank values in the first,
            ' third and forty-seventh positions.
            With DataGridView1.Rows
                .Add("", riferimento_ordini.codice_articolo, "", riferimento_ordini.codice_lotto, riferimento_ordini.fk_lotto_confezionato, riferimento_ordini.descrizione_imballo, riferimento_ordini.fk_imballo, riferimento_ordini.descrizione_recipiente, riferimento_ordini.fk_recipiente, riferimento_ordini.descrizione_articolo, riferimento_ordini.um, riferimento_ordini.fk_articolo, riferimento_ordini.fkregistro, riferimento_ordini.annata, riferimento_ordini.pedane, riferimento_ordini.colli1, riferimento_ordini.colli, riferimento_ordini.peso_lordo, riferimento_ordini.peso_netto, riferimento_ordini.prezzo_netto, riferimento_ordini.prezzo_ivato, riferimento_ordini.sconto, riferimento_ordini.importo_netto, riferimento_ordini.codice_iva, riferimento_ordini.fk_iva, riferimento_ordini.iva, riferimento_ordini.descrizione_iva, riferimento_ordini.imposta, riferimento_ordini.note, riferimento_ordini.codice_nomeclatore, riferimento_ordini.fk_nomeclatore, riferimento_ordini.conteggio_acolli, riferimento_ordini.prezzo_acquisto, riferimento_ordini.prezzo_ordine, riferimento_ordini.utile_rigo, riferimento_ordini.utile_percentuale, riferimento_ordini.note_rigo, riferimento_ordini.importo_netto_acquisto, riferimento_ordini.peso_netto_cassetta, riferimento_ordini.peso_lordo_cassetta, riferimento_ordini.posizione, riferimento_ordini.targa, riferimento_ordini.testata_ddt, riferimento_ordini.rigo_ddt, riferimento_ordini.anno_ddt, riferimento_ordini.id_lotto_recipiente, "", riferimento_ordini.fk_pedana, riferimento_ordini.descrizione_pedana)
            End With


            ' Each order line becomes a tabella_righe_documenti with lot, packaging, container and
            ' nomenclature fields blanked or zeroed, because the order database does not provide
            ' them.
            Do While dt.Read
                Dim info_articoli As New tabella_righe_documenti
                With info_articoli
                    .fk_testata = info_testata.id_testata
                    .codice_articolo = dt("codice").ToString
                    .codice_lotto = ""
                    .fk_lotto_confezionato = 0
                    .descrizione_imballo = ""
                    .fk_imballo = 0
                    .descrizione_recipiente = ""
                    .fk_recipiente = 0
                    ' The description is trimmed, but codice and um are copied as read.
                    .descrizione_articolo = Trim(dt("descrizione").ToString)
                    .um = dt("um")
                    .fk_articolo = 0
                    .fkregistro = 0
                    .annata = ""
                    .pedane = 0
                    .colli1 = 0
                    .colli = 0
                    .peso_lordo = 0
                    ' The ordered quantity goes into peso_netto, which is the quantity that
                    ' totale_rigo multiplies by the price below.
                    .peso_netto = CDbl(dt("qta"))

                    ' The selling price is chosen by the document type. Unloading documents use
                    ' "prezzo" and loading documents use "promo". If both flags are set, the
                    ' second assignment wins and "promo" is used. If neither is set, prezzo_netto
                    ' is left unassigned here. Rounding is to the company's decimals and away from
                    ' zero, so with 0 decimals 2.5 becomes 3.
                    If info_tipodoc.scarico = True Then .prezzo_netto = Math.Round(dt("prezzo"), informazioni_azienda.decimali, MidpointRounding.AwayFromZero)
                    If info_tipodoc.carico = True Then .prezzo_netto = Math.Round(dt("promo"), informazioni_azienda.decimali, MidpointRounding.AwayFromZero)

                    ' Purchase and order prices always come from "promo", whatever the document
                    ' type. This is why the margin below compares sale against promo price.
                    .prezzo_acquisto = Math.Round(dt("promo"), informazioni_azienda.decimali, MidpointRounding.AwayFromZero)
                    .prezzo_ordine = Math.Round(dt("promo"), informazioni_azienda.decimali, MidpointRounding.AwayFromZero)
                    .sconto = dt("sconto")
                    Dim conteggio_documento As New conteggio_documento
                    ' Line totals are computed twice from the same quantity and discount: once at
                    ' the selling price and once at the purchase price. The second total feeds the
                    ' margin calculation.
                    .importo_netto = conteggio_documento.totale_rigo(info_articoli.peso_netto, info_articoli.prezzo_netto, info_articoli.sconto)
                    .importo_netto_acquisto = conteggio_documento.totale_rigo(info_articoli.peso_netto, info_articoli.prezzo_acquisto, info_articoli.sconto)
                    ' The VAT rate is resolved by its numeric value from the order row. The
                    ' resulting code, id, rate and description are copied onto the line.
                    Dim info_iva As New tabella_aliquote_iva
                    Dim manager_iva As New manager_tabella_aliquoteiva(stringa_di_connesione)
                    info_iva.iva = dt("iva")
                    info_iva = manager_iva.dettagli_record_per_valore(info_iva)
                    .codice_iva = info_iva.codice_iva
                    .fk_iva = info_iva.id_iva
                    .iva = info_iva.iva
                    .descrizione_iva = info_iva.descrizione_iva

                    ' When the rate lookup gives no id (fk_iva 0), the tax is not computed and the
                    ' VAT-inclusive price equals the net price.
                    If .fk_iva > 0 Then
                        .imposta = conteggio_documento.imposta_iva_rigo(.importo_netto, .iva)
                        Dim totale_rigo As Double = 0
                        ' prezzo_ivato is the unit price plus its VAT share. Example: 10.00 at 22
                        ' gives 12.20. The result is rounded to 2 decimals, not
                        ' informazioni_azienda.decimali.
                        totale_rigo = (.prezzo_netto * .iva) / 100
                        .prezzo_ivato = .prezzo_netto + totale_rigo

                        .prezzo_ivato = Math.Round(.prezzo_ivato, 2, MidpointRounding.AwayFromZero)
                    Else
                        .prezzo_ivato = .prezzo_netto
                    End If
                    .note = 1
                    .codice_nomeclatore = ""
                    .fk_nomeclatore = 0
                    .conteggio_acolli = 0

                    .anno = info_testata.anno

                    ' Margin on a positive line: sale 120 against purchase 100 gives utile_rigo
                    ' "20.00" and a percentage of (100*20)/100 = 20. CInt rounds to even, so 12.5
                    ' would become 12.
                    If .importo_netto > 0 And .importo_netto_acquisto > 0 Then
                        Dim prezzo_bborsa As Double = .importo_netto_acquisto
                        Dim prezzo_bvendita As Double = .importo_netto
                        Dim utile As Double = prezzo_bvendita - prezzo_bborsa
                        .utile_rigo = utile.ToString("N2")
                        Dim percentgen As Double = (100 * utile) / prezzo_bborsa
                        .utile_percentuale = CInt(percentgen)
                    End If

                    ' Both totals negative, as on a return: sale -120 against purchase -100 gives
                    ' utile -20. The percentage is (100*-20)/-100 = 20, and flipping the sign
                    ' yields -20, so a loss still reads as negative.
                    If .importo_netto < 0 And .importo_netto_acquisto < 0 Then
                        Dim prezzo_bborsa As Double = .importo_netto_acquisto
                        Dim prezzo_bvendita As Double = .importo_netto
                        Dim utile As Double = prezzo_bvendita - prezzo_bborsa
                        .utile_rigo = utile.ToString("N2")
                        Dim percentgen As Double = (100 * utile) / prezzo_bborsa
                        percentgen = percentgen * (-1)
                        .utile_percentuale = CInt(percentgen)
                    End If

                    ' These three cases set margin and percentage to zero when either total is
                    ' zero, which avoids dividing by a zero purchase total. Mixed-sign totals
                    ' match none of the branches, so their margin fields are left unassigned.
                    If .importo_netto = 0 And .importo_netto_acquisto = 0 Then
                        .utile_percentuale = 0
                        .utile_rigo = 0
                    End If
                    If .importo_netto > 0 And .importo_netto_acquisto = 0 Then
                        .utile_percentuale = 0
                        .utile_rigo = 0
                    End If
                    If .importo_netto = 0 And .importo_netto_acquisto > 0 Then
                        .utile_percentuale = 0
                        .utile_rigo = 0
                    End If

                    ' The "ean" column carries the price-list label. Here a non-empty value yields
                    ' "L" for "LISTINO NORMALE" and "OP" otherwise.
                    If dt("ean").ToString <> "" Then

                        If dt("ean").ToString <> "LISTINO NORMALE" Then
                            .note_rigo = "OP"
                        Else
                            .note_rigo = "L"
                        End If


                    End If

                    ' For any non-empty ean, this Select Case assigns note_rigo again, so its
                    ' mapping is what ends up on the row. "LISTINO 1" through "LISTINO 5" become
                    ' "L1" to "L5".
                    If dt("ean").ToString <> "" Then

                        Select Case dt("ean").ToString
                            Case "LISTINO NORMALE"
                                .note_rigo = "L"
                            Case "LISTINO 1"
                                .note_rigo = "L1"
                            Case "LISTINO 2"
                                .note_rigo = "L2"
                            Case "LISTINO 3"
                                .note_rigo = "L3"
                            Case "LISTINO 4"
                                .note_rigo = "L4"
                            Case "LISTINO 5"
                                .note_rigo = "L5"
                            ' Any other label, such as an offer name, is marked "OP".
                            Case Else
                                .note_rigo = "OP"
                        End Select

                    End If

                End With

                With DataGridView1.Rows
                    .Add("", info_articoli.codice_articolo, "", info_articoli.codice_lotto, info_articoli.fk_lotto_confezionato, info_articoli.descrizione_imballo, info_articoli.fk_imballo, info_articoli.descrizione_recipiente, info_articoli.fk_recipiente, info_articoli.descrizione_articolo, info_articoli.um, info_articoli.fk_articolo, info_articoli.fkregistro, info_articoli.annata, info_articoli.pedane, info_articoli.colli1, info_articoli.colli, info_articoli.peso_lordo, info_articoli.peso_netto, info_articoli.prezzo_netto, info_articoli.prezzo_ivato, info_articoli.sconto, info_articoli.importo_netto, info_articoli.codice_iva, info_articoli.fk_iva, info_articoli.iva, info_articoli.descrizione_iva, info_articoli.imposta, info_articoli.note, info_articoli.codice_nomeclatore, info_articoli.fk_nomeclatore, info_articoli.conteggio_acolli, info_articoli.prezzo_acquisto, info_articoli.prezzo_ordine, info_articoli.utile_rigo, info_articoli.utile_percentuale, info_articoli.note_rigo, info_articoli.importo_netto_acquisto, info_articoli.peso_netto_cassetta, info_articoli.peso_lordo_cassetta, info_articoli.posizione, info_articoli.targa, info_articoli.testata_ddt, info_articoli.rigo_ddt, info_articoli.anno_ddt, info_articoli.id_lotto_recipiente, "", info_articoli.fk_pedana, info_articoli.descrizione_pedana)
                End With

            Loop
        End If
        ' Reader and connection are closed only on this path; an exception earlier in the handler
        ' leaves them open.
        dt.Close()
        cn.Close()
        cn = Nothing

        ' The recount runs with False here, while the print and close handlers call it with True.
        conteggio_iva(False)
    End Sub

    ''' <summary>
    ''' Prints missing articles only when stampa_articoli_mancanti has been set, labelling the print
    ''' with a reference to this document.
    ''' </summary>
    Private Sub Button6_Click(sender As System.Object, e As System.EventArgs) Handles Button6.Click
        If IsNothing(stampa_articoli_mancanti) = False Then
            Dim numerodocumento As String = ""
            ' The document number gets its letter appended after a slash: number 12 with letter
            ' "A" becomes "12/A", and with no letter it stays "12".
            If info_testata.lettera = "" Then
                numerodocumento = info_testata.numero_documento
            Else
                numerodocumento = info_testata.numero_documento & "/" & info_testata.lettera
            End If
            ' The label is "Riferimento", then the document type description, the number and the
            ' document date.
            Dim stringa_riferimento As String = "Riferimento " & info_tipodoc.descrizione_documento & " N.° " & numerodocumento & " del " & info_testata.data_documento
            stampa_articoli_mancanti_1(stampa_articoli_mancanti, stringa_riferimento)
        End If
    End Sub


    Private Sub cmbcausale_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbcausale.SelectedIndexChanged

    End Sub

    Private Sub cmbporto_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbporto.SelectedIndexChanged

    End Sub

    Private Sub txtpeso_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtpeso.TextChanged

    End Sub

    ''' <summary>
    ''' Prints the document after the same validation, payment reconciliation and save that the
    ''' close button performs.
    ''' </summary>
    Private Sub btnstampa_Click(sender As System.Object, e As System.EventArgs) Handles btnstampa.Click
        ' Moving focus away and calling Validate commits any cell or field still being edited, so
        ' the checks below see the current values.
        txtnum.Focus()
        ' anomalie is cleared before saving, and the viewer opens only if it is still zero after
        ' salva_tutto.
        anomalie = 0
        Me.Validate()

        Try

            ' Printing is refused while the line grid has empty rows or the protocol date is not a
            ' valid date.
            If controllo_righe_vuoto() = True Then
                MsgBox("Attenzione bisogna rimuovere le righe vuote", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub
            End If

            If txtdataprot.Text <> "" Then
                If IsDate(txtdataprot.Text) = False Then
                    MsgBox("Attenzione data protocollo errata", MsgBoxStyle.Exclamation, "DrateZo")
                    Exit Sub
                End If
            End If

            Dim i As Integer
            Dim difpag As Double
            ' Column 3 of the payment grid must add up to the document total shown in
            ' txttotale_documento, both rounded to 2 decimals. With no payment rows, this check is
            ' skipped.
            If dtgridpag.RowCount > 0 Then
                For i = 0 To dtgridpag.RowCount - 1
                    difpag = difpag + dtgridpag.Item(3, i).Value
                Next
                ' For example, rows of 50.004 and 49.996 sum to 100.00 and pass against a total of
                ' "100,00". A non-numeric total text makes CDbl throw, which is reported by the
                ' Catch below.
                If Math.Round(difpag, 2) <> Math.Round(CDbl(txttotale_documento.Text), 2) Then
                    MsgBox("Attenzione è impossibile uscire o stampare documento " & vbNewLine & _
                           "perchè il totale fattura non coincide con quello dei pagamenti", MsgBoxStyle.Exclamation, "Messaggio")
                    Exit Sub
                End If
            End If
            ' This reconciliation applies only to document types with payments. With no payment
            ' method and no schedule, the document is marked paid.
            If info_tipodoc.pagamenti = True Then
                If info_testata.fk_pagamento = 0 And dtgridpag.RowCount = 0 Then
                    chkpgm.Checked = True
                End If

                ' A missing schedule is generated only when a payment method is set and the total
                ' is non-zero, positive or negative.
                If dtgridpag.RowCount = 0 Then
                    If info_testata.fk_pagamento > 0 Then
                        If info_testata.totale_documento > 0 Or info_testata.totale_documento < 0 Then
                            crea_scadenziario_pagamenti()
                        End If
                    End If
                End If
                ' With a schedule present, chkpgm reflects whether the amount still due, rounded
                ' to cents, is zero.
                If dtgridpag.RowCount > 0 Then
                    If Math.Round(mng.totdovuto(info_testata.fk_tipodoc, info_testata.id_testata, info_testata.anno, info_testata.totale_documento), 2) = 0 Then
                        chkpgm.Checked = True
                    Else
                        chkpgm.Checked = False
                    End If
                End If
            End If

            ' Here the recount follows the payment reconciliation; the close handler runs it
            ' before.
            conteggio_iva(True)

            salva_tutto()

            If anomalie = False Then
                ' The viewer receives the header id, the year and the attached file path chosen
                ' with Button8.
                Dim print_doc As New view_stampa_documento(info_testata.id_testata, info_testata.anno, txtfilefe.Text)
                print_doc.Show()
            End If
        Catch ex As Exception
            ' Any exception from validation, reconciliation or saving stops the handler and is
            ' shown to the user, so the viewer does not open.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    Private Sub dtgridddt_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgridddt.CellClick
        ' Clicking any cell of the third column removes the grid's current row.
        If e.ColumnIndex = 2 Then
            dtgridddt.Rows.Remove(dtgridddt.CurrentRow)
        End If
    End Sub


    Private Sub dtgridddt_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgridddt.CellContentClick

    End Sub

    Private Sub cmbindagg_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbindagg.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Fills the destination fields from the additional address chosen in cmbindagg. The selected
    ''' item's value is used as the address id.
    ''' </summary>
    Private Sub cmbindagg_SelectionChangeCommitted(sender As System.Object, e As System.EventArgs) Handles cmbindagg.SelectionChangeCommitted
        Try
            Dim info As New tabella_indirizzi_aggiuntivi
            Dim manager_info As New manager_tabella_indirizzi_aggiuntivi(stringa_di_connesione)
            info.id_indirizzo_aggiuntivo = cmbindagg.SelectedItem.value
            info = manager_info.dettagli_record(info)
            txtdendest.Text = info.denominazione
            txtinddest.Text = info.indirizzo
            txtcapdest.Text = info.cap
            txtcittadest.Text = info.citta
            txtprovdest.Text = info.prov
            ' The phone number is appended on a new line when contacts already hold text, so
            ' picking several addresses accumulates their numbers.
            If txtcontatti.Text = "" Then
                txtcontatti.Text = info.telefono
            Else
                txtcontatti.Text = txtcontatti.Text & vbNewLine & info.telefono
            End If

            info = Nothing
            manager_info = Nothing
        Catch ex As Exception
            ' On any failure, such as no selected item, the destination fields are cleared, but
            ' txtcontatti is left as it was.
            txtdendest.Text = ""
            txtinddest.Text = ""
            txtcapdest.Text = ""
            txtcittadest.Text = ""
            txtprovdest.Text = ""
        End Try

    End Sub

    ''' <summary>
    ''' Closes the document after the user confirms and the validation, payment reconciliation and
    ''' save pass. The document's user lock is released before the form is disposed.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton2.Click
        Try
            txtnum.Focus()
            Me.Validate()

            If controllo_righe_vuoto() = True Then
                MsgBox("Attenzione bisogna rimuovere le righe vuote", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub
            End If
            ' In this handler anomalie is reset after the empty-row check, but still before
            ' salva_tutto reads or sets it.
            anomalie = 0

            If txtdataprot.Text <> "" Then
                If IsDate(txtdataprot.Text) = False Then
                    MsgBox("Attenzione data protocollo errata", MsgBoxStyle.Exclamation, "DrateZo")
                    Exit Sub
                End If
            End If

            ' Only an explicit "No" cancels closing.
            Dim risp As Integer = MsgBox("Sei sicuro di voler uscire", MsgBoxStyle.YesNo, "DrateZo")
            If risp = vbNo Then
                Exit Sub
            End If

            ' This is the same payment-total check as in the print handler: column 3 of dtgridpag
            ' must equal the document total to the cent.
            Dim i As Integer
            Dim difpag As Double
            If dtgridpag.RowCount > 0 Then
                For i = 0 To dtgridpag.RowCount - 1
                    difpag = difpag + dtgridpag.Item(3, i).Value
                Next
                If Math.Round(difpag, 2) <> Math.Round(CDbl(txttotale_documento.Text), 2) Then
                    MsgBox("Attenzione è impossibile uscire o stampare documento " & vbNewLine & _
                           "perchè il totale fattura non coincide con quello dei pagamenti", MsgBoxStyle.Exclamation, "Messaggio")
                    Exit Sub
                End If
            End If


            conteggio_iva(True)

            If info_tipodoc.pagamenti = True Then

                ' The reconciliation rules here match the print handler's, including the
                ' generation of a schedule for a non-zero total with a payment method.
                If info_testata.fk_pagamento = 0 And dtgridpag.RowCount = 0 Then
                    chkpgm.Checked = True
                End If
                If dtgridpag.RowCount = 0 Then
                    If info_testata.fk_pagamento > 0 Then
                        If info_testata.totale_documento > 0 Or info_testata.totale_documento < 0 Then
                            crea_scadenziario_pagamenti()
                        End If
                    End If
                End If
                If dtgridpag.RowCount > 0 Then

                    If Math.Round(mng.totdovuto(info_testata.fk_tipodoc, info_testata.id_testata, info_testata.anno, info_testata.totale_documento), 2) = 0 Then
                        chkpgm.Checked = True
                    Else
                        chkpgm.Checked = False
                    End If
                End If
            End If

            salva_tutto()

            ' The unlock runs after every successful save, whether or not anomalie is set. Only
            ' the Dispose depends on the flag, so a form with anomalies stays open but unlocked.
            Dim manager As New manager_tabella_testata_documenti(stringa_di_connesione)
            manager.sblocca_documento_da_utente(info_testata)

            If anomalie = False Then
                Me.Dispose()
            End If

        Catch ex As Exception
            ' The message box is shown with no title here, unlike the other handlers.
            MsgBox(ex.Message, MsgBoxStyle.Critical, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Lets the user choose a file whose full path goes into txtfilefe, which the print handler
    ''' passes to the viewer.
    ''' </summary>
    Private Sub Button8_Click(sender As System.Object, e As System.EventArgs) Handles Button8.Click
        Dim openFileDialog1 As New OpenFileDialog()

        openFileDialog1.InitialDirectory = "c:\\"
        openFileDialog1.Filter = "pdf files (*.pdf)|*.pdf|All files (*.*)|*.*"
        ' FilterIndex is 1-based, so 2 preselects "All files" rather than the PDF filter.
        openFileDialog1.FilterIndex = 2
        ' RestoreDirectory resets the process's current directory after the dialog closes.
        openFileDialog1.RestoreDirectory = True

        If openFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            txtfilefe.Text = openFileDialog1.FileName

        End If
    End Sub

    Private Sub chkdi_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkdi.CheckedChanged

    End Sub

    ''' <summary>
    ''' Shows the annotation list and, on OK, copies the text in column 1 of the current row into
    ''' txtannotazioneanagrafica.
    ''' </summary>
    Private Sub Button9_Click(sender As System.Object, e As System.EventArgs) Handles Button9.Click
        Try
            Dim view_lista As New view_lista_annotazioni
            If view_lista.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Only rows whose column 0 is greater than zero are accepted. Any exception, such
                ' as a missing current cell, is ignored and the text box keeps its value.
                If view_lista.dtgrid.Item(0, view_lista.dtgrid.CurrentCell.RowIndex).Value > 0 Then
                    txtannotazioneanagrafica.Text = view_lista.dtgrid.Item(1, view_lista.dtgrid.CurrentCell.RowIndex).Value
                    view_lista.Close()
                    view_lista = Nothing
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub


End Class
