' Lets the user create, view, change and delete one payment-schedule record. The record is held in
' infopagamento and read or written through a
' manager_tabella_riepilogo_scadenza_pagamento_documenti. Modal lookups (calendar, subject,
' payment reason, resource, cheque list) write their keys straight into infopagamento. salva_pag
' then copies the text boxes into it and either inserts or updates, depending on nuovo. A caller
' can preset a locked subject, warehouse movements, or an existing record to open. eseguiop and
' tastiera decide whether closing asks for confirmation. Resets must run azzera_campi before
' azzera_variabili, because the latter reads txtinc.Text.
Imports ixtelio

Public Class view_dettagli_scadenziario_pagamenti
    ''' <summary>
    ''' Record being edited. Lookups fill its foreign keys as soon as they return, salva_pag fills
    ''' the remaining fields from the controls, and Load or btncerca replace it with the record
    ''' fetched from the manager.
    ''' </summary>
    Private infopagamento As New tabella_riepilogo_scadenza_pagamenti_documenti
    ''' <summary>
    ''' Chooses between inserting and updating in salva_pag. It is True after a reset or an ordinary
    ''' Load, and False after a record has been loaded by Load, by a search or by an update.
    ''' </summary>
    Private nuovo As Boolean
    ''' <summary>
    ''' Form-wide manager used by Load, salva_pag, btncerca and btnelimina. Several methods declare
    ''' their own local mng that hides this one inside their body.
    ''' </summary>
    Dim mng As New manager_tabella_riepilogo_scadenza_pagamento_documenti(stringa_di_connesione)
    ''' <summary>
    ''' Cheque flag taken from the chosen payment reason. It sends Enter from the amount boxes to
    ''' txtass, shows the cheque-number list, and makes a successful insert delete the used cheque
    ''' number. It is cleared by azzera_variabili and at the end of every salva_pag.
    ''' </summary>
    Private ass As Boolean
    ''' <summary>
    ''' Warehouse movements supplied by the caller. When non-empty at Load they are attached to
    ''' infopagamento.elenco_movimenti, and a successful insert then disposes the form.
    ''' </summary>
    Public Property elenco_magazzino As New List(Of tabella_movimenti_magazzino)
    ''' <summary>
    ''' A nonzero value locks the subject: Button1, Button2 and F1 on txtsoggetto refuse to change
    ''' it. For an Integer, comparing with Nothing is the same as comparing with 0.
    ''' </summary>
    Public Property fksoggetto As Integer
    Public Property descsogg As String
    ''' <summary>
    ''' When True, Load fetches the record identified by idpagamento and annopagamento and opens it
    ''' for editing. A successful delete also disposes the form.
    ''' </summary>
    Public Property apripagamentodamagazzino As Boolean
    Public Property idpagamento As Integer
    Public Property annopagamento As Integer
    ''' <summary>
    ''' The close warning appears only when tastiera is True and eseguiop is False. tastiera is set
    ''' by the form's KeyPress handler. eseguiop is set by a successful save, by any delete click,
    ''' and cleared by a reset.
    ''' </summary>
    Dim eseguiop As Boolean = False
    Private tastiera As Boolean = False
    ''' <summary>
    ''' One list window is kept for the whole life of this form and reused by every search, then
    ''' closed in FormClosed.
    ''' </summary>
    Private view_lst As New view_lista_scadenziario_pagamenti
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            Dim finestra As New view_calendario
            If finestra.ShowDialog = Windows.Forms.DialogResult.OK Then
                txtdatadocumento.Text = finestra.dataselezionata
            End If
            finestra.Dispose()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Fills the bank combo with anonymous objects exposing descrizione_banca for display and value
    ''' for the key. cmbbanca_SelectionChangeCommitted reads value late-bound. On an exception the
    ''' combo is emptied and fkbanca falls back to 0.
    ''' </summary>
    Private Sub carica_banche()
        Try
            cmbbanca.Items.Clear()
            Dim mng As New manager_tabella_banca(stringa_di_connesione)
            Dim dati As New List(Of tabella_banche)
            If Not IsNothing(mng) Then
                dati = mng.elenco_record
                cmbbanca.DisplayMember = "descrizione_banca"
                ' Blank first entry with value 0, so picking it leaves the record with no bank.
                cmbbanca.Items.Add(New With {.descrizione_banca = "", .value = 0})
                For i As Integer = 0 To dati.Count - 1
                    cmbbanca.Items.Add(New With {.descrizione_banca = dati(i).descrizione_banca, .value = dati.Item(i).id_banca})
                Next
            Else
                infopagamento.fkbanca = 0
            End If
        Catch ex As Exception

            cmbbanca.Items.Clear()
            infopagamento.fkbanca = 0
        End Try

    End Sub
    ''' <summary>
    ''' Same pattern as carica_banche for payment types, except that an error is shown before the
    ''' combo is emptied and the key reset to 0.
    ''' </summary>
    Private Sub carica_tipi_pagamenti()
        Try
            cmbpagamenti.Items.Clear()
            Dim mng As New manager_tabella_tipi_pagamenti(stringa_di_connesione)
            Dim dati As New List(Of tabella_tipi_pagamenti)
            dati = mng.elenco_record
            If Not IsNothing(dati) Then
                cmbpagamenti.DisplayMember = "descrizione_pagamento"
                cmbpagamenti.Items.Add(New With {.descrizione_pagamento = "", .value = 0})
                For i As Integer = 0 To dati.Count - 1
                    cmbpagamenti.Items.Add(New With {.descrizione_pagamento = dati(i).descrizione_pagamento, .value = dati.Item(i).id_pagamento})
                Next
            Else
                infopagamento.fk_idtipopagamento = 0
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            cmbpagamenti.Items.Clear()
            infopagamento.fk_idtipopagamento = 0
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If Not fksoggetto = Nothing Then
            MsgBox("Soggetto bloccato", MsgBoxStyle.Exclamation, "DrateZo")
            Return
        End If
        carica_soggetto()
    End Sub

    ''' <summary>
    ''' Opens the subject list modally. On OK it takes column 0 of the current row as the id,
    ''' fetches the full record, shows its denominazione and stores the id in
    ''' infopagamento.fk_soggetto. Any exception, such as a grid with no current cell, is ignored,
    ''' and focus still returns to txtsoggetto.
    ''' </summary>
    Private Sub carica_soggetto()
        Try
            Dim finestra As New view_lista_anagrafica
            If finestra.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim mng As New manager_tabella_anagrafica(stringa_di_connesione)
                Dim dati As New tabella_anagrafica
                dati.id_anagrafica = finestra.dtgrid.Item(0, finestra.dtgrid.CurrentCell.RowIndex).Value
                dati = mng.dettagli_record(dati)
                txtsoggetto.Text = dati.denominazione
                infopagamento.fk_soggetto = dati.id_anagrafica
            End If
            finestra.Close()
            finestra = Nothing
        Catch ex As Exception

        End Try
        txtsoggetto.Focus()
    End Sub

    ''' <summary>
    ''' Prepares infopagamento for a new record. The id is 0, so btnelimina does nothing until a
    ''' record is loaded. The year comes from the current-year setting. fk_soggetto keeps the locked
    ''' subject (0 when none). data_incasso is copied from txtinc, which azzera_campi has just
    ''' emptied.
    ''' </summary>
    Private Sub azzera_variabili()
        With infopagamento
            .id_riepilogo_scadenza = 0
            .anno = My.Settings.anno_esercizio_incorso
            .fkbanca = 0
            .data_incasso = txtinc.Text
            .fk_idtipopagamento = 0
            .fk_soggetto = fksoggetto
            .fk_testata = 0
            .descrizione_tipo_pagamento = ""
            .annotazione = ""
            .entrate = 0
            .uscite = 0
            .saldata = False
            .annotazione = ""
            .acconto = 0
            .fattura_sdi = ""
            .fk_causale_pagamento = Nothing
            .assegno_numero = ""
            .fkrisorsa = Nothing
            .modalita_pagamento = ""
        End With
        ass = False
    End Sub

    ''' <summary>
    ''' Clears the controls for a new entry and re-enables the payment-reason box. The subject text
    ''' is kept when a subject is locked, matching azzera_variabili, which keeps fk_soggetto.
    ''' Emptying the combo texts does not change the stored keys; azzera_variabili resets those.
    ''' </summary>
    Private Sub azzera_campi()
        txtds.Enabled = True
        txtdatadocumento.Text = Date.Today
        txtinc.Text = ""
        cmbbanca.Text = ""
        cmbpagamenti.Text = ""
        If fksoggetto = 0 Then txtsoggetto.Text = ""
        txtentrate.Text = ""
        txtuscite.Text = ""
        chksalda.Checked = False
        txtds.Text = ""
        txtcomm.Text = ""
        txtacconto.Text = ""
        txtfatturasdi.Text = ""
        txtass.Text = ""
        txtrisorsa.Text = ""
        cmbmodpag.Text = ""
    End Sub

    ''' <summary>
    ''' Same reset sequence as Ctrl+N in the form's KeyDown, and also hides the cheque list.
    ''' </summary>
    Private Sub btnnuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnnuovo.Click
        azzera_campi()
        azzera_variabili()
        nuovo = True
        eseguiop = False
        txtentrate.Enabled = True
        txtuscite.Enabled = True
        ListBox1.Visible = False
        txtdatadocumento.Focus()
    End Sub

    ''' <summary>
    ''' Clears the global avvio_lista_pagamenti flag and infpag_generale, then closes the shared
    ''' search window. Any error during cleanup is ignored.
    ''' </summary>
    Private Sub view_dettagli_scadenziario_pagamenti_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        avvio_lista_pagamenti = False
        Try
            view_lst.Close()
            view_lst = Nothing
            infpag_generale = Nothing
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Asks for confirmation only when something was typed and neither a save nor a delete
    ''' followed.
    ''' </summary>
    Private Sub view_dettagli_scadenziario_pagamenti_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If eseguiop = False And tastiera = True Then
            MsgBox("Attenzione non è stato salvata l'operazione", MsgBoxStyle.Exclamation, "DrateZo")
            Dim ris As Integer = MsgBox("Vuoi chiudere lo stesso senza salvare?", MsgBoxStyle.YesNo, "DrateZo")
            ' The No answer keeps the form open.
            If ris = vbNo Then
                e.Cancel = True
            End If
        End If

    End Sub
    ''' <summary>
    ''' F5 saves through salva_pag. Ctrl+N repeats the reset of btnnuovo, but leaves the cheque list
    ''' as it is.
    ''' </summary>
    Private Sub view_dettagli_scadenziario_pagamenti_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F5 Then
            salva_pag()
            ' salva_pag sets eseguiop only when the record is saved.
        End If
        If e.Control And e.KeyCode = Keys.N Then
            azzera_campi()
            azzera_variabili()
            nuovo = True
            eseguiop = False
            txtentrate.Enabled = True
            txtuscite.Enabled = True
            txtdatadocumento.Focus()
        End If
    End Sub

    Private Sub view_dettagli_scadenziario_pagamenti_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        tastiera = True
    End Sub

    ''' <summary>
    ''' The combos are filled before any record is loaded. A preset subject is copied into the
    ''' record and shown by name. The preset movement list is attached only when it has items.
    ''' </summary>
    Private Sub view_dettagli_scadenziario_pagamenti_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtdatadocumento.Text = Date.Today
        nuovo = True
        carica_banche()
        carica_tipi_pagamenti()
        infpag_generale = New tabella_riepilogo_scadenza_pagamenti_documenti
        If Not fksoggetto = Nothing Then
            infopagamento.fk_soggetto = fksoggetto
            txtsoggetto.Text = descsogg
        End If
        If Not IsNothing(elenco_magazzino) Then
            If elenco_magazzino.Count > 0 Then
                infopagamento.elenco_movimenti = elenco_magazzino
            End If
        End If
        ' Opening an existing record: nuovo becomes False, and if the manager returns nothing the
        ' form disposes itself.
        If apripagamentodamagazzino = True Then
            nuovo = False

            infopagamento.id_riepilogo_scadenza = idpagamento
            infopagamento.anno = annopagamento
            infopagamento = mng.dettagli_record(infopagamento)
            If Not IsNothing(infopagamento) Then
                txtdatadocumento.Text = infopagamento.scadenza
                txtfatturasdi.Text = infopagamento.fattura_sdi
                If IsDate(infopagamento.data_incasso) Then
                    txtinc.Text = infopagamento.data_incasso
                Else
                    txtinc.Text = ""
                End If

                cmbbanca.Text = infopagamento.descrizione_banca
                cmbpagamenti.Text = infopagamento.descrizione_tipo_pagamento
                txtsoggetto.Text = infopagamento.soggetto
                ' A record whose fk_testata is nonzero has its reason text locked, which also
                ' makes btncreacaus and btncercacaus do nothing. In this path the reason text is
                ' not filled in.
                If infopagamento.fk_testata = 0 Then
                    txtds.Text = infopagamento.causale_pagamento
                    txtds.Enabled = True
                Else
                    txtds.Enabled = False

                End If

                txtacconto.Text = infopagamento.acconto
                txtcomm.Text = infopagamento.annotazione
                txtentrate.Text = infopagamento.entrate
                txtuscite.Text = infopagamento.uscite
                chksalda.Checked = infopagamento.saldata
                txtass.Text = infopagamento.assegno_numero
                ' Copying the loaded subject into fksoggetto locks the subject for the rest of the
                ' session.
                fksoggetto = infopagamento.fk_soggetto
                txtrisorsa.Text = infopagamento.risorsa
                cmbmodpag.Text = infopagamento.modalita_pagamento
            Else
                Me.Dispose()
            End If
        End If
    End Sub

    Private Sub btnsalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsalva.Click
        salva_pag()
        ListBox1.Visible = False
    End Sub
    ''' <summary>
    ''' Validates the due date and applies the demo limit. It assigns a new id when inserting,
    ''' copies every control into infopagamento and rejects a record that has both income and
    ''' expense. It then inserts or updates. When the manager reports failure nothing is reset, no
    ''' message appears and eseguiop keeps its value.
    ''' </summary>
    Private Sub salva_pag()

        If Not IsDate(txtdatadocumento.Text) Then
            MsgBox("Specificare una data corretta", MsgBoxStyle.Critical, "DrateZo")
            Return
        End If

        txtdatadocumento.Focus()

        ' In demo mode, saving stops once mng.conta_documenti reports more than 10 records.
        If demo_licenza = "SI" Then
            Dim mng As New manager_tabella_riepilogo_scadenza_pagamento_documenti(stringa_di_connesione)
            Dim conta As Integer = mng.conta_documenti
            If conta > 10 Then
                MsgBox("Attenzione sei in modalità demo non puoi eseguire più di dieci ooperazioni", MsgBoxStyle.Exclamation, "DrateZo")

                Return
            End If
        End If

        If nuovo Then
            ' The id is read from the year's counter on every attempt while nuovo is True, so a
            ' save rejected further down takes a fresh value next time.
            infopagamento.id_riepilogo_scadenza = mng.contatore_record(My.Settings.anno_esercizio_incorso)
            infopagamento.anno = My.Settings.anno_esercizio_incorso
        End If
        infopagamento.scadenza = txtdatadocumento.Text
        infopagamento.data_incasso = txtinc.Text
        infopagamento.causale_pagamento = txtds.Text
        infopagamento.fattura_sdi = txtfatturasdi.Text
        infopagamento.assegno_numero = txtass.Text
        infopagamento.modalita_pagamento = cmbmodpag.Text
        ' Text that is not numeric is stored as 0. The amount boxes turn a typed '.' into ',', so
        ' amounts are entered with a comma decimal separator, for example "12,50".
        If IsNumeric(txtentrate.Text) Then
            infopagamento.entrate = txtentrate.Text
        Else
            infopagamento.entrate = 0
        End If
        If IsNumeric(txtuscite.Text) Then
            infopagamento.uscite = txtuscite.Text
        Else
            infopagamento.uscite = 0
        End If
        If IsNumeric(txtacconto.Text) Then
            infopagamento.acconto = txtacconto.Text
        Else
            infopagamento.acconto = 0
        End If
        infopagamento.saldata = chksalda.Checked

        infopagamento.annotazione = txtcomm.Text
        ' A settled record gets its acconto forced to the full amount. For example, entrate 150
        ' with acconto 50 becomes acconto 150.
        If infopagamento.saldata = True Then
            If infopagamento.entrate > 0 Then
                infopagamento.acconto = infopagamento.entrate
            End If
            If infopagamento.uscite > 0 Then
                infopagamento.acconto = infopagamento.uscite
            End If

        End If
        ' This check comes after the id has been assigned but before anything is written, so a
        ' record with both amounts above 0 is never stored.
        If infopagamento.entrate > 0 And infopagamento.uscite > 0 Then
            MsgBox("Specificare solo se entrata o uscita", MsgBoxStyle.Exclamation, "DrateZo")

            Return
        End If
        If nuovo Then
            If mng.inserimento_record(infopagamento) Then
                ' A cheque reason removes the used number from the cheque table, so the next
                ' txtass_GotFocus no longer lists it.
                If ass = True Then
                    Dim mngass As New manager_tabella_assegni(stringa_di_connesione)
                    Dim tb As New tabella_numero_assegni
                    tb.numero_assegno = infopagamento.assegno_numero
                    mngass.elimina_assegno(tb)
                    tb = Nothing
                    mngass = Nothing
                End If

                nuovo = False

                MsgBox("Inserimento avvenuto con successo", MsgBoxStyle.Information, "DrateZo")
                ' A form opened with warehouse movements disposes itself after one successful
                ' insert.
                If elenco_magazzino.Count > 0 Then
                    Dispose()
                End If
                ' After an insert the form is reset for the next entry rather than staying on the
                ' saved record. An update, by contrast, keeps the record on screen.
                azzera_campi()
                azzera_variabili()
                nuovo = True
                eseguiop = True
                txtentrate.Enabled = True
                txtuscite.Enabled = True
                ListBox1.Visible = False
                txtdatadocumento.Focus()
            End If
        Else
            If mng.aggiornamento_record(infopagamento) Then

                nuovo = False

                MsgBox("Aggiornamento avvenuto con successo", MsgBoxStyle.Information, "DrateZo")
                eseguiop = True
            End If
        End If
        txtdatadocumento.Focus()
        ass = False
        ListBox1.Visible = False
    End Sub

    Private Sub cmbbanca_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbbanca.SelectedIndexChanged


    End Sub

    ''' <summary>
    ''' Fires only on a choice made by the user. Setting cmbbanca.Text in Load or btncerca therefore
    ''' leaves the loaded fkbanca unchanged.
    ''' </summary>
    Private Sub cmbbanca_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbbanca.SelectionChangeCommitted
        infopagamento.fkbanca = cmbbanca.SelectedItem.value
    End Sub

    ''' <summary>
    ''' Unlike the bank combo, this runs on every index change, including changes made by code, and
    ''' stores the selected item's value.
    ''' </summary>
    Private Sub cmbpagamenti_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbpagamenti.SelectedIndexChanged
        infopagamento.fk_idtipopagamento = cmbpagamenti.SelectedItem.value
    End Sub

    ''' <summary>
    ''' Opens the subject form without waiting, so new subjects can be created. The same subject
    ''' lock applies.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Not fksoggetto = Nothing Then
            MsgBox("Soggetto bloccato", MsgBoxStyle.Exclamation, "DrateZo")
            Return
        End If

        Dim finestra As New view_anagrafica()

        finestra.Show()
    End Sub

    ''' <summary>
    ''' After the bank form returns OK, the combo is rebuilt and both the key and the shown text are
    ''' cleared, because the old selection no longer points into the new item list.
    ''' </summary>
    Private Sub btnaggbanca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnaggbanca.Click
        Try
            Dim finestra As New view_nostrebanche
            If finestra.ShowDialog = Windows.Forms.DialogResult.OK Then
                carica_banche()
                infopagamento.fkbanca = Nothing
                cmbbanca.Text = ""
            End If
            finestra.Close()
            finestra = Nothing
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same rebuild-and-clear pattern as btnaggbanca_Click, for payment types.
    ''' </summary>
    Private Sub btnaggtppag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnaggtppag.Click
        Try
            Dim finestra As New view_tipi_pagamenti
            If finestra.ShowDialog = Windows.Forms.DialogResult.OK Then
                carica_tipi_pagamenti()
                infopagamento.fk_idtipopagamento = Nothing
                cmbpagamenti.Text = ""
            End If
            finestra.Close()
            finestra = Nothing
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Reads the id from column 0 and the year from column 13 of the list's current row, then
    ''' fetches the record. If the record is found it becomes the one being edited, with nuovo
    ''' False. Exceptions are ignored.
    ''' </summary>
    Private Sub btncerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncerca.Click
        Try
            If view_lst.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim cercato As New tabella_riepilogo_scadenza_pagamenti_documenti
                cercato.id_riepilogo_scadenza = view_lst.dtgridpag.Item(0, view_lst.dtgridpag.CurrentCell.RowIndex).Value
                cercato.anno = view_lst.dtgridpag.Item(13, view_lst.dtgridpag.CurrentCell.RowIndex).Value
                cercato = mng.dettagli_record(cercato)
                If IsNothing(cercato) Then
                    Return
                End If
                nuovo = False
                infopagamento = cercato

                txtdatadocumento.Text = infopagamento.scadenza
                txtfatturasdi.Text = infopagamento.fattura_sdi
                If IsDate(infopagamento.data_incasso) Then
                    txtinc.Text = infopagamento.data_incasso
                Else
                    txtinc.Text = ""
                End If
                cmbbanca.Text = infopagamento.descrizione_banca
                cmbpagamenti.Text = infopagamento.descrizione_tipo_pagamento
                txtsoggetto.Text = infopagamento.soggetto
                ' Records with a nonzero fk_testata show the reason text from column 5 of the list
                ' row and keep it locked.
                If infopagamento.fk_testata = 0 Then
                    txtds.Text = infopagamento.causale_pagamento
                    txtds.Enabled = True
                Else
                    txtds.Text = view_lst.dtgridpag.Item(5, view_lst.dtgridpag.CurrentCell.RowIndex).Value
                    txtds.Enabled = False
                End If

                txtacconto.Text = infopagamento.acconto
                txtcomm.Text = infopagamento.annotazione
                txtentrate.Text = infopagamento.entrate
                txtuscite.Text = infopagamento.uscite
                chksalda.Checked = infopagamento.saldata
                txtass.Text = infopagamento.assegno_numero
                txtrisorsa.Text = infopagamento.risorsa
                cmbmodpag.Text = infopagamento.modalita_pagamento
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Deletes only a record whose id is above 0, which means one loaded by Load or by a search.
    ''' eseguiop is set even when nothing was deleted, so closing will not warn.
    ''' </summary>
    Private Sub btnelimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnelimina.Click
        If infopagamento.id_riepilogo_scadenza > 0 Then
            If mng.elimina_record(infopagamento) = True Then
                If apripagamentodamagazzino = True Then
                    Dispose()
                End If
                azzera_campi()
                azzera_variabili()
                nuovo = True
            End If
        End If
        txtentrate.Enabled = True
        txtuscite.Enabled = True
        eseguiop = True
    End Sub

    Private Sub chksalda_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chksalda.CheckedChanged

    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Try
            Dim finestra As New view_calendario
            If finestra.ShowDialog = Windows.Forms.DialogResult.OK Then
                txtinc.Text = finestra.dataselezionata
            End If
            finestra.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Enter moves to the cheque number when the reason requires a cheque, otherwise to the
    ''' annotation.
    ''' </summary>
    Private Sub txtentrate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtentrate.KeyDown
        If e.KeyCode = Keys.Enter Then
            If ass Then
                txtass.Focus()

            Else
                txtcomm.Focus()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Turns '.' into ',' so amounts reach IsNumeric in salva_pag with a comma decimal separator.
    ''' </summary>
    Private Sub txtentrate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtentrate.KeyPress
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
    End Sub

    Private Sub txtentrate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtentrate.TextChanged

    End Sub

    Private Sub txtuscite_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtuscite.KeyDown
        If e.KeyCode = Keys.Enter Then
            If ass Then
                txtass.Focus()

            Else
                txtcomm.Focus()
            End If

        End If
    End Sub

    Private Sub txtuscite_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtuscite.KeyPress
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
    End Sub

    Private Sub txtuscite_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtuscite.TextChanged

    End Sub

    ''' <summary>
    ''' Opens the payment-reason form without waiting. It is refused while the reason box is locked
    ''' for a record with a nonzero fk_testata.
    ''' </summary>
    Private Sub btncreacaus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncreacaus.Click
        If txtds.Enabled = False Then
            Return
        End If
        Dim finestra As New view_causali_pagamenti
        finestra.Show()
    End Sub

    Private Sub btncercacaus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncercacaus.Click
        If txtds.Enabled = False Then
            Return
        End If
        carica_caus()
    End Sub
    ''' <summary>
    ''' On OK it reads the current row. Columns 1 and 2 become the "code - description" text, column
    ''' 0 becomes fk_causale_pagamento and column 4 becomes ass. Column 3 set to "-" allows only
    ''' expenses and "+" allows only income. Any other value leaves both amount boxes as they were.
    ''' </summary>
    Private Sub carica_caus()
        Try
            Dim finestra As New view_causali_pagamenti
            If finestra.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim mng As New manager_causali_pagamento(stringa_di_connesione)
                txtds.Text = finestra.dtgrid.Item(1, finestra.dtgrid.CurrentCell.RowIndex).Value & " - " & finestra.dtgrid.Item(2, finestra.dtgrid.CurrentCell.RowIndex).Value
                infopagamento.fk_causale_pagamento = finestra.dtgrid.Item(0, finestra.dtgrid.CurrentCell.RowIndex).Value
                If finestra.dtgrid.Item(3, finestra.dtgrid.CurrentCell.RowIndex).Value = "-" Then
                    txtentrate.Enabled = False
                    txtuscite.Enabled = True
                    txtuscite.Focus()
                End If
                If finestra.dtgrid.Item(3, finestra.dtgrid.CurrentCell.RowIndex).Value = "+" Then
                    txtentrate.Enabled = True
                    txtuscite.Enabled = False
                    txtentrate.Focus()
                End If
                ass = finestra.dtgrid.Item(4, finestra.dtgrid.CurrentCell.RowIndex).Value


            End If
            finestra.Close()
            finestra = Nothing
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Opens the cheque-number form modally. The list of numbers shown in ListBox1 is reloaded the
    ''' next time txtass gets focus.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim finestra As New view_assegni
        finestra.ShowDialog()
    End Sub

    ''' <summary>
    ''' The list is shown only for cheque reasons and is rebuilt from the cheque table on every
    ''' focus, so numbers deleted by salva_pag disappear.
    ''' </summary>
    Private Sub txtass_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtass.GotFocus
        If ass = True Then
            ListBox1.Visible = True
        Else
            ListBox1.Visible = False
        End If
        Try
            If ass = True Then
                ListBox1.Items.Clear()
                Dim mng As New manager_tabella_assegni(stringa_di_connesione)
                Dim dati As New List(Of tabella_numero_assegni)
                dati = mng.elenco_record
                If Not IsNothing(dati) Then
                    For i As Integer = 0 To dati.Count - 1
                        ListBox1.Items.Add(dati(i).numero_assegno)
                    Next
                    dati = Nothing
                End If
                mng = Nothing
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Enter copies the list's current selection into the box and hides the list.
    ''' </summary>
    Private Sub txtass_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtass.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtass.Text = ListBox1.SelectedItem
            ListBox1.Visible = False
        End If
    End Sub

    Private Sub txtass_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtass.LostFocus

    End Sub

    Private Sub txtass_StyleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtass.StyleChanged


    End Sub

    ''' <summary>
    ''' Selects every listed number that starts with the typed text and deselects the others. For
    ''' example, with 100, 105 and 200 listed, typing "10" marks 100 and 105 and clears 200. The
    ''' Enter handlers then copy ListBox1.SelectedItem.
    ''' </summary>
    Private Sub txtass_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtass.TextChanged
        With ListBox1
            For i As Integer = 0 To .Items.Count - 1
                If .Items(i).StartsWith(txtass.Text) Then
                    .SelectedIndices.Add(i) ' item found, select it
                Else
                    .SelectedIndices.Remove(i) ' no match found, make sure item not selected
                End If
            Next
        End With
    End Sub

    Private Sub ListBox1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.DoubleClick
        txtass.Text = ListBox1.SelectedItem
        ListBox1.Visible = False
    End Sub

    Private Sub ListBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtass.Text = ListBox1.SelectedItem
            ListBox1.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The list closes as soon as it loses focus, so it only serves while the user is choosing.
    ''' </summary>
    Private Sub ListBox1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.LostFocus
        ListBox1.Visible = False
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' F2 opens the reason list. Enter moves to the subject. F1 asks for a reason code and looks it
    ''' up through dettagli_record_per_codice, then applies the same text, sign and cheque rules as
    ''' carica_caus. If no reason matches the code, nothing changes.
    ''' </summary>
    Private Sub txtds_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtds.KeyDown
        If e.KeyCode = Keys.F2 Then
            carica_caus()
        End If
        If e.KeyCode = Keys.Enter Then
            txtsoggetto.Focus()
        End If
        If e.KeyCode = Keys.F1 Then
            Dim codice As String
            codice = InputBox("Codice operazione", "DrateZo")
            Dim mng As New manager_causali_pagamento(stringa_di_connesione)
            Dim dati As New tabella_causali_pagamenti
            dati.codice_causale = codice
            dati = mng.dettagli_record_per_codice(dati)
            mng = Nothing
            If Not IsNothing(dati) Then
                txtds.Text = dati.codice_causale & " - " & dati.descrizione_causale
                infopagamento.fk_causale_pagamento = dati.idcausale
                If dati.segno = "-" Then
                    txtentrate.Enabled = False
                    txtuscite.Enabled = True
                    txtuscite.Focus()
                End If
                If dati.segno = "+" Then
                    txtentrate.Enabled = True
                    txtuscite.Enabled = False
                    txtentrate.Focus()
                End If
                ass = dati.assegno
                dati = Nothing
            End If

        End If
    End Sub

    Private Sub txtds_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtds.TextChanged

    End Sub

    ''' <summary>
    ''' F1 looks up a subject unless one is locked, and Enter moves to the reason box.
    ''' </summary>
    Private Sub txtsoggetto_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtsoggetto.KeyDown
        If e.KeyCode = Keys.F1 Then
            If Not fksoggetto = Nothing Then
                MsgBox("Soggetto bloccato", MsgBoxStyle.Exclamation, "DrateZo")
                Return
            End If
            carica_soggetto()
        End If

        If e.KeyCode = Keys.Enter Then
            txtds.Focus()

        End If
    End Sub

    Private Sub txtsoggetto_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtsoggetto.TextChanged

    End Sub


    ''' <summary>
    ''' F1 picks the due date from the calendar and then moves to the payment date. Enter moves to
    ''' the subject.
    ''' </summary>
    Private Sub txtdatadocumento_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtdatadocumento.KeyDown
        If e.KeyCode = Keys.F1 Then
            Try
                Dim finestra As New view_calendario
                If finestra.ShowDialog = Windows.Forms.DialogResult.OK Then
                    txtdatadocumento.Text = finestra.dataselezionata
                    txtinc.Focus()

                End If
                finestra.Dispose()
            Catch ex As Exception

            End Try
        End If
        If e.KeyCode = Keys.Enter Then
            txtsoggetto.Focus()

        End If
    End Sub


    Private Sub txtdatadocumento_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Selects the whole payment date on focus, so typing replaces it instead of inserting into the
    ''' mask.
    ''' </summary>
    Private Sub txtinc_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtinc.GotFocus
        txtinc.SelectionStart = 0
        txtinc.SelectionLength = txtinc.TextLength
    End Sub

    ''' <summary>
    ''' F1 fills the payment date from the calendar.
    ''' </summary>
    Private Sub txtinc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtinc.KeyDown
        If e.KeyCode = Keys.F1 Then
            Try
                Dim finestra As New view_calendario
                If finestra.ShowDialog = Windows.Forms.DialogResult.OK Then
                    txtinc.Text = finestra.dataselezionata
                    txtinc.Focus()

                End If
                finestra.Dispose()
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub txtinc_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles txtinc.MaskInputRejected

    End Sub

    Private Sub btnrisorsa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrisorsa.Click
        carica_risorsa()
    End Sub
    ''' <summary>
    ''' Sets attivadoppoclick before showing the resource list. On OK, column 0 of the current row
    ''' becomes fkrisorsa and column 1 the text shown. Errors are ignored and focus returns to the
    ''' subject.
    ''' </summary>
    Private Sub carica_risorsa()
        Try
            Dim finestra As New view_risorsa
            finestra.attivadoppoclick = True
            If finestra.ShowDialog = Windows.Forms.DialogResult.OK Then
                infopagamento.fkrisorsa = finestra.dtgrid.Item(0, finestra.dtgrid.CurrentCell.RowIndex).Value
                txtrisorsa.Text = finestra.dtgrid.Item(1, finestra.dtgrid.CurrentCell.RowIndex).Value
            End If
            finestra.Close()
            finestra = Nothing
        Catch ex As Exception

        End Try
        txtsoggetto.Focus()
    End Sub

    ''' <summary>
    ''' F1 opens the same resource lookup as btnrisorsa.
    ''' </summary>
    Private Sub txtrisorsa_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtrisorsa.KeyDown
        If e.KeyCode = Keys.F1 Then
            carica_risorsa()
        End If
    End Sub
End Class
