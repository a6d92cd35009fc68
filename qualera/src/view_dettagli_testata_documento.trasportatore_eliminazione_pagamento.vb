' Part of the document header form: it checks the item grid for blank rows, appends lot codes,
' opens the certificate, picks a carrier and its plates, prints and saves the payment schedule,
' deletes or closes the document, and pushes row quantities and prices to stock. The methods share
' the form's info_testata header record, the info_tipodoc type flags carico and scarico, the item
' grid DataGridView1 and the payment grid dtgridpag. Each database step builds its own manager
' from stringa_di_connesione. Button15 sets info_testata.fk_trasportatore, and Button14 refuses to
' run until that value is above zero.
Imports ixtelio

Partial Public Class view_dettagli_testata_documento
    Inherits System.Windows.Forms.Form

    'variabile oggetto utilizzata in diversi punti della classe
    'variabile usata per capire se ci sono anomalie sul documento

    '-------------------------------------------------------------------------------------------
    ' funzione che controlla se sono state inserite delle righe vuote 
    ' restituisce TRUE nel caso si è verificato
    '------------------------------------------------------------------------------------------
    Public Function controllo_righe_vuoto() As Boolean
        ' The result starts False and becomes True as soon as any row qualifies. The loop does not
        ' stop there, so later rows cannot set it back to False.
        controllo_righe_vuoto = False
        Try
            For I = 0 To Me.DataGridView1.Rows.Count - 1
                ' A row counts as empty when columns 3, 5 and 9 all compare equal to "". In Visual
                ' Basic a Nothing cell value also equals "", so cells that were never filled count
                ' as empty too.
                If Me.DataGridView1(3, I).Value = "" And Me.DataGridView1(5, I).Value = "" And Me.DataGridView1(9, I).Value = "" Then
                    controllo_righe_vuoto = True
                End If
            Next
        Catch ex As Exception
        End Try
        ' If reading a cell throws, the exception is swallowed and whatever value was reached
        ' before it is returned.
        Return controllo_righe_vuoto
    End Function


    Private Sub chklotti_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chklotti.CheckedChanged
        ' The lot option clears the variant option only when it is being checked. Unchecking it
        ' leaves chkvarianti as it is.
        If chklotti.Checked = True Then
            chkvarianti.Checked = False
        End If
        ' Focus goes back to the barcode box after either change, so scanning can go on.
        txtbarcode.Focus()
    End Sub
    '----------------------------------------------------------------------------------------------
    '       CODICE EVENTO PER CLICK PER CREARE LOTTI
    '----------------------------------------------------------------------------------------------
    Private Sub GeneraNumeroDiPosizioneToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GeneraNumeroDiPosizioneToolStripMenuItem.Click
        Try
            Dim info As tabella_articoli
            Dim iindex As Integer
            ' Column 11 holds the product id. A non-numeric value is written back as 0, so the ">
            ' 0" test below skips the row instead of failing on the comparison.
            If Not IsNumeric(DataGridView1(11, DataGridView1.CurrentCell.RowIndex).Value) Then
                DataGridView1(11, DataGridView1.CurrentCell.RowIndex).Value = 0
            End If
            If DataGridView1(11, DataGridView1.CurrentCell.RowIndex).Value > 0 Then
                'richiamo indice del record selezionato
                iindex = DataGridView1.CurrentCell.RowIndex
                'richiamo classe per i dettagli sull'articolo
                info = New tabella_articoli
                ' The article details are read only to get codice_lotto for the product in column
                ' 11.
                Dim mng_dett As New manager_tabella_articoli(stringa_di_connesione)
                'passo il valore delle variabile al manager
                info.id_prodotto = DataGridView1(11, DataGridView1.CurrentCell.RowIndex).Value
                'prendo le info dell'articolo
                info = mng_dett.dettagli_record(info)
                ' If dettagli_record returns Nothing, the branch below is skipped and the row is
                ' left unchanged.
                mng_dett = Nothing
                'controllo se ci sono variabili
                If Not IsNothing(info) Then
                    'carcio colonna variante
                    DataGridView1(9, DataGridView1.CurrentCell.RowIndex).Value = _
                    DataGridView1(9, DataGridView1.CurrentCell.RowIndex).Value & vbCrLf & _
                    Me.txtnum.Text & _
                    Replace(Me.txtdatadocumento.Text, "/", "") & info.codice_lotto & _
                    iindex

                    'rilancio il salvataggio del rigo
                    Call salva_rigo()
                    ' salva_rigo is called after the cell is changed, so the appended lot text is
                    ' saved with the row.
                    info = Nothing
                End If
            End If
        Catch ex As Exception
            ' Any failure, including a missing current cell, is shown in a message box instead of
            ' being thrown.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "DrateZo")
        End Try
    End Sub

    Private Sub StampaCertificatoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StampaCertificatoToolStripMenuItem.Click
        ' Without a selected cell there is no row to read, so nothing opens.
        If DataGridView1.CurrentCell Is Nothing Then Exit Sub
        ' The certificate form gets the product id (column 11), the lot or variant text (column
        ' 9), column 18 (which aggiorna_colli_prezzo_qta_magazzino reads as quantity) and the
        ' customer text from txtanagrafica.
        Dim form_analitica As New view_analitica(DataGridView1(11, DataGridView1.CurrentCell.RowIndex).Value, _
                                                     DataGridView1(9, DataGridView1.CurrentCell.RowIndex).Value, _
                                                     DataGridView1(18, DataGridView1.CurrentCell.RowIndex).Value, _
                                                     Me.txtanagrafica.Text)

        form_analitica.ShowDialog()
    End Sub

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        ' A carrier must be chosen first through Button15. Its id is what limits the plate list.
        If info_testata.fk_trasportatore > 0 Then
            Dim view_targhe_delete As New view_targhe(info_testata.fk_trasportatore)
            If view_targhe_delete.ShowDialog = Windows.Forms.DialogResult.OK Then
                'carico la targa trovata sul campo
                Dim valore_selezionato As String
                ' Column 2 of the chosen plate row is expected to look like "tractor/trailer". The
                ' trailing "/ " makes sure Split returns at least two parts. For example, "AB123"
                ' gives "AB123" and " ", so txtmot ends up empty after Trim. "AB123/XY45" gives
                ' "AB123", "XY45" and " ".
                valore_selezionato = view_targhe_delete.dtgrid.Item(2, view_targhe_delete.dtgrid.CurrentCell.RowIndex).Value & "/ "
                Dim parti As String() = valore_selezionato.Split(New Char() {"/"c}) ' carico valore in un vettore con divisore /
                ' The first part goes to txtrimorchio untrimmed. Only the second part is trimmed.
                txtrimorchio.Text = parti(0) 'targa
                txtmot.Text = Trim(parti(1)) 'mothrina
            End If

        Else
            MsgBox("Specificare il trasportatore", MsgBoxStyle.Exclamation, "DrateZo")
        End If
    End Sub

    Private Sub btnlista_listino_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnlista_listino.Click

    End Sub

    Private Sub ToolStripButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton7.Click
        ' Validate commits any pending edit in the payment grid, so the last typed value is
        ' included in the printout.
        Me.Validate()
        Dim lista_stampa_date As New List(Of tabella_riepilogo_scadenza_pagamenti_documenti)
        Dim i As Integer
        Dim info As tabella_riepilogo_scadenza_pagamenti_documenti
        Dim name As String
        Dim infosoggetto As String
        Dim inforazienda As String
        Dim corpo As String
        ' The name is asked for before the grid is checked, so the prompt appears even when there
        ' are no payment rows.
        Dim soggetto As String = InputBox("Soggetto incaricato:", "Informativa")

        ' Each payment row gives one print line, built from column 1 as the due date, column 3 as
        ' the amount and column 7 as the note.
        For i = 0 To Me.dtgridpag.RowCount - 1
            info = New tabella_riepilogo_scadenza_pagamenti_documenti
            info.scadenza = dtgridpag(1, i).Value
            info.importo = dtgridpag(3, i).Value
            info.annotazione = dtgridpag(7, i).Value
            lista_stampa_date.Add(info)
            info = Nothing
        Next
        'se almeno c'è un dettaglio carico il tracciato della stampa
        If lista_stampa_date.Count > 0 Then
            ' The sender block comes from the company record infazz, one detail per line. The
            ' recipient block comes from the header text boxes on this form.
            name = infazz.denominazione
            inforazienda = infazz.indirizzo & vbCrLf & infazz.cap & " " & infazz.citta & " " & infazz.prov
            inforazienda = inforazienda & vbCrLf & "Tel. " & infazz.telefono
            inforazienda = inforazienda & vbCrLf & "E-Mail " & infazz.email
            inforazienda = inforazienda & vbCrLf & "Partita Iva: " & infazz.partita_iva
            inforazienda = inforazienda & vbCrLf & "Codice Univoco " & infazz.mio_codice_univoco
            infosoggetto = "Spettabile"
            infosoggetto = infosoggetto & vbCrLf & txtdenominazione.Text
            infosoggetto = infosoggetto & vbCrLf & txtindirizzo.Text
            infosoggetto = infosoggetto & vbCrLf & txtcap.Text & " " & txtcitta.Text & " " & txtprov.Text
            infosoggetto = infosoggetto & vbCrLf & "Partita Iva " & txtpiva.Text
            ' The body text joins the entered name with the document date from txtdatadocumento.
            corpo = "Con la presente Vi inviamo tramite il Sig. " & soggetto & " importo realtivo alle consegne del " & txtdatadocumento.Text
            Call stampa_rate(lista_stampa_date, name, inforazienda, infosoggetto, corpo)

        End If
    End Sub


    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        Try
            ' The contact form opens with the carrier box already checked. Its dialog result is
            ' ignored, and the form is disposed either way.
            Dim form_anagrfica_insert As New view_anagrafica
            form_anagrfica_insert.chktrasp.Checked = True
            If form_anagrfica_insert.ShowDialog() = Windows.Forms.DialogResult.OK Then
            End If
            form_anagrfica_insert.Dispose()
            form_anagrfica_insert = Nothing
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        Dim rit_info As New view_lista_anagrafica
        Dim info As New tabella_anagrafica
        Dim mng_info As New manager_tabella_anagrafica(stringa_di_connesione)

        'carico variabili di appoggio
        Dim a As Boolean = My.Settings.clienti
        Dim b As Boolean = My.Settings.fornitori
        Dim c As Boolean = My.Settings.trasportatori
        Dim d As Boolean = My.Settings.entrambi
        'assegno valore alla vaeriabile
        My.Settings.clienti = False
        My.Settings.fornitori = False
        My.Settings.trasportatori = True
        My.Settings.entrambi = False
        'eseguo salvataggio
        My.Settings.Save()
        My.Settings.Reload()
        If rit_info.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Column 0 of the chosen row is used as id_anagrafica to load the full contact record.
            info.id_anagrafica = rit_info.dtgrid(0, rit_info.dtgrid.CurrentCell.RowIndex).Value
            info = mng_info.dettagli_record(info)
            ' txttrasp2 shows the carrier's name, address, postcode, city, province and
            ' registration number on separate lines.
            Me.txttrasp2.Text = info.denominazione & vbCrLf & info.indirizzo & vbCrLf & info.cap & " " & info.citta & " " & info.prov & vbCrLf & "Iscrizione N.: " & info.codiceceiscrizione
            'carico la variabile
            info_testata.fk_trasportatore = info.id_anagrafica
            info_testata.denominazione_trasportatore = info.denominazione
        End If

        rit_info = Nothing
        'ripristino valore della applicazione
        My.Settings.clienti = a
        My.Settings.fornitori = b
        My.Settings.trasportatori = c
        My.Settings.entrambi = d
        'eseguo salvataggio
        My.Settings.Save()
        My.Settings.Reload()
    End Sub

    '-------------------------------------------------------------------------------------------------------------------------------------------
    ' GESTIONE BUTTON DI CONTROLLO 
    ' 1) ELIMINAZIONE
    ' 2) CHIUSURA DOCUNETO
    '-------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub ToolStripButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton9.Click
        'se l'utente karica il pulsante di elimina allora tolgo il settao anomalie a falso
        anomalie = False
        Dim mng_tipo As New manager_tabella_tipo_documenti(stringa_di_connesione) 'gestione numero documento
        Dim info_tipo As New tabella_tipo_documenti 'qui carico il tipo documento
        ' The document type is read before asking, so its numbering state can be adjusted after
        ' the delete.
        info_tipo.id_tipodocumento = info_testata.fk_tipodoc  'passo id testata del tipo documento testata relativa per ricavare numerazione e modalità
        info_tipo = mng_tipodoc.dettagli_record(info_tipo) 'carico info
        Dim conferma_delete As Integer = MsgBox("Sei sicuro di voler eliminare il documento", MsgBoxStyle.YesNo, "DrateZo")
        ' On No the document is kept and nothing else happens.
        If conferma_delete = vbNo Then
        Else
            Dim mng As New manager_tabella_testata_documenti(stringa_di_connesione)
            'CONTROLLO SE VOGLIO VISUALIZZARE IL DOCUMENTO ORIGINALE E RIMUOVERE COMUNQUE I RIFERIMENTI SL MAGAZZINO
            Dim elimina_righi_magazzino As Integer = MsgBox("Voui rimuovere i riferimenti Numero,Data,e Tipo documento dal magazzino", MsgBoxStyle.YesNo, "DrateZo")
            Dim visualizza_originale_elimina_doc As Boolean = False
            ' Only on Yes is rimuoviriferimenti set, asking the delete to also remove
            ' number, date and type references from stock.
            If elimina_righi_magazzino = vbYes Then
                visualizza_originale_elimina_doc = True
            Else
            End If
            info_testata.rimuoviriferimenti = visualizza_originale_elimina_doc
            ' Nothing below runs unless elimina_record reports success. On failure the form stays
            ' open.
            If mng.elimina_record(info_testata) = True Then
                'diminuisco il numeratore in caso di eliminazione
                If info_tipo.disattiva_numerazione = False Then
                    ' The counter goes back only when the deleted document holds the latest
                    ' number. For example, with the counter at 57, deleting document 57 sets it to
                    ' 56, so 57 is reused. Deleting 55 leaves it at 57.
                    If info_tipo.numero_documento = info_testata.numero_documento Then
                        info_tipo.numero_documento = info_tipo.numero_documento - 1
                        mng_tipo.aggiornamento_record(info_tipo)

                    End If
                End If
                info_tipo = Nothing
                mng_tipo = Nothing
                ' Errors while refreshing the list form fdoc are swallowed, so the form still
                ' closes after a successful delete.
                Try
                    fdoc.carica_documenti()
                Catch ex As Exception
                End Try
                Me.Dispose()

            End If
            mng = Nothing
        End If

    End Sub

    Private Sub ToolStripButton10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton10.Click
        Dim mng_test As manager_tabella_testata_documenti
        Dim conferma_exit As Integer = MsgBox("Sei sicuro di voler uscire dal documento", MsgBoxStyle.YesNo, "DrateZo")
        If conferma_exit = vbNo Then
        Else
            ' On confirmation the VAT totals are recalculated with False before the document is
            ' unlocked for the user, and then the form is disposed.
            Call conteggio_iva(False)
            mng_test = New manager_tabella_testata_documenti(stringa_di_connesione)
            mng_test.sblocca_documento_da_utente(info_testata)
            Me.Dispose()
        End If
    End Sub

#Region "LATO PAGAMENTI"


    ''' <summary>
    ''' Saves the current payment grid row as one scheduled payment linked to the open header.
    ''' </summary>
    Private Sub salva_pagamento()
        'valido i valori
        Me.Validate()
        'imposto puntatore cursore su operattivo
        Me.Cursor = Cursors.WaitCursor

        Dim info_pagamenti As New tabella_riepilogo_scadenza_pagamenti_documenti
        Dim mng_pagamenti As New manager_tabella_riepilogo_scadenza_pagamento_documenti(stringa_di_connesione)
        Dim nuovo_record As Boolean = False

        'carico variabili sul documento (chiave primaria autoincremnetalante)
        If IsNumeric(dtgridpag.Item(0, dtgridpag.CurrentCell.RowIndex).Value) Then
            info_pagamenti.id_riepilogo_scadenza = dtgridpag.Item(0, dtgridpag.CurrentCell.RowIndex).Value
            nuovo_record = False
        Else
            info_pagamenti.id_riepilogo_scadenza = mng_pagamenti.contatore_record(info_testata.anno)
            ' Writing the id back makes the next save of the same row take the update path.
            dtgridpag.Item(0, dtgridpag.CurrentCell.RowIndex).Value = info_pagamenti.id_riepilogo_scadenza
            nuovo_record = True
        End If
        info_pagamenti.fk_testata = info_testata.id_testata
        info_pagamenti.fk_idtipopagamento = info_testata.fk_pagamento
        ' An invalid due date clears the cell and saves Date.MinValue.
        If IsDate(dtgridpag.Item(1, dtgridpag.CurrentCell.RowIndex).Value) Then
            info_pagamenti.scadenza = dtgridpag.Item(1, dtgridpag.CurrentCell.RowIndex).Value
        Else
            dtgridpag.Item(1, dtgridpag.CurrentCell.RowIndex).Value = ""
            info_pagamenti.scadenza = Date.MinValue
        End If

        'carico valori di entrate / uscite
        If info_tipodoc.carico = True Then
            If IsNumeric(dtgridpag.Item(2, dtgridpag.CurrentCell.RowIndex).Value) Then
                info_pagamenti.uscite = dtgridpag.Item(2, dtgridpag.CurrentCell.RowIndex).Value
                info_pagamenti.entrate = 0
            Else
                info_pagamenti.uscite = 0
            End If

        End If
        If info_tipodoc.scarico = True Then
            If IsNumeric(dtgridpag.Item(2, dtgridpag.CurrentCell.RowIndex).Value) Then
                info_pagamenti.entrate = dtgridpag.Item(2, dtgridpag.CurrentCell.RowIndex).Value
                info_pagamenti.uscite = 0
            Else
                info_pagamenti.entrate = 0

            End If
        End If
        ' Column 3 is stored as the paid flag and column 4 as the note. Bank, contact and year are
        ' copied from the header.
        info_pagamenti.saldata = dtgridpag.Item(3, dtgridpag.CurrentCell.RowIndex).Value
        info_pagamenti.annotazione = dtgridpag.Item(4, dtgridpag.CurrentCell.RowIndex).Value
        info_pagamenti.anno = info_testata.anno
        info_pagamenti.fk_soggetto = info_testata.fk_anagrafica
        info_pagamenti.fkbanca = info_testata.fk_banca


        'effttuo salvataggio sul database
        If nuovo_record = True Then
            If mng_pagamenti.inserimento_record(info_pagamenti) = True Then
                nuovo_record = False
            End If
        Else
            'salvo righe sul database
            If mng_pagamenti.aggiornamento_record(info_pagamenti) = True Then
                nuovo_record = False
            End If
        End If
        info_pagamenti = Nothing
        mng_pagamenti = Nothing
        Me.Cursor = Cursors.Default 'imposto puntatore su normale

        ' The grid is enabled and focused again after the cursor is reset, so editing can
        ' continue.
        dtgridpag.Enabled = True
        dtgridpag.Focus()

    End Sub
#End Region

    '------------------------------------------------------------------------------------------------
    ' 3) CICLO SU TUTTI I RIGHI DEL DOCUMENTO CON PREZZI RELATIVI E LI PASSO L'AGGIORNAMENTO
    ' DEL PREZZO E DELLA QUANTITA INSERITA NELLA TABELLA DEL MAGATTINO IN BASE SE IL DOCUEMNO
    ' è UN CARICO O UNO SCARICO
    '------------------------------------------------------------------------------------------------
    Private Sub aggiorna_colli_prezzo_qta_magazzino()
        Dim lista_moviemnti_magazzino As New List(Of tabella_movimenti_magazzino)
        Dim mng_moviemnti_magazzino As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
        Dim i As Integer
        ' Only rows whose columns 42, 43 and 44 (header id, row id and year) are all above zero
        ' make a movement. Rows not yet linked to the database are skipped.
        For i = 0 To Me.DataGridView1.RowCount - 1
            If Me.DataGridView1(42, i).Value > 0 And Me.DataGridView1(43, i).Value > 0 And Me.DataGridView1(44, i).Value > 0 Then

                Dim info_movimenti_magazzino As New tabella_movimenti_magazzino
                With info_movimenti_magazzino
                    'IMSERISCO CARICO E SCARICO A SECONDO DELLE ISTRUZIONI 
                    If info_tipodoc.carico = True Then
                        If IsNumeric(Me.DataGridView1(18, i).Value) Then
                            .carico = Me.DataGridView1(18, i).Value
                        Else
                            .carico = 0
                        End If
                        If IsNumeric(Me.DataGridView1(16, i).Value) Then
                            .colli_carico = Me.DataGridView1(16, i).Value
                        Else
                            .colli_carico = 0
                        End If

                        .scarico = 0
                        .colli_scarico = 0
                    End If
                    If info_tipodoc.scarico = True Then
                        If IsNumeric(Me.DataGridView1(18, i).Value) Then
                            .scarico = Me.DataGridView1(18, i).Value
                        Else
                            .scarico = 0
                        End If
                        If IsNumeric(Me.DataGridView1(16, i).Value) Then
                            .colli_scarico = Me.DataGridView1(16, i).Value
                        Else
                            .colli_scarico = 0
                        End If
                        .carico = 0
                        .colli_carico = 0
                    End If
                    'VADO A CERCARE IL PREZZO SEMPRE PER QUESTO INSERISCO IL PREZZO NETTO CHE è SEMPRE CON IVA
                    If IsNumeric(Me.DataGridView1(19, i).Value) Then
                        .prezzo_netto = Me.DataGridView1(19, i).Value
                    Else
                        .prezzo_netto = 0
                    End If

                    If IsNumeric(Me.DataGridView1(14, i).Value) Then
                        .pedane = Me.DataGridView1(14, i).Value
                    Else
                        .pedane = 0
                    End If
                    If IsNumeric(Me.DataGridView1(16, i).Value) Then
                        .colli_totali = Me.DataGridView1(16, i).Value
                    Else
                        .colli_totali = 0
                    End If

                    .fk_testata_documento = Me.DataGridView1(42, i).Value
                    .fk_rigo_documento = Me.DataGridView1(43, i).Value
                    .anno = Me.DataGridView1(44, i).Value
                    If IsNumeric(Me.DataGridView1(6, i).Value) Then
                        .fkimballo = Me.DataGridView1(6, i).Value
                    Else
                        .fkimballo = 0
                    End If
                    If IsNumeric(Me.DataGridView1(16, i).Value) Then
                        .colli_totali = Me.DataGridView1(16, i).Value
                    Else
                        .colli_totali = 0
                    End If
                End With
                'li passo alla lista che creera l'aggiornamento riferito al documento nel database
                lista_moviemnti_magazzino.Add(info_movimenti_magazzino)
                info_movimenti_magazzino = Nothing
            End If

        Next
        Dim mng_rigo As New manager_tabella_righe_documenti(stringa_di_connesione)
        ' The list is always built, but it is sent to the database only when it has at least one
        ' row and the document type has aggiorna_prezzo_qta set.
        If lista_moviemnti_magazzino.Count > 0 Then
            If info_tipodoc.aggiorna_prezzo_qta = True Then
                mng_rigo.aggiorna_qta_prezzo_colli_magazzino(lista_moviemnti_magazzino)
            End If
        End If
        mng_rigo = Nothing
        lista_moviemnti_magazzino = Nothing
    End Sub
End Class
