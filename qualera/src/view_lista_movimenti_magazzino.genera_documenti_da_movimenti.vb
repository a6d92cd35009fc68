Imports ixtelio

Partial Public Class view_lista_movimenti_magazzino
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Creates one document of type idtipodoc for each movement checked in column 1 of dtgrid,
    ''' made out to the movement's subject, with one line for the movement's article, quantity and
    ''' price. The same checks as the grouped document run first.
    ''' </summary>
    Private Sub genera_documento_ok(ByVal idtipodoc As Integer)
        ' Each movement checked in the grid becomes its own document. After the shared checks and
        ' one confirmation, every checked row is reloaded, built and saved in turn. The count of
        ' saved documents is reported at the end.
        Try
            Me.Validate()
            If controlla_movimenti_per_documento() = False Then Return
            ' The confirmation comes only after every check has passed, so a refusal leaves
            ' nothing half-built.
            If MsgBox("Sei sicuro di voler generare un documento", MsgBoxStyle.YesNo, "DrateZo") = MsgBoxResult.No Then Return

            Me.Cursor = Cursors.WaitCursor
            Dim inf_azi As New tabella_azienda
            Dim manager_azi As New manager_tabella_azienda(stringa_di_connesione)
            ' Company record 1 supplies usa_prezzo_ivato and the number of decimals that
            ' crea_rigo_da_movimento uses when rounding prices.
            inf_azi.id_azienda = 1
            inf_azi = manager_azi.dettagli_record(inf_azi)
            manager_azi = Nothing

            Dim generati As Integer = 0
            For y As Integer = 0 To dtgrid.Rows.Count - 1
                ' Only checked rows are turned into documents. Each one is reloaded by id (column
                ' 0) and year (column 23), so the line is built from the stored movement rather
                ' than from the grid text.
                If dtgrid.Item(1, y).Value = True Then
                    Dim manager_mag As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
                    Dim infmov As New tabella_movimenti_magazzino
                    infmov.id_magazzino = dtgrid.Item(0, y).Value
                    infmov.anno = dtgrid.Item(23, y).Value
                    infmov = manager_mag.dettagli_record(infmov)
                    ' A movement that can no longer be found is skipped without a message, and it
                    ' is not counted in generati.
                    If IsNothing(infmov) Then Continue For

                    Dim inftipodoc As New tabella_tipo_documenti
                    Dim inf_ana As tabella_anagrafica = Nothing
                    ' Each header takes the subject and warehouse of its own movement, unlike the
                    ' summary document, which uses infmagacerca. inftipodoc and inf_ana come back
                    ' filled by reference and are reused below for the line and the save call.
                    Dim inf_testa As tabella_testata_documenti = crea_testata_da_movimenti(idtipodoc, infmov.fk_anagrafica, infmov.fk_magazzino, inftipodoc, inf_ana)
                    Dim manager_riga As New manager_tabella_righe_documenti(stringa_di_connesione)
                    ' The row id is read from the per-year counter of document lines for the
                    ' header's year before anything is saved.
                    Dim inf_riga As tabella_righe_documenti = crea_rigo_da_movimento(infmov, inf_testa, inf_ana, inf_azi, manager_riga.contatore_record(inf_testa.anno))
                    manager_riga = Nothing

                    ' A one-line list yields exactly one VAT entry, which is why riepilogo(0) is
                    ' passed to the save call below. Building the summary also sets the header
                    ' totals.
                    Dim riepilogo As List(Of tabella_riepilogo_iva_documenti) = crea_riepilogo_iva(inf_testa, New List(Of tabella_righe_documenti) From {inf_riga})
                    ' The link needs the id of the line, so it can only be made once the line
                    ' exists.
                    collega_movimento_a_documento(infmov, inf_testa, inf_riga, idtipodoc)

                    ' The payment schedule is built after the header totals are set, because the
                    ' header is passed in.
                    Dim lista_scadenziario_pagamenti As List(Of tabella_riepilogo_scadenza_pagamenti_documenti) = Me.crea_scadenziario_pagamenti(inftipodoc, inf_testa)
                    If manager_mag.genera_documento_da_movimenti(inf_testa, inf_riga, riepilogo(0), infmov, inftipodoc, lista_scadenziario_pagamenti) = False Then
                        MsgBox("Errore nella procedura", MsgBoxStyle.Critical, "DrateZo")
                        ' On the first failed save the loop stops. Documents saved in earlier
                        ' iterations are not undone here, and the refresh below still runs.
                        Exit For
                    End If
                    generati = generati + 1
                    manager_mag = Nothing
                End If
            Next

            Me.Cursor = Cursors.Default
            ' When nothing was generated, for example because every checked movement was missing,
            ' no count is shown.
            If generati > 0 Then MsgBox("Documenti generati: " & generati, MsgBoxStyle.Information, "DrateZo")
            Me.filtra_movimenti()
        Catch ex As Exception
            ' After an exception the cursor is reset but the list is not refreshed.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Creates one summary document of type idtipodoc, made out to the subject of the search, with
    ''' one line for each movement checked in column 1 of dtgrid.
    ''' </summary>
    Private Sub genera_documento_riepilogativo(ByVal idtipodoc As Integer)
        ' All the checked movements go into one document made out to the subject of infmagacerca.
        ' The header is built once, then one line is added per movement, and everything is saved
        ' in a single call.
        Try
            Me.Validate()
            If controlla_movimenti_per_documento() = False Then Return

            ' All the movements must belong to the subject the document is made out to.
            For w As Integer = 0 To Me.dtgrid.RowCount - 1
                ' A non-numeric column 26, such as an empty one, skips the row, so movements
                ' without a subject are allowed in.
                If dtgrid.Item(1, w).Value = True And IsNumeric(dtgrid.Item(26, w).Value) Then
                    If dtgrid.Item(26, w).Value <> infmagacerca.fk_anagrafica Then
                        MsgBox("Attenzione sono presenti più intestatari nello stesso documento", MsgBoxStyle.Exclamation, "DrateZo")
                        Return
                    End If
                End If
            Next
            ' Either a zero warehouse id in infmagacerca or an empty warehouse combo blocks the
            ' document.
            If infmagacerca.fk_magazzino = 0 Or Me.cmblistamagazzini.Text = "" Then
                MsgBox("Attenzione specificare prima il magazzino", MsgBoxStyle.Exclamation, "DrateZo")
                Return
            End If
            If Me.cmbsoggetti.Text = "" Then
                MsgBox("Specificare prima il soggetto a cui emettere il documento", MsgBoxStyle.Exclamation, "DrateZo")
                Return
            End If
            If MsgBox("Sei sicuro di voler generare un documento", MsgBoxStyle.YesNo, "DrateZo") = MsgBoxResult.No Then Return

            Me.Cursor = Cursors.WaitCursor
            Dim inf_azi As New tabella_azienda
            Dim manager_azi As New manager_tabella_azienda(stringa_di_connesione)
            inf_azi.id_azienda = 1
            inf_azi = manager_azi.dettagli_record(inf_azi)
            manager_azi = Nothing

            Dim inftipodoc As New tabella_tipo_documenti
            Dim inf_ana As tabella_anagrafica = Nothing
            ' The header is built before the lines because each line copies its id_testata and
            ' anno.
            Dim inf_testa As tabella_testata_documenti = crea_testata_da_movimenti(idtipodoc, infmagacerca.fk_anagrafica, infmagacerca.fk_magazzino, inftipodoc, inf_ana)

            Dim righe As New List(Of tabella_righe_documenti)
            Dim movimenti As New List(Of tabella_movimenti_magazzino)
            Dim manager_riga As New manager_tabella_righe_documenti(stringa_di_connesione)
            For y As Integer = 0 To dtgrid.Rows.Count - 1
                If dtgrid.Item(1, y).Value = True Then
                    Dim manager_mag As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
                    Dim infmov As New tabella_movimenti_magazzino
                    infmov.id_magazzino = dtgrid.Item(0, y).Value
                    infmov.anno = dtgrid.Item(23, y).Value
                    infmov = manager_mag.dettagli_record(infmov)
                    manager_mag = Nothing
                    ' A movement that is not found adds no line and is left out of the list of
                    ' movements to save.
                    If IsNothing(infmov) Then Continue For
                    ' The line counter is read for each movement before the single save call
                    ' below.
                    Dim inf_riga As tabella_righe_documenti = crea_rigo_da_movimento(infmov, inf_testa, inf_ana, inf_azi, manager_riga.contatore_record(inf_testa.anno))
                    collega_movimento_a_documento(infmov, inf_testa, inf_riga, idtipodoc)
                    righe.Add(inf_riga)
                    movimenti.Add(infmov)
                End If
            Next
            manager_riga = Nothing

            ' The VAT summary is built from every collected line. If no movement was loaded, righe
            ' is empty and the header totals come out as zero.
            Dim riepilogo As List(Of tabella_riepilogo_iva_documenti) = crea_riepilogo_iva(inf_testa, righe)
            Dim lista_scadenziario_pagamenti As List(Of tabella_riepilogo_scadenza_pagamenti_documenti) = Me.crea_scadenziario_pagamenti(inftipodoc, inf_testa)
            Dim manager_movimento As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
            ' The header, all the lines, the whole VAT summary, the movements, the type and the
            ' schedule are handed over in one call.
            Dim esito As Boolean = manager_movimento.genera_documento_riepilogativo_da_movimenti(inf_testa, righe, riepilogo, movimenti, inftipodoc, lista_scadenziario_pagamenti)
            manager_movimento = Nothing
            Me.Cursor = Cursors.Default

            If esito = False Then
                MsgBox("Errore nella procedura", MsgBoxStyle.Critical, "DrateZo")
            Else
                ' Opening the document is offered only after a successful save.
                If MsgBox("Vuoi aprire il documento", MsgBoxStyle.YesNo, "DrateZo") = MsgBoxResult.Yes Then
                    Dim frmdocumenti As New view_dettagli_testata_documento(inf_testa.id_testata, inf_testa.anno, False)
                    frmdocumenti.Name = "frmdocumenti"
                    frmdocumenti.ShowDialog()
                    frmdocumenti.Dispose()
                End If
            End If
            ' The list is refreshed after both success and failure, so the movements show their
            ' new document link.
            Me.filtra_movimenti()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' The checks shared by the documents made from movements: at least one movement checked, and
    ''' none already tied to another document (column 31) or of a kind that cannot be invoiced
    ''' (columns 27 and 32).
    ''' </summary>
    Private Function controlla_movimenti_per_documento() As Boolean
        ' The checks run row by row and stop at the first failing checked row, each with its own
        ' message. The check for no selection comes only after the loop.
        Dim sceltarighe As Boolean = False
        For r As Integer = 0 To Me.dtgrid.RowCount - 1
            If dtgrid.Item(1, r).Value = True Then
                sceltarighe = True
                ' The comparison runs only when both column 31 is nonzero and TextBox1 has text.
                ' Either one empty or zero lets the row through.
                If dtgrid.Item(31, r).Value <> 0 And Me.TextBox1.Text <> "" Then
                    If Me.TextBox1.Text <> dtgrid.Item(31, r).Value Then
                        MsgBox("Attenzione il documento specificato è diverso da quello specificato nei movimenti", MsgBoxStyle.Critical, "DrateZo")
                        Return False
                    End If
                End If
                ' Any checked row with a nonzero column 32 blocks every document made from
                ' movements.
                If dtgrid.Item(32, r).Value <> 0 Then
                    MsgBox("Attenzione sono state trovate operazione dove non è possibile emettere un documento", MsgBoxStyle.Exclamation, "DrateZo")
                    Return False
                End If
                ' AndAlso makes sure that column 27 is compared with 0 only when it is numeric.
                If IsNumeric(dtgrid.Item(27, r).Value) AndAlso dtgrid.Item(27, r).Value > 0 Then
                    MsgBox("Attenzione con questo movimento è impossibile eseguire l'operazione richiesta", MsgBoxStyle.Critical, "DrateZo")
                    Return False
                End If
            End If
        Next
        If sceltarighe = False Then
            MsgBox("Attenzione non sono stati selezionati i movimenti", MsgBoxStyle.Exclamation, "DrateZo")
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' A new header of type idtipodoc for the subject, dated as the grouped document is (the date
    ''' of the panel when shown, today otherwise) and numbered from the type's counter or the
    ''' counter it shares.
    ''' </summary>
    Private Function crea_testata_da_movimenti(ByVal idtipodoc As Integer, ByVal fk_anagrafica As Integer, ByVal fk_magazzino As Integer, ByRef inftipodoc As tabella_tipo_documenti, ByRef inf_ana As tabella_anagrafica) As tabella_testata_documenti
        ' The header is filled from the settings year, the document type and the subject record.
        ' inftipodoc and inf_ana are ByRef so the caller can pass them on to the line builder and
        ' the save call.
        Dim inf_testa As New tabella_testata_documenti
        Dim manager_testa As New manager_tabella_testata_documenti(stringa_di_connesione)
        Dim manager_tipodoc As New manager_tabella_tipo_documenti(stringa_di_connesione)
        With inf_testa
            .blocca_eliminazione_magazzino = True
            ' The header id comes from a per-year counter that is read before anything is saved.
            .id_testata = manager_testa.contatore_record(My.Settings.anno_esercizio_incorso)
            .anno = My.Settings.anno_esercizio_incorso
            .fk_tipodoc = idtipodoc
            inftipodoc.id_tipodocumento = idtipodoc
            inftipodoc = manager_tipodoc.dettagli_record(inftipodoc)
            .solo_attive = inftipodoc.attiva
            .solo_passive = inftipodoc.passiva
            .annotazione_documento = inftipodoc.annotazione_documento
            ' The date picker is read only when Panel4 is shown. Text that CDate cannot convert
            ' raises an exception, which the calling procedure's Catch reports.
            If Me.Panel4.Visible = True Then
                .data_documento = CDate(Me.txtdatadoc.Text)
                .data_operazione = CDate(Me.txtdatadoc.Text)
            Else
                .data_documento = Date.Today
                .data_operazione = Date.Today
            End If
            ' With numbering turned off, numero_documento and lettera are left unset.
            If inftipodoc.disattiva_numerazione = False Then
                If inftipodoc.contatore_documento_numero = 0 Then
                    ' Only the in-memory type record is incremented; for example, a counter at 41
                    ' gives document 42. The record passed back through inftipodoc carries the new
                    ' value to the save call.
                    inftipodoc.numero_documento = inftipodoc.numero_documento + 1
                    .numero_documento = inftipodoc.numero_documento
                    .lettera = inftipodoc.lettera
                Else
                    Dim inftipodoccontatore As New tabella_tipo_documenti
                    inftipodoccontatore.id_tipodocumento = inftipodoc.contatore_documento_numero
                    inftipodoccontatore = manager_tipodoc.dettagli_record(inftipodoccontatore)
                    ' The borrowed counter's value plus one is stored on inftipodoc, not on the
                    ' borrowed type. If the borrowed type has numbering turned off, the number and
                    ' letter stay unset.
                    If Not inftipodoccontatore.disattiva_numerazione Then
                        .lettera = inftipodoccontatore.lettera
                        inftipodoc.numero_documento = inftipodoccontatore.numero_documento + 1
                        .numero_documento = inftipodoc.numero_documento
                    End If
                End If
            End If

            Dim manager_ana As New manager_tabella_anagrafica(stringa_di_connesione)
            inf_ana = New tabella_anagrafica
            inf_ana.id_anagrafica = fk_anagrafica
            inf_ana = manager_ana.dettagli_record(inf_ana)
            manager_ana = Nothing
            ' A missing subject becomes an empty record, so the fields below, and the fk_iva read
            ' later in crea_rigo_da_movimento, still have a record to come from.
            If IsNothing(inf_ana) Then inf_ana = New tabella_anagrafica
            .fk_anagrafica = inf_ana.id_anagrafica
            .annotazione_anagrafica = inf_ana.descrizione_dichiarazione_intendo
            .fk_pagamento = inf_ana.fk_pagamento
            .codice = inf_ana.codice
            .denominazione = inf_ana.denominazione
            .indirizzo = inf_ana.indirizzo
            .cap = inf_ana.cap
            .citta = inf_ana.citta
            .prov = inf_ana.prov
            .partita_iva = inf_ana.partita_iva
            .codice_fiscale = inf_ana.codice_fiscale
            .fk_magazzino = fk_magazzino
        End With
        manager_testa = Nothing
        manager_tipodoc = Nothing
        Return inf_testa
    End Function

    ''' <summary>
    ''' The document line for one movement: its article, quantity (load or unload) and price, the
    ''' VAT of the subject or else of the article, with the price taken as VAT-inclusive when the
    ''' company works that way (as in the grouped document).
    ''' </summary>
    Private Function crea_rigo_da_movimento(ByVal infmov As tabella_movimenti_magazzino, ByVal inf_testa As tabella_testata_documenti, ByVal inf_ana As tabella_anagrafica, ByVal inf_azi As tabella_azienda, ByVal id_riga As Integer) As tabella_righe_documenti
        ' A document line is built for one movement, with the article, lot, vintage, packaging and
        ' container details copied across, then priced and totalled.
        Dim inf_riga As New tabella_righe_documenti
        Dim inf_art As New tabella_articoli
        Dim manager_art As New manager_tabella_articoli(stringa_di_connesione)
        inf_art.id_prodotto = infmov.fk_articolo
        inf_art = manager_art.dettagli_record(inf_art)
        manager_art = Nothing
        ' A missing article becomes an empty record, so the line is written with default article
        ' fields rather than failing.
        If IsNothing(inf_art) Then inf_art = New tabella_articoli

        With inf_riga
            .id_riga = id_riga
            .fk_testata = inf_testa.id_testata
            .anno = inf_testa.anno
            .codice_articolo = inf_art.codice
            .descrizione_articolo = inf_art.descrizione
            .fk_articolo = inf_art.id_prodotto
            .um = inf_art.descrizione_um
            .fkregistro = inf_art.fkregistro
            .codice_lotto = infmov.codice_lotto
            .annata = infmov.annata
            .fk_imballo = infmov.fkimballo
            .descrizione_imballo = infmov.descrizione_imballo
            .fk_recipiente = infmov.fk_recipiente
            .descrizione_recipiente = infmov.descrizione_recipiente
            .note = False
            .sconto = ""
            .fk_anagrafica = inf_testa.fk_anagrafica
            ' The load quantity is the default. A positive unload replaces it: carico 0 and
            ' scarico 5 gives 5, and carico 10 and scarico 0 gives 10.
            .peso_netto = infmov.carico
            If infmov.scarico > 0 Then .peso_netto = infmov.scarico

            Dim inf_iva As New tabella_aliquote_iva
            Dim manager_iva As New manager_tabella_aliquoteiva(stringa_di_connesione)
            ' A nonzero VAT id on the subject overrides the VAT id of the article.
            If inf_ana.fk_iva = 0 Then
                inf_iva.id_iva = inf_art.fk_idiva
            Else
                inf_iva.id_iva = inf_ana.fk_iva
            End If
            inf_iva = manager_iva.dettagli_record(inf_iva)
            manager_iva = Nothing
            ' When the rate record is not found, the line gets a zero rate, so its imposta comes
            ' out as zero.
            If Not IsNothing(inf_iva) Then
                .codice_iva = inf_iva.codice_iva
                .fk_iva = inf_iva.id_iva
                .iva = inf_iva.iva
                .descrizione_iva = inf_iva.descrizione_iva
            Else
                .codice_iva = ""
                .fk_iva = 0
                .iva = 0
                .descrizione_iva = ""
            End If

            ' Rounding is AwayFromZero to inf_azi.decimali places. For example, a net price of 100
            ' at 22% gives VAT 22 and a gross price of 122.
            If inf_azi.usa_prezzo_ivato = False Then
                .prezzo_netto = Math.Round(infmov.prezzo_netto, inf_azi.decimali, MidpointRounding.AwayFromZero)
                .prezzo_ivato = .prezzo_netto + Math.Round(.prezzo_netto * .iva / 100, inf_azi.decimali, MidpointRounding.AwayFromZero)
            Else
                ' The movement price is taken as VAT-inclusive: 122 at 22% is divided by 1.22 to
                ' give a net price of 100. The gross price is stored unrounded.
                .prezzo_ivato = infmov.prezzo_netto
                .prezzo_netto = Math.Round(infmov.prezzo_netto / ((100 + .iva) / 100), inf_azi.decimali, MidpointRounding.AwayFromZero)
            End If

            Dim conteggi_riga As New conteggio_documento
            ' The amount and the tax are computed from quantity and net price after rounding, so
            ' they follow the rounded values.
            .importo_netto = conteggi_riga.totale_rigo(.peso_netto, .prezzo_netto, "")
            .imposta = conteggi_riga.imposta_iva_rigo(.importo_netto, .iva)
            conteggi_riga = Nothing
        End With
        Return inf_riga
    End Function

    ''' <summary>
    ''' VAT summary of the lines, one entry per rate, and the header totals from it.
    ''' </summary>
    Private Function crea_riepilogo_iva(ByVal inf_testa As tabella_testata_documenti, ByVal righe As List(Of tabella_righe_documenti)) As List(Of tabella_riepilogo_iva_documenti)
        ' Lines are grouped by fk_iva. For example, lines of 100 and 50 at 22% and one of 20 at
        ' 10% give two entries, with taxable amounts of 150 and 20.
        Dim riepilogo As New List(Of tabella_riepilogo_iva_documenti)
        For Each rigo As tabella_righe_documenti In righe
            ' Find yields Nothing when no entry has this rate yet, which starts a new entry
            ' copying the line's VAT fields.
            Dim voce As tabella_riepilogo_iva_documenti = riepilogo.Find(Function(x) x.fk_iva = rigo.fk_iva)
            If IsNothing(voce) Then
                voce = New tabella_riepilogo_iva_documenti
                voce.fk_testata = inf_testa.id_testata
                voce.anno = inf_testa.anno
                voce.fk_iva = rigo.fk_iva
                voce.codice_iva = rigo.codice_iva
                voce.descrizione_iva = rigo.descrizione_iva
                voce.iva = rigo.iva
                riepilogo.Add(voce)
            End If
            voce.totale_imponibile = voce.totale_imponibile + rigo.importo_netto
            voce.totale_imposta = voce.totale_imposta + rigo.imposta
        Next
        ' The header totals are rebuilt from zero as the sum of the entries, so the header always
        ' matches the summary returned.
        With inf_testa
            .totale_imponibile = 0
            .totale_iva = 0
            For Each voce In riepilogo
                .totale_imponibile = .totale_imponibile + voce.totale_imponibile
                .totale_iva = .totale_iva + voce.totale_imposta
            Next
            .totale = .totale_imponibile + .totale_iva
            .totale_documento = .totale
        End With
        Return riepilogo
    End Function

    ''' <summary>
    ''' Ties the movement to the document and its line and marks it invoiced and paid, with the
    ''' document's number ("42/A" when it has a letter) and date.
    ''' </summary>
    Private Sub collega_movimento_a_documento(ByVal infmov As tabella_movimenti_magazzino, ByVal inf_testa As tabella_testata_documenti, ByVal inf_riga As tabella_righe_documenti, ByVal idtipodoc As Integer)
        ' The movement is linked to both the header and the specific line, and is marked as
        ' invoiced and paid.
        infmov.fk_testata_documento = inf_testa.id_testata
        infmov.fk_rigo_documento = inf_riga.id_riga
        infmov.fatturato = True
        infmov.pagato = True
        infmov.numero_documento = inf_testa.numero_documento
        ' With a letter the number is stored as "42/A", the same form that the grouped procedure
        ' splits back into a number and a letter.
        If inf_testa.lettera <> "" Then
            infmov.numero_documento = inf_testa.numero_documento & "/" & inf_testa.lettera
        End If
        infmov.data_documento = inf_testa.data_documento
        infmov.fk_tipodocumento = idtipodoc
        infmov.disattiva_controllo_giacenza_articoli = True
    End Sub

End Class
