' Saves the body rows and payment rows of the document currently held in infoTestatadocumento, and
' loads the document list into dtgrid. Both save routines read a numbered counter through mng,
' give new grid rows the next ids, insert or update each row, and then confirm the last id used.
' Grid cells that should be numeric are set to 0 in the grid itself before being copied into the
' models, so the grid is changed as a side effect of saving. The header's id_testata and anno must
' be set before either save runs, because every row takes them as its parent key. Any failure
' disposes the form.
Imports tipi_in_out
Imports tcgestsetting
Imports ixtelio
Imports System.Web
Imports System.Security.Cryptography
Imports System.Runtime.InteropServices
Imports System.ServiceModel
Imports System.ServiceModel.Description
Partial Public Class viewdocumentiGest
    Inherits System.Windows.Forms.Form

#Region "procedure_documento"

    ''' <summary>
    ''' Copies every real row of dtgridcorpo into a model_righeDocumenti and writes it through mng.
    ''' A row whose column 0 is 0 is inserted with a fresh id from counter 44; any other row is
    ''' updated in place. It runs on a connection the caller has opened, and it closes that
    ''' connection itself only on a counter failure.
    ''' </summary>
    Private Sub esegui_comando_righe_documento()
        Try
            Dim ok As Boolean = False
            ' An empty grid skips the counter entirely, so nothing is read or confirmed.
            If dtgridcorpo.RowCount > 0 Then
                ' The value returned here is used directly as the id of the first new row, and it
                ' is raised by one after each successful insert.
                Dim num_contatore As Integer = mng.recupera_ultimo_contatore_record(44)
                ' A value of -1 means the counter could not be read, so no row is written and the
                ' form is closed.
                If num_contatore = -1 Then
                    mng.chiudi_connessione()
                    Module1.ProceduraKO()
                    Me.Dispose()
                    Exit Sub
                End If
                ' Rows are handled in grid order, so new rows get increasing ids from top to
                ' bottom.
                For i = 0 To dtgridcorpo.RowCount - 1
                    ' The placeholder row used for typing a new entry holds no data and is
                    ' skipped.
                    If Not dtgridcorpo.Rows(i).IsNewRow Then
                        Dim myrighe_documento As New model_righeDocumenti
                        With myrighe_documento
                            ' A blank or non-numeric id becomes 0, which marks the row below as
                            ' new. For example, an empty cell turns into 0 and leads to an insert.
                            If Not IsNumeric(dtgridcorpo.Item(0, i).Value) Then
                                dtgridcorpo.Item(0, i).Value = 0
                            End If
                            .id_riga = dtgridcorpo.Item(0, i).Value
                            .codice_articolo = dtgridcorpo.Item(1, i).Value
                            .barcode = dtgridcorpo.Item(2, i).Value
                            If Not IsNumeric(dtgridcorpo.Item(3, i).Value) Then
                                dtgridcorpo.Item(3, i).Value = 0
                            End If
                            .fk_lotto_confezionato = dtgridcorpo.Item(3, i).Value
                            .codice_lotto = dtgridcorpo.Item(4, i).Value
                            If Not IsNumeric(dtgridcorpo.Item(5, i).Value) Then
                                dtgridcorpo.Item(5, i).Value = 0
                            End If
                            .fk_imballo = dtgridcorpo.Item(5, i).Value
                            .descrizione_imballo = dtgridcorpo.Item(6, i).Value
                            If Not IsNumeric(dtgridcorpo.Item(7, i).Value) Then
                                dtgridcorpo.Item(7, i).Value = 0
                            End If
                            .fk_sottoimballo = dtgridcorpo.Item(7, i).Value
                            .descrizione_sotto_imballo = dtgridcorpo.Item(8, i).Value
                            If Not IsNumeric(dtgridcorpo.Item(9, i).Value) Then
                                dtgridcorpo.Item(9, i).Value = 0
                            End If
                            .peso_netto_cassetta = dtgridcorpo.Item(9, i).Value
                            If Not IsNumeric(dtgridcorpo.Item(10, i).Value) Then
                                dtgridcorpo.Item(10, i).Value = 0
                            End If
                            .peso_lordo_cassetta = dtgridcorpo.Item(10, i).Value
                            If Not IsNumeric(dtgridcorpo.Item(11, i).Value) Then
                                dtgridcorpo.Item(11, i).Value = 0
                            End If
                            .fk_pedana = dtgridcorpo.Item(11, i).Value
                            .descrizione_pedana = dtgridcorpo.Item(12, i).Value
                            If Not IsNumeric(dtgridcorpo.Item(13, i).Value) Then
                                dtgridcorpo.Item(13, i).Value = 0
                            End If
                            .fk_recipiente = dtgridcorpo.Item(13, i).Value
                            .descrizione_recipiente = dtgridcorpo.Item(14, i).Value
                            If Not IsNumeric(dtgridcorpo.Item(15, i).Value) Then
                                dtgridcorpo.Item(15, i).Value = 0
                            End If
                            .fk_articolo = dtgridcorpo.Item(15, i).Value
                            .descrizione_articolo = dtgridcorpo.Item(16, i).Value
                            ' Text columns such as annata, um, colore and taglie are copied as
                            ' they are, with no numeric check.
                            .annata = dtgridcorpo.Item(17, i).Value
                            .um = dtgridcorpo.Item(18, i).Value
                            .colore = dtgridcorpo.Item(19, i).Value
                            .taglie = dtgridcorpo.Item(20, i).Value
                            .pedane = dtgridcorpo.Item(21, i).Value
                            If Not IsNumeric(dtgridcorpo.Item(22, i).Value) Then
                                dtgridcorpo.Item(22, i).Value = 0
                            End If
                            .colli = dtgridcorpo.Item(22, i).Value
                            If Not IsNumeric(dtgridcorpo.Item(23, i).Value) Then
                                dtgridcorpo.Item(23, i).Value = 0
                            End If
                            .totcolli = dtgridcorpo.Item(23, i).Value
                            If Not IsNumeric(dtgridcorpo.Item(24, i).Value) Then
                                dtgridcorpo.Item(24, i).Value = 0
                            End If
                            .peso_netto = dtgridcorpo.Item(24, i).Value
                            If Not IsNumeric(dtgridcorpo.Item(25, i).Value) Then
                                dtgridcorpo.Item(25, i).Value = 0
                            End If
                            .peso_lordo = dtgridcorpo.Item(25, i).Value
                            If Not IsNumeric(dtgridcorpo.Item(26, i).Value) Then
                                dtgridcorpo.Item(26, i).Value = 0
                            End If
                            .prezzo_netto = dtgridcorpo.Item(26, i).Value
                            If Not IsNumeric(dtgridcorpo.Item(27, i).Value) Then
                                dtgridcorpo.Item(27, i).Value = 0
                            End If
                            .prezzo_ivato = dtgridcorpo.Item(27, i).Value
                            ' Column 28 (sconto) is copied without the numeric check that the
                            ' surrounding price columns get.
                            .sconto = dtgridcorpo.Item(28, i).Value
                            If Not IsNumeric(dtgridcorpo.Item(29, i).Value) Then
                                dtgridcorpo.Item(29, i).Value = 0
                            End If
                            .prezzo_scontato = dtgridcorpo.Item(29, i).Value
                            .note_rigo = dtgridcorpo.Item(30, i).Value
                            If Not IsNumeric(dtgridcorpo.Item(31, i).Value) Then
                                dtgridcorpo.Item(31, i).Value = 0
                            End If
                            .prezzo_acquisto = dtgridcorpo.Item(31, i).Value
                            If Not IsNumeric(dtgridcorpo.Item(32, i).Value) Then
                                dtgridcorpo.Item(32, i).Value = 0
                            End If
                            .prezzo_ordine = dtgridcorpo.Item(32, i).Value
                            If Not IsNumeric(dtgridcorpo.Item(33, i).Value) Then
                                dtgridcorpo.Item(33, i).Value = 0
                            End If
                            .differenza = dtgridcorpo.Item(33, i).Value
                            If Not IsNumeric(dtgridcorpo.Item(34, i).Value) Then
                                dtgridcorpo.Item(34, i).Value = 0
                            End If
                            .utile_rigo = dtgridcorpo.Item(34, i).Value
                            If Not IsNumeric(dtgridcorpo.Item(35, i).Value) Then
                                dtgridcorpo.Item(35, i).Value = 0
                            End If
                            .utile_percentuale = dtgridcorpo.Item(35, i).Value
                            If Not IsNumeric(dtgridcorpo.Item(36, i).Value) Then
                                dtgridcorpo.Item(36, i).Value = 0
                            End If
                            .importo_netto = dtgridcorpo.Item(36, i).Value
                            If Not IsNumeric(dtgridcorpo.Item(37, i).Value) Then
                                dtgridcorpo.Item(37, i).Value = 0
                            End If
                            .importo_ivato = dtgridcorpo.Item(37, i).Value
                            If Not IsNumeric(dtgridcorpo.Item(38, i).Value) Then
                                dtgridcorpo.Item(38, i).Value = 0
                            End If
                            .imposta = dtgridcorpo.Item(38, i).Value
                            If Not IsNumeric(dtgridcorpo.Item(39, i).Value) Then
                                dtgridcorpo.Item(39, i).Value = 0
                            End If
                            .importo_netto_acquisto = dtgridcorpo.Item(39, i).Value
                            If Not IsNumeric(dtgridcorpo.Item(40, i).Value) Then
                                dtgridcorpo.Item(40, i).Value = 0
                            End If
                            .fk_iva = dtgridcorpo.Item(40, i).Value
                            .codice_iva = dtgridcorpo.Item(41, i).Value
                            .descrizione_iva = dtgridcorpo.Item(42, i).Value

                            If Not IsNumeric(dtgridcorpo.Item(43, i).Value) Then
                                dtgridcorpo.Item(43, i).Value = 0
                            End If
                            .iva = dtgridcorpo.Item(43, i).Value
                            ' colonna 44
                            .conteggio_acolli = dtgridcorpo.Item(44, i).Value
                            ' A non-empty position in the header box overrides columns 45 and 46
                            ' for every row. The plate becomes the trailer plate joined with a
                            ' dash when a trailer is given: "A" and "B" give "A-B", while "A" and
                            ' an empty box give "A".
                            If txtpos.Text <> "" Then
                                .posizione = txtpos.Text
                                .targa = txtmot.Text
                                If txtrimorchio.Text <> "" Then
                                    .targa = .targa & "-" & txtrimorchio.Text
                                End If
                            Else
                                ' colonna 45 - 46
                                .posizione = dtgridcorpo.Item(45, i).Value
                                .targa = dtgridcorpo.Item(46, i).Value
                            End If
                            .magazzino = dtgridcorpo.Item(47, i).Value
                            ' colonna 49
                            .spese_accessorie = dtgridcorpo.Item(48, i).Value
                            ' colonna 50
                            .ritenuta = dtgridcorpo.Item(49, i).Value
                            ' Columns 50 to 52 are not read into the model.
                            .lottorec = dtgridcorpo.Item(53, i).Value
                            If Not IsNumeric(dtgridcorpo.Item(54, i).Value) Then
                                dtgridcorpo.Item(54, i).Value = 0
                            End If
                            If Not IsNumeric(dtgridcorpo.Item(55, i).Value) Then
                                dtgridcorpo.Item(55, i).Value = 0
                            End If
                            ' colonna 55
                            If Not IsNumeric(dtgridcorpo.Item(55, i).Value) Then
                                dtgridcorpo.Item(55, i).Value = 0
                            End If
                            ' A non-zero column 55 names another document this line comes from.
                            ' That document is linked to the current header with allega set. If
                            ' the link fails, the form is disposed and the caller closes the
                            ' connection without committing, so no row of this save is kept.
                            If dtgridcorpo.Item(55, i).Value <> 0 Then
                                ' The referenced document's key comes from columns 55 and 56. Its
                                ' link fields point at the header being saved.
                                Dim myrifdoc As New model_testata_documento
                                myrifdoc.id_testata = dtgridcorpo.Item(55, i).Value
                                myrifdoc.anno = dtgridcorpo.Item(56, i).Value
                                myrifdoc.fkrifdoc = infoTestatadocumento.id_testata
                                myrifdoc.annorifdoc = infoTestatadocumento.anno
                                myrifdoc.allega = True
                                If Not mng.aggiornamento_record_tabella_riferimentiDocumenti(myrifdoc) Then
                                    Module1.ProceduraKO()
                                    Me.Dispose()
                                    Exit Sub
                                End If
                            End If

                        End With

                        ' These keys are set after the With block, so they override anything the
                        ' grid could supply. Every row is tied to the current header.
                        myrighe_documento.anno = infoTestatadocumento.anno
                        myrighe_documento.fk_testata = infoTestatadocumento.id_testata
                        ' An id of 0 is the only sign of a row that has not been saved yet.
                        If myrighe_documento.id_riga = 0 Then
                            ok = True
                            ' The id is written back into column 0 before the insert. A second
                            ' save of the same grid will then update this row instead of inserting
                            ' it again.
                            myrighe_documento.id_riga = num_contatore
                            dtgridcorpo.Item(0, i).Value = myrighe_documento.id_riga
                            ' If an insert fails, the loop stops and the counter is not confirmed.
                            ' Rows after this one are not processed.
                            If Not mng.inserimento_record_tabella_righeDocumento(myrighe_documento) Then
                                Me.Dispose()
                                Exit Sub
                            Else
                                ' The counter advances only after a successful insert. For
                                ' example, starting at 120, two new rows get 120 and 121 and the
                                ' counter ends at 122.
                                num_contatore = num_contatore + 1
                            End If
                        Else
                            ' Existing rows keep their id and are rewritten with the current grid
                            ' values.
                            If Not mng.aggiornamento_record_tabella_rigDocumento(myrighe_documento) Then
                                Me.Dispose()
                                Exit Sub
                            End If

                        End If
                    End If
                Next

                ' The counter is confirmed only when at least one insert happened. Updates alone
                ' leave counter 44 untouched.
                If ok Then
                    ' Confirms the last id actually used. In the example above, num_contatore is
                    ' 122, so 121 is stored.
                    If Not mng.conferma_ultimo_contatore_record(44, num_contatore - 1) Then
                        mng.chiudi_connessione()
                        Module1.ProceduraKO()
                        Me.Dispose()
                        Exit Sub
                    End If
                End If

            End If
        Catch ex As Exception
            ' Any unexpected error shows its message and disposes the form; the caller then closes
            ' the connection without committing, so rows already written are not kept.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Saves the payment schedule grid dtgridpag the same way, using counter 42 and
    ''' model_pagamenti. It runs only when the document type in infotipodoc has payments enabled.
    ''' </summary>
    Private Sub esegui_comando_righe_pagamento()
        Try
            Dim ok As Boolean = False
            If infotipodoc.pagamenti Then
                If dtgridpag.RowCount > 0 Then
                    ' As with the body rows, the returned value becomes the id of the first new
                    ' payment row.
                    Dim num_contatore As Integer = mng.recupera_ultimo_contatore_record(42)
                    If num_contatore = -1 Then
                        mng.chiudi_connessione()
                        Module1.ProceduraKO()
                        Me.Dispose()
                        Exit Sub
                    End If
                    For i = 0 To dtgridpag.RowCount - 1

                        If Not dtgridpag.Rows(i).IsNewRow Then
                            Dim myrighe_pagamento As New model_pagamenti
                            With myrighe_pagamento
                                ' A non-numeric id becomes 0, which marks the row as new below.
                                If Not IsNumeric(dtgridpag.Item(0, i).Value) Then
                                    dtgridpag.Item(0, i).Value = 0
                                End If
                                .id_riepilogo_scadenza = dtgridpag.Item(0, i).Value
                                ' A missing or invalid due date is replaced with today's date,
                                ' both in the grid and in the model.
                                If Not IsDate(dtgridpag.Item(1, i).Value) Then
                                    dtgridpag.Item(1, i).Value = Date.Today
                                End If
                                .scadenza = dtgridpag.Item(1, i).Value
                                ' The collection date is copied without any date check.
                                .data_incasso = dtgridpag.Item(2, i).Value
                                ' The amount in column 3 is treated as 0 when it is not a number.
                                ' The document's direction then decides whether it counts as
                                ' income or expense.
                                If Not IsNumeric(dtgridpag.Item(3, i).Value) Then
                                    dtgridpag.Item(3, i).Value = 0
                                End If
                                ' On a passive document the amount is an expense, unless the
                                ' electronic invoice type is TD04 (a credit note), which turns it
                                ' into income. For example, 500 on a passive invoice gives uscite
                                ' 500 and entrate 0, while on a TD04 it gives entrate 500.
                                If infotipodoc.passiva Then
                                    If infotipodoc.tipo_doc_fattura_elettronica = "TD04" Then
                                        .uscite = 0
                                        .entrate = dtgridpag.Item(3, i).Value
                                    Else
                                        .uscite = dtgridpag.Item(3, i).Value
                                        .entrate = 0
                                    End If


                                End If
                                ' An active document mirrors the passive case. If both flags were
                                ' set, this block runs last and its values stand. If neither is
                                ' set, entrate and uscite are not assigned here.
                                If infotipodoc.attiva Then
                                    If infotipodoc.tipo_doc_fattura_elettronica = "TD04" Then
                                        .entrate = 0
                                        .uscite = dtgridpag.Item(3, i).Value
                                    Else
                                        .entrate = dtgridpag.Item(3, i).Value
                                        .uscite = 0
                                    End If


                                End If
                                ' colonna 5
                                .saldata = dtgridpag.Item(4, i).Value
                                ' colonna 6
                                .modalita_pagamento = dtgridpag.Item(5, i).Value
                                ' colonna 8
                                .annotazione = dtgridpag.Item(7, i).Value
                                If Not IsNumeric(dtgridpag.Item(8, i).Value) Then
                                    dtgridpag.Item(8, i).Value = 0
                                End If
                                .fkrisorsa = dtgridpag.Item(8, i).Value
                            End With
                            ' Header values supply the parent key, the counterpart, the bank and
                            ' the payment type for every payment row.
                            myrighe_pagamento.anno = infoTestatadocumento.anno
                            myrighe_pagamento.fk_testata = infoTestatadocumento.id_testata
                            myrighe_pagamento.fk_soggetto = infoTestatadocumento.fk_anagrafica
                            myrighe_pagamento.fkbanca = infoTestatadocumento.fk_banca
                            myrighe_pagamento.fk_idtipopagamento = infoTestatadocumento.fk_pagamento
                            ' As with the body rows, an id of 0 marks a new row. Its assigned id
                            ' is written back into column 0 so that a later save updates it.
                            If myrighe_pagamento.id_riepilogo_scadenza = 0 Then
                                ok = True
                                myrighe_pagamento.id_riepilogo_scadenza = num_contatore
                                dtgridpag.Item(0, i).Value = myrighe_pagamento.id_riepilogo_scadenza
                                ' Here the counter advances before the insert call is made.
                                num_contatore = num_contatore + 1
                                ' A failed insert or update stops the loop and disposes the form
                                ' without confirming the counter.
                                If Not mng.inserimento_record_tabella_righePagamento(myrighe_pagamento) Then
                                    Me.Dispose()
                                    Exit Sub
                                End If
                            Else
                                If Not mng.aggiornamento_record_tabella_righePagamento(myrighe_pagamento) Then
                                    Me.Dispose()
                                    Exit Sub
                                End If
                            End If
                            myrighe_pagamento = Nothing
                        End If
                    Next
                    If ok Then
                        ' Confirms the last id handed out to a new payment row, num_contatore - 1.
                        If Not mng.conferma_ultimo_contatore_record(42, num_contatore - 1) Then
                            mng.chiudi_connessione()
                            Module1.ProceduraKO()
                            Me.Dispose()
                            Exit Sub
                        End If
                    End If
                End If

            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Appends one row to dtgrid for the document in infoTestatadocumento. The values are in the
    ''' same column order that carica_documenti uses, and the first cell is False.
    ''' </summary>
    Private Sub inserisci_griglia_documento()
        Try

            dtgrid.Rows.Add(New Object() {False, infoTestatadocumento.id_testata, infoTestatadocumento.anno, infoTestatadocumento.descrizione_tipodoc, infoTestatadocumento.data_documento, _
                                              infoTestatadocumento.numero_documento, infoTestatadocumento.lettera, infoTestatadocumento.denominazione, infoTestatadocumento.totale_documento, infoTestatadocumento.notfiche_fattura_elettronica, _
                                              infoTestatadocumento.idsdifp, infoTestatadocumento.fk_anagrafica})

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Adds up the column 3 amounts of all real payment rows. A non-numeric cell is set to 0 in the
    ''' grid and counts as 0. For example, cells 100, "abc" and 50 give 150, and the middle cell
    ''' becomes 0.
    ''' </summary>
    Private Function totale_scadenziario() As Double
        Dim myres As Double = 0
        Try
            Dim tot As Double = 0
            ' The typing placeholder row is skipped, so it never adds to the total.
            For k = 0 To dtgridpag.RowCount - 1
                If Not dtgridpag.Rows(k).IsNewRow Then
                    If Not IsNumeric(dtgridpag.Item(3, k).Value) Then
                        dtgridpag.Item(3, k).Value = 0
                    End If
                    tot = tot + dtgridpag.Item(3, k).Value

                End If
            Next
            ' The result is stored only after the whole loop succeeds. On an error the function
            ' returns 0.
            myres = tot
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
        Return myres
    End Function

    ''' <summary>
    ''' Loads the document headers that match infoTestatadocumento into dtgrid. This routine opens
    ''' and closes its own connection, then shows how many rows the grid holds.
    ''' </summary>
    Private Sub carica_documenti()
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The waiting panel covers the list while it loads.
            Panel7.Visible = True
            Panel7.BringToFront()
            Panel7.Refresh()
            ' If the connection cannot be opened, a message is shown and the form is disposed
            ' without loading anything.
            If mng.apri_connessione Then
                Dim lista_record_testata_documento As New List(Of model_testata_documento)
                ' With no filter object set, an empty model_testata_documento is passed as the
                ' search filter.
                If IsNothing(infoTestatadocumento) Then
                    infoTestatadocumento = New model_testata_documento
                End If
                lista_record_testata_documento = mng.elenco_record_tabella_testataDocumento(infoTestatadocumento)
                ' The filter object is destroyed right after the query, so infoTestatadocumento no
                ' longer holds it once the list is loaded.
                Call distruggi_oggetto_infoTestatadocumento()
                mng.chiudi_connessione()
                ' A Nothing result is treated as a failure and disposes the form. An empty list
                ' simply adds no rows.
                If Not IsNothing(lista_record_testata_documento) Then
                    For k = 0 To lista_record_testata_documento.Count - 1
                        ' New rows are added after whatever rows dtgrid already holds. The grid is
                        ' not cleared here.
                        dtgrid.Rows.Add(New Object() {False, lista_record_testata_documento(k).id_testata, lista_record_testata_documento(k).anno, lista_record_testata_documento(k).descrizione_tipodoc, lista_record_testata_documento(k).data_documento, _
                                                      lista_record_testata_documento(k).numero_documento, lista_record_testata_documento(k).lettera, lista_record_testata_documento(k).denominazione, lista_record_testata_documento(k).totale_documento, lista_record_testata_documento(k).notfiche_fattura_elettronica, _
                                                      lista_record_testata_documento(k).idsdifp, lista_record_testata_documento(k).fk_anagrafica})
                    Next
                    lista_record_testata_documento = Nothing
                Else
                    Me.Dispose()
                    Exit Sub
                End If

            Else
                function_dll.msg_Errore_connesione_database()
                Me.Dispose()
                Exit Sub
            End If

            ' Focus, the row count, hiding the waiting panel and restoring the cursor happen only
            ' when loading completes.
            dtgrid.Focus()
            visualizza_totale_record_trovati()
            Panel7.Visible = False
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Shows the count of all rows currently in dtgrid, not only the rows just loaded.
    ''' </summary>
    Private Sub visualizza_totale_record_trovati()
        lbldoctrovati.Text = "Trovati " & dtgrid.Rows.Count
    End Sub


#End Region

End Class
