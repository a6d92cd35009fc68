' Lets the user attach lot, package and vintage data to this form, either to the header operation
' (held in info_testata and shown in txtlotto) or to the current row of dtgrid, and prints labels
' for a row's lot. Lots are looked up, created and deleted through manager_tabella_lotti; package
' and vintage details come from their own managers after a pick in a modal list form. Header lot
' creation needs a saved operation with a subject and an article, and refuses when a lot is
' already linked. Most handlers end by setting tastiera to True and eseguiop to False once they
' have changed lot, package or vintage data.
Imports ixtelio
Imports System.Windows.Forms
Imports System.Data.OleDb

Partial Public Class view_dettagli_fondi_pendenti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Header record shared by every handler here: the lot, print and combo handlers read or write
    ''' its idfondo, fksoggetto, fkarticolo, fkfondo, particella, fklotto, lotto, fktipopagamento
    ''' and fkbanca.
    ''' </summary>
    Dim info_testata As New tabella_testata_fondi
    Dim infaz As New tabella_azienda
    ''' <summary>
    ''' Flag pair reset together by the lot, package and vintage handlers: tastiera becomes True and
    ''' eseguiop becomes False after each change they make.
    ''' </summary>
    Dim eseguiop As Boolean = False
    Dim tastiera As Boolean = False

   
    ''' <summary>
    ''' Box tare in grams, starting at 700; the label-print handler overwrites it with 700, a typed
    ''' number, or 0 when the typed text is not numeric.
    ''' </summary>
    Dim tara As Double = 700.0
    ''' <summary>
    ''' Links the current grid row to a lot picked from the list form, writing its index id to
    ''' column 9, its code to column 10 and its vintage to column 14.
    ''' </summary>
    Private Sub CercaLottoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CercaLottoToolStripMenuItem.Click
        Dim lista_lotti As New view_lista_lotti
        If lista_lotti.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim tabella_lotto As New tabella_lotti
            Dim manlotto As manager_tabella_lotti
            ' Column 0 of the picker's current row holds the lot index id used as the lookup key.
            tabella_lotto.id_lotto_indice = lista_lotti.dtgrid.Item(0, lista_lotti.dtgrid.CurrentCell.RowIndex).Value
            manlotto = New manager_tabella_lotti(stringa_di_connesione)
            tabella_lotto = manlotto.dettagli_record(tabella_lotto)

            Me.dtgrid.Item(9, Me.dtgrid.CurrentCell.RowIndex).Value = tabella_lotto.id_lotto_indice
            Me.dtgrid.Item(10, Me.dtgrid.CurrentCell.RowIndex).Value = tabella_lotto.codice_lotto
            ' Column 15 of the picker holds the lot's package id; when it is 0 or less, columns 12
            ' and 13 of this grid keep whatever they already held.
            If lista_lotti.dtgrid.Item(15, lista_lotti.dtgrid.CurrentCell.RowIndex).Value > 0 Then
                Dim tabella_imballio As New tabella_imballi
                tabella_imballio.id_imballo = lista_lotti.dtgrid.Item(15, lista_lotti.dtgrid.CurrentCell.RowIndex).Value
                Dim manimballi As New manager_tabella_imballi(stringa_di_connesione)
                tabella_imballio = manimballi.dettagli_record(tabella_imballio)
                manimballi = Nothing
                ' A package id with no matching record returns Nothing, and then the package
                ' columns are left untouched.
                If IsNothing(tabella_imballio) = False Then
                    Me.dtgrid.Item(12, Me.dtgrid.CurrentCell.RowIndex).Value = tabella_imballio.id_imballo
                    Me.dtgrid.Item(13, Me.dtgrid.CurrentCell.RowIndex).Value = tabella_imballio.descrizione_imballo
                    tabella_imballio = Nothing
                End If


            End If

            Me.dtgrid.Item(14, Me.dtgrid.CurrentCell.RowIndex).Value = tabella_lotto.annata


            tabella_lotto = Nothing
            manlotto = Nothing

            tastiera = True
            eseguiop = False
        End If
    End Sub

    Private Sub txtvalore_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtvalore.KeyPress
        ' A dot typed in this box is turned into a comma, so the decimal separator arrives as a
        ' comma however it was typed; the same swap is done for txtstima and txttotqta.
        If e.KeyChar = "." Then
            e.KeyChar = ","c
        End If
    End Sub

    Private Sub txtvalore_LostFocus(sender As Object, e As System.EventArgs) Handles txtvalore.LostFocus
        ' The totals are recomputed when the user leaves the value box, not on every keystroke.
        totale_qta_prezzo_medio()
    End Sub

    Private Sub txtvalore_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtvalore.TextChanged

    End Sub

    Private Sub txtstima_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtstima.KeyPress
        If e.KeyChar = "." Then
            e.KeyChar = ","c
        End If
    End Sub

    Private Sub txtstima_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtstima.TextChanged

    End Sub

    Private Sub txttotqta_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txttotqta.KeyPress
        If e.KeyChar = "." Then
            e.KeyChar = ","c
        End If
    End Sub

    Private Sub txttotqta_TextChanged(sender As System.Object, e As System.EventArgs) Handles txttotqta.TextChanged

    End Sub

    Private Sub dtgrid_EditingControlShowing(sender As Object, e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dtgrid.EditingControlShowing

        ' DataGridView reuses its editing control across cells, so the handler is removed first;
        ' without this, each edit would attach one more copy and one key press would run the
        ' handler several times.
        RemoveHandler e.Control.KeyPress, AddressOf cella_griglia_KeyPress
        ' Only columns 4, 5 and 6 get the cell key filter; any other column's editor is left
        ' without it after the removal above.
        Select Case dtgrid.CurrentCellAddress.X
            Case 4, 5
                AddHandler e.Control.KeyPress, AddressOf cella_griglia_KeyPress
            Case 6
                AddHandler e.Control.KeyPress, AddressOf cella_griglia_KeyPress
        End Select
    End Sub

    Private Sub LinkLabel3_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        suggerisci_codice()
    End Sub

    Private Sub cmbpagamenti_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbpagamenti.SelectedIndexChanged

    End Sub


    Private Sub cmbpagamenti_SelectionChangeCommitted(sender As System.Object, e As System.EventArgs) Handles cmbpagamenti.SelectionChangeCommitted
        ' SelectionChangeCommitted fires only on a user's choice, so loading the combo in code
        ' does not overwrite the header's payment type; the item's value is read late-bound.
        info_testata.fktipopagamento = cmbpagamenti.SelectedItem.value
    End Sub

    Private Sub cmbbanca_SelectionChangeCommitted(sender As System.Object, e As System.EventArgs) Handles cmbbanca.SelectionChangeCommitted
        info_testata.fkbanca = cmbbanca.SelectedItem.value
    End Sub

  

    Private Sub StampaEtichetteToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles StampaEtichetteToolStripMenuItem.Click
        Try
            ' A row with no lot code in column 10 cannot be printed; the code is copied to
            ' stampalotto before any other check.
            If dtgrid.Item(10, dtgrid.CurrentCell.RowIndex).Value = "" Then
                MsgBox("Specificare un lotto", MsgBoxStyle.Exclamation, "Errore")
                Exit Sub
            End If
            stampalotto = dtgrid.Item(10, dtgrid.CurrentCell.RowIndex).Value
            If info_testata.fkarticolo = 0 Then
                MsgBox("Attenzione non è stato specificato l'articolo", MsgBoxStyle.Exclamation, "Errore")
                Exit Sub
            End If

            If My.Settings.nome_etichettatrice <> "" Then
                ' Cancel (an empty answer) prints nothing. A non-numeric answer fails the
                ' conversion here, and the Catch at the end shows the error and ends the click.
                Dim risposta As String = InputBox("Quante copie vuoi stampare", "Copie")
                If risposta = "" Then Exit Sub
                Dim numerocopie As Integer = risposta
                ' The tare question comes before the copies check, so it is asked even when zero
                ' copies were requested; answering No asks for grams, and non-numeric text sets
                ' the tare to 0.
                Dim risp As Integer = MsgBox("Vuoi confermare la tara di 700 gr?", MsgBoxStyle.YesNo, "Conferma")
                If risp = vbYes Then
                    tara = 700
                Else
                    Dim valtara As String = InputBox("Inserisci tara cassette gr.", "Tara cassette")
                    If IsNumeric(valtara) = True Then
                        tara = valtara
                    Else
                        tara = 0
                    End If
                End If
                ' Zero or a negative count prints nothing. For example, an answer of 3 sends one
                ' print job with Copies set to 3 on the printer named in settings.
                If numerocopie > 0 Then

                    p = New Printing.PrintDocument()
                    p.PrinterSettings.PrinterName = My.Settings.nome_etichettatrice
                    p.PrinterSettings.Copies = numerocopie
                    ' Print raises the PrintDocument's page events to draw the label.
                    p.Print()
                End If

            Else
                MsgBox("Specificare una etichettatrice", MsgBoxStyle.Exclamation, "Errore")
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore")
        End Try


    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub
   
    Private Sub GeneraLottoSalvaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles GeneraLottoSalvaToolStripMenuItem.Click
        ' The guards run in a fixed order (saved operation, subject, article, no lot yet), and
        ' only the first failing one is reported.
        If info_testata.idfondo = 0 Then
            MsgBox("Attenzione salvare prima l'operazione", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
        If info_testata.fksoggetto = 0 Then
            MsgBox("Specificare prima un soggetto", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
        If info_testata.fkarticolo = 0 Then
            MsgBox("Attenzione caricare prima un articolo", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
        If info_testata.fklotto > 0 Then
            MsgBox("Attenzione non è possibile generare un nuovo lotto", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
        Me.tastiera = True

        Me.eseguiop = False

        Dim codice_lotto As String = ""
        Dim tabella_lotti As New tabella_lotti()
        Dim man_lotto_ind As New manager_tabella_lotti(stringa_di_connesione)

        Dim articolo As New tabella_articoli
        Dim manart As New manager_tabella_articoli(stringa_di_connesione)
        articolo.id_prodotto = info_testata.fkarticolo()
        articolo = manart.dettagli_record(articolo)
        Dim data_inserimento As Date
        ' Implicit conversion of the purchase date text; text that is not a date throws, and this
        ' handler has no Try, so nothing below runs.
        data_inserimento = txtdataacquisto.Text


        Dim soggetto As New tabella_anagrafica()
        Dim manana As New manager_tabella_anagrafica(stringa_di_connesione)
        soggetto.id_anagrafica = info_testata.fksoggetto
        soggetto = manana.dettagli_record(soggetto)
        ' Code layout: "L", the purchase date as ddMMyy, the subject code, the plot when it is not
        ' empty, the article's lot code and then the document number. For example, subject "AB",
        ' no plot, article code "X" and document "7" give "L", six date digits and "ABX7".
        If info_testata.particella <> "" Then
            codice_lotto = "L" + data_inserimento.ToString("ddMMyy") + soggetto.codice + info_testata.particella + articolo.codice_lotto
        Else
            codice_lotto = "L" + data_inserimento.ToString("ddMMyy") + soggetto.codice + articolo.codice_lotto
        End If

        codice_lotto = codice_lotto + txtndoc.Text

        ' The uppercase form goes to the text box and the header; the duplicate lookup below uses
        ' the text box, so it searches the uppercase code.
        txtlotto.Text = codice_lotto.ToUpper()
        info_testata.lotto = codice_lotto.ToUpper()
        'abbiamo generato il codice ora inseriamolo nel db
        '0-Controlliamo che non esista un record nel db con questa forma di codice
        '1-Inseriamo il record
        '2-Avvisiamo l'utente dell'avvenuto inserimento
        Dim lottoesist As New tabella_lotti()
        ' A non-Nothing result means a lot with this code already exists; the handler stops
        ' without inserting and leaves the generated code in the box.
        lottoesist = man_lotto_ind.dettagli_record_per_codice_lotto(txtlotto.Text)
        If IsNothing(lottoesist) = False Then

            MsgBox("Attenzione il lotto generato è già stato inserito", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If


        Dim manlotto_indicizzato As New manager_tabella_lotti(stringa_di_connesione)
        Dim lotti_ind_precedente As New tabella_lotti
        lotti_ind_precedente.codice_lotto = codice_lotto
        With tabella_lotti
            ' The per-year counter gives id_lotto, and the index key is that number followed by
            ' the year setting's digits, parsed back with CInt. For example, a counter of 12
            ' followed by a four-digit year gives a six-digit key; CInt throws if the joined
            ' digits exceed the Integer range.
            .id_lotto = man_lotto_ind.contatore_record(My.Settings.anno_esercizio_incorso)
            .id_lotto_indice = CInt(.id_lotto & My.Settings.anno_esercizio_incorso)
            .anno = My.Settings.anno_esercizio_incorso
            .codice_lotto = codice_lotto.ToUpper
            .data_creazione = txtdataacquisto.Text
            .data_scadenza = Nothing
            .um = articolo.descrizione_um
            .fk_fornitore = info_testata.fksoggetto
            .fkfondo_1 = info_testata.fkfondo
            .fk_fondi_pendenti = info_testata.idfondo
            .fk_articolo = info_testata.fkarticolo
            .numero_documento = txtndoc.Text
            If IsDate(Me.txtdatadocumento.Text) Then
                .data_documento = Me.txtdatadocumento.Text
            Else
                .data_documento = Nothing
            End If

        End With
        ' The operation number is derived from the purchase date text, the same date used for the
        ' code and the creation date.
        tabella_lotti.numero_operazione = man_lotto_ind.contatore_numero_operazione(txtdataacquisto.Text)
        ' Only a successful insert links the new lot to the header through fklotto; on failure the
        ' link is set to 0 and the text box is cleared, while info_testata.lotto keeps the
        ' generated code.
        If man_lotto_ind.inserimento_record(tabella_lotti) = True Then
            MsgBox("Inserimento avvenuto con successo", MsgBoxStyle.Information, "DrateZo")
            Me.info_testata.fklotto = tabella_lotti.id_lotto_indice
        Else
            Me.info_testata.fklotto = 0
            txtlotto.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Same guards and insert as the generated-lot handler, but the code is typed by the user, kept
    ''' as typed (not uppercased), and saved with an empty unit of measure.
    ''' </summary>
    Private Sub SalvaLottoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SalvaLottoToolStripMenuItem.Click
        If info_testata.idfondo = 0 Then
            MsgBox("Attenzione salvare prima l'operazione", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
        If info_testata.fksoggetto = 0 Then
            MsgBox("Specificare prima un soggetto", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
        If info_testata.fkarticolo = 0 Then
            MsgBox("Attenzione caricare prima un articolo", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
        If info_testata.fklotto > 0 Then
            MsgBox("Attenzione non è possibile generare un nuovo lotto", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
        Me.tastiera = True

        Me.eseguiop = False

        ' Cancel or an empty answer returns an empty string, so nothing is looked up or inserted.
        Dim codice_lotto As String = InputBox("Assegna nuovo lotto", "DrateZo")
        If codice_lotto <> "" Then
            Dim tabella_lotti As New tabella_lotti()
            Dim man_lotto_ind As New manager_tabella_lotti(stringa_di_connesione)
            Dim lottoesist As New tabella_lotti()
            lottoesist = man_lotto_ind.dettagli_record_per_codice_lotto(codice_lotto)
            If IsNothing(lottoesist) = False Then
                MsgBox("Attenzione il lotto generato è già stato inserito", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub
            End If
            Dim manlotto_indicizzato As New manager_tabella_lotti(stringa_di_connesione)
            Dim lotti_ind_precedente As New tabella_lotti
            With tabella_lotti
                .id_lotto = man_lotto_ind.contatore_record(My.Settings.anno_esercizio_incorso)
                .id_lotto_indice = CInt(.id_lotto & My.Settings.anno_esercizio_incorso)
                .anno = My.Settings.anno_esercizio_incorso
                .codice_lotto = codice_lotto
                ' The box shows the typed code before the insert, and the failure branch below
                ' clears it again.
                txtlotto.Text = codice_lotto
                .data_creazione = txtdataacquisto.Text
                .data_scadenza = Nothing
                .um = ""
                .fk_fornitore = info_testata.fksoggetto
                .fkfondo_1 = info_testata.fkfondo

                .fk_articolo = info_testata.fkarticolo
                .fk_fondi_pendenti = info_testata.idfondo
                
                .numero_documento = txtndoc.Text
                If IsDate(Me.txtdatadocumento.Text) Then
                    .data_documento = Me.txtdatadocumento.Text
                Else
                    .data_documento = Nothing
                End If
            End With
            tabella_lotti.numero_operazione = man_lotto_ind.contatore_numero_operazione(txtdataacquisto.Text)
            If man_lotto_ind.inserimento_record(tabella_lotti) = True Then
                MsgBox("Inserimento avvenuto con successo", MsgBoxStyle.Information, "DrateZo")
                Me.info_testata.fklotto = tabella_lotti.id_lotto_indice
            Else
                Me.info_testata.fklotto = 0
                txtlotto.Text = ""
            End If
        End If
    End Sub

    Private Sub AnnullaLottoToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles AnnullaLottoToolStripMenuItem1.Click
        txtlotto.Text = ""
        ' Unlinks the lot from the header only; the lot record in the database is left as it is.
        info_testata.fklotto = 0
        tastiera = True
        tastiera = True

        eseguiop = False
    End Sub

    Private Sub EliminaLottoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EliminaLottoToolStripMenuItem.Click
        Dim tabella_lotto As New tabella_lotti
        tabella_lotto.id_lotto_indice = Me.info_testata.fklotto
        Dim manlotto As New manager_tabella_lotti(stringa_di_connesione)
        ' With no linked lot (index 0) nothing is deleted; the header link and box are cleared
        ' only when the delete reports success.
        If tabella_lotto.id_lotto_indice > 0 Then
            If manlotto.elimina_record(tabella_lotto) = True Then
                Dim managerfondipendenti As New manager_tabella_testata_fondi(stringa_di_connesione)
                txtlotto.Text = ""
                info_testata.fklotto = 0

            End If
        End If
        tastiera = True
        eseguiop = False
    End Sub


    Private Sub CercaLottiToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CercaLottiToolStripMenuItem.Click
        Dim lista_lotti As New view_lista_lotti
        If lista_lotti.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim tabella_lotto As New tabella_lotti
            Dim manlotto As manager_tabella_lotti
            ' Links the picked lot to the header instead of a grid row, using the same picker
            ' column 0 lookup as the row handler.
            tabella_lotto.id_lotto_indice = lista_lotti.dtgrid.Item(0, lista_lotti.dtgrid.CurrentCell.RowIndex).Value
            manlotto = New manager_tabella_lotti(stringa_di_connesione)
            tabella_lotto = manlotto.dettagli_record(tabella_lotto)

            info_testata.fklotto = tabella_lotto.id_lotto_indice
            txtlotto.Text = tabella_lotto.codice_lotto

            tastiera = True
            eseguiop = False
        End If
    End Sub


    Private Sub SalvaNuovoLottoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SalvaNuovoLottoToolStripMenuItem.Click
        ' Runs validation on the focused control so a pending edit reaches the grid before its
        ' cells are read.
        Me.Validate()
        tastiera = True
        Dim val As Integer = MsgBox("Sei sicuro di voler assegnare un nuovo lotto nella cella selezionata?", MsgBoxStyle.YesNo, "DrateZo")

        If val = vbNo Then
            Exit Sub
        End If
        ' A blank or non-numeric lot id in column 9 is normalized to 0 so the comparisons below
        ' can run.
        If Not IsNumeric(dtgrid.Item(9, dtgrid.CurrentCell.RowIndex).Value) Then
            dtgrid.Item(9, dtgrid.CurrentCell.RowIndex).Value = 0
        End If
        If dtgrid.Item(9, dtgrid.CurrentCell.RowIndex).Value > 0 Then
            MsgBox("Attenzione è gia presente un lotto non è possibile inserire un nuovo lotto", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If

        ' Column 1 must hold a date because it becomes the lot's creation date and drives the
        ' operation number; since it is checked here, the fallback to the purchase date further
        ' down is not reached.
        If Not IsDate(dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value) Then
            MsgBox("Specificare una data corretta", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If

        Dim codice_lotto As String = InputBox("Assegna nuovo lotto", "DrateZo")

        tastiera = True

        eseguiop = False

        If codice_lotto <> "" Then

            If dtgrid.Item(9, dtgrid.CurrentCell.RowIndex).Value = 0 Then

                Dim tabella_lotti As New tabella_lotti()
                Dim man_lotto_ind As New manager_tabella_lotti(stringa_di_connesione)
                Dim lottoesist As New tabella_lotti()
                ' An existing code is not inserted again: the row is linked to the existing lot
                ' (id, code, vintage), its package columns are reset to 0 and empty, and the
                ' handler stops.
                lottoesist = man_lotto_ind.dettagli_record_per_codice_lotto(codice_lotto)
                If IsNothing(lottoesist) = False Then
                    dtgrid.Item(10, dtgrid.CurrentCell.RowIndex).Value = lottoesist.codice_lotto
                    dtgrid.Item(9, dtgrid.CurrentCell.RowIndex).Value = lottoesist.id_lotto_indice
                    dtgrid.Item(12, dtgrid.CurrentCell.RowIndex).Value = 0
                    dtgrid.Item(13, dtgrid.CurrentCell.RowIndex).Value = ""
                    dtgrid.Item(14, dtgrid.CurrentCell.RowIndex).Value = lottoesist.annata
                    MsgBox("Attenzione lotto già presente", MsgBoxStyle.Exclamation, "DrateZo")
                    Exit Sub
                End If

                With tabella_lotti
                    ' Index key built as in the header handlers: counter digits followed by the
                    ' year setting's digits, converted with CInt.
                    .id_lotto = man_lotto_ind.contatore_record(My.Settings.anno_esercizio_incorso)
                    .id_lotto_indice = CInt(.id_lotto & My.Settings.anno_esercizio_incorso)
                    .anno = My.Settings.anno_esercizio_incorso
                    .codice_lotto = codice_lotto
                    ' The row shows the new code before the insert; a failed insert clears columns
                    ' 9 and 10 again.
                    dtgrid.Item(10, dtgrid.CurrentCell.RowIndex).Value = codice_lotto
                    If IsDate(dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value) Then
                        .data_creazione = dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value
                    Else
                        .data_creazione = txtdataacquisto.Text
                    End If

                    .data_scadenza = Nothing
                    .um = ""
                    .fk_fornitore = info_testata.fksoggetto
                    .fkfondo_1 = info_testata.fkfondo

                    .fk_fondi_pendenti = info_testata.idfondo
                    .fk_articolo = info_testata.fkarticolo

                    ' A package is stored only when column 12 holds a positive number, so a 0 left
                    ' by the package reset creates a lot without one.
                    If IsNumeric(dtgrid.Item(12, dtgrid.CurrentCell.RowIndex).Value) Then
                        If dtgrid.Item(12, dtgrid.CurrentCell.RowIndex).Value > 0 Then
                            .fk_imballo = dtgrid.Item(12, dtgrid.CurrentCell.RowIndex).Value
                        End If

                    End If
                    ' Column 14 holds the vintage text written by the vintage picker or copied
                    ' from a picked lot.
                    .annata = dtgrid.Item(14, dtgrid.CurrentCell.RowIndex).Value

                End With
                ' Unlike the header handlers, the operation number here comes from the row's own
                ' date, not the purchase date.
                tabella_lotti.numero_operazione = man_lotto_ind.contatore_numero_operazione(tabella_lotti.data_creazione)
                If man_lotto_ind.inserimento_record(tabella_lotti) = True Then
                    man_lotto_ind = Nothing
                    dtgrid.Item(9, dtgrid.CurrentCell.RowIndex).Value = tabella_lotti.id_lotto_indice
                Else
                    dtgrid.Item(9, dtgrid.CurrentCell.RowIndex).Value = 0
                    dtgrid.Item(10, dtgrid.CurrentCell.RowIndex).Value = ""
                End If
                tabella_lotti = Nothing

            End If

        End If

    End Sub

    Private Sub CercaImballoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CercaImballoToolStripMenuItem.Click
        Try
            ' The picker is built with False and its checkbox hidden; its column 0 gives the
            ' package id that fills columns 12 and 13.
            Dim lp As New view_lista_imballi(False)
            lp.chkgiacvend.Visible = False
            If lp.ShowDialog = DialogResult.OK Then
                Dim manimballi As New manager_tabella_imballi(stringa_di_connesione)
                Dim i As New tabella_imballi
                i.id_imballo = lp.dtgrid.Item(0, lp.dtgrid.CurrentCell.RowIndex).Value
                i = manimballi.dettagli_record(i)
                dtgrid.Item(12, dtgrid.CurrentCell.RowIndex).Value = i.id_imballo
                dtgrid.Item(13, dtgrid.CurrentCell.RowIndex).Value = i.descrizione_imballo
                lp.Close()
                lp = Nothing
                tastiera = True
                eseguiop = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub


    Private Sub AnnullaImballoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AnnullaImballoToolStripMenuItem.Click
        ' Resetting the package id to 0 makes lot creation skip fk_imballo for this row.
        dtgrid.Item(12, dtgrid.CurrentCell.RowIndex).Value = 0

        dtgrid.Item(13, dtgrid.CurrentCell.RowIndex).Value = ""
        tastiera = True
        eseguiop = False
    End Sub

    Private Sub CercaAnnataToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CercaAnnataToolStripMenuItem.Click
        Try
            Dim lp As New view_lista_annate

            If lp.ShowDialog = DialogResult.OK Then


                Dim pro As New tabella_annata
                Dim manart As New manager_tabella_annata(stringa_di_connesione)
                ' The vintage is looked up by the id in picker column 0, but only its description
                ' is written to column 14.
                pro.id_annata = lp.dtgrid.Item(0, lp.dtgrid.CurrentCell.RowIndex).Value
                pro = manart.dettagli_record(pro)

                Me.dtgrid.Item(14, Me.dtgrid.CurrentCell.RowIndex).Value = pro.descrizione_annata
                tastiera = True
                eseguiop = False

            End If
            ' The picker is closed whether or not a vintage was chosen; any error in the lookup is
            ' shown and the row keeps its old value.
            lp.Close()
            lp = Nothing

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")

        End Try
    End Sub

    Private Sub AnnullaAnnataToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AnnullaAnnataToolStripMenuItem.Click
        Me.dtgrid.Item(14, Me.dtgrid.CurrentCell.RowIndex).Value = ""
        tastiera = True
        eseguiop = False
    End Sub

    

    Private Sub tlscrealotto_Click(sender As System.Object, e As System.EventArgs) Handles tlscrealotto.Click
        ' Opens the lot form with all three arguments at 0 as a modal dialog; its result is not
        ' read back into this form.
        Dim vlotto As New view_lotti(0, 0, 0)
        vlotto.ShowDialog()

    End Sub

    Private Sub tlscrealotto1_Click(sender As System.Object, e As System.EventArgs) Handles tlscrealotto1.Click
        Dim vlotto As New view_lotti(0, 0, 0)
        vlotto.ShowDialog()
    End Sub

    
    Private Sub dtgrid_CellEnter(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellEnter
      
    End Sub
End Class
