' Handles column-visibility toggles and the import of lines from other documents into the current
' document's grid, as part of the view_dettagli_testata_documento form. Each toggle handler flips
' its own boolean in My.Settings, sets the menu check mark to match, saves and reloads the
' settings, then calls carica_colonne_righe to rebuild the row columns. The import path starts at
' the menu handler, which checks info_testata.blocca_eliminazione_magazzino. It then runs
' importa_righe_documento: a selection dialog, then for each ticked document a reference line plus
' copies of its lines added to DataGridView1, then carica_ddt, optional riconteggia_righe and
' conteggio_iva. It relies on state shared with the rest of the class: info_testata, info_tipodoc,
' mng and stringa_di_connesione.
Imports ixtelio
Partial Public Class view_dettagli_testata_documento
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Toggles ns_clltdoc; both branches differ only in the value written, so the setting and the
    ''' check mark always end up equal and the columns are rebuilt either way.
    ''' </summary>
    Private Sub LottoToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles LottoToolStripMenuItem1.Click

        'lotti
        If My.Settings.ns_clltdoc = False Then
            My.Settings.ns_clltdoc = True
            LottoToolStripMenuItem1.Checked = True
            My.Settings.Save()
            ' The rebuild is called only after the new value is saved, so carica_colonne_righe
            ' runs with the setting already changed.
            My.Settings.Reload()
            carica_colonne_righe()
        ElseIf My.Settings.ns_clltdoc = True Then
            My.Settings.ns_clltdoc = False
            LottoToolStripMenuItem1.Checked = False
            My.Settings.Save()
            My.Settings.Reload()
            carica_colonne_righe()
        End If
    End Sub

    ''' <summary>
    ''' Same toggle pattern as the lot handler, applied to ns_clrecdoc and its own menu item.
    ''' </summary>
    Private Sub RecipienteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RecipienteToolStripMenuItem.Click
        'recipiente
        If My.Settings.ns_clrecdoc = False Then
            My.Settings.ns_clrecdoc = True
            RecipienteToolStripMenuItem.Checked = True
            My.Settings.Save()
            My.Settings.Reload()
            carica_colonne_righe()
        ElseIf My.Settings.ns_clrecdoc = True Then
            My.Settings.ns_clrecdoc = False
            RecipienteToolStripMenuItem.Checked = False
            My.Settings.Save()
            My.Settings.Reload()
            carica_colonne_righe()
        End If
    End Sub

    ''' <summary>
    ''' Same toggle pattern, applied to ns_cllrddoc.
    ''' </summary>
    Private Sub PesoLordoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PesoLordoToolStripMenuItem.Click
        'peso lordo
        If My.Settings.ns_cllrddoc = False Then
            My.Settings.ns_cllrddoc = True
            PesoLordoToolStripMenuItem.Checked = True
            My.Settings.Save()
            My.Settings.Reload()
            carica_colonne_righe()
        ElseIf My.Settings.ns_cllrddoc = True Then
            My.Settings.ns_cllrddoc = False
            PesoLordoToolStripMenuItem.Checked = False
            My.Settings.Save()
            My.Settings.Reload()
            carica_colonne_righe()
        End If
    End Sub

    ''' <summary>
    ''' Same toggle pattern, applied to ns_clcausdoc.
    ''' </summary>
    Private Sub CausaleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CausaleToolStripMenuItem.Click
        'causale
        If My.Settings.ns_clcausdoc = False Then
            My.Settings.ns_clcausdoc = True
            CausaleToolStripMenuItem.Checked = True
            My.Settings.Save()
            My.Settings.Reload()
            carica_colonne_righe()
        ElseIf My.Settings.ns_clcausdoc = True Then
            My.Settings.ns_clcausdoc = False
            CausaleToolStripMenuItem.Checked = False
            My.Settings.Save()
            My.Settings.Reload()
            carica_colonne_righe()
        End If
    End Sub


    ''' <summary>
    ''' Same toggle pattern, applied to ns_climbdoc.
    ''' </summary>
    Private Sub ImballoToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ImballoToolStripMenuItem1.Click

        If My.Settings.ns_climbdoc = False Then
            My.Settings.ns_climbdoc = True
            ImballoToolStripMenuItem1.Checked = True
            My.Settings.Save()
            My.Settings.Reload()
            carica_colonne_righe()
        ElseIf My.Settings.ns_climbdoc = True Then
            My.Settings.ns_climbdoc = False
            ImballoToolStripMenuItem1.Checked = False
            My.Settings.Save()
            My.Settings.Reload()
            carica_colonne_righe()
        End If

    End Sub


    ''' <summary>
    ''' When blocca_eliminazione_magazzino is True on the current header, nothing is imported and
    ''' only a warning is shown.
    ''' </summary>
    Private Sub ImportaDocumentoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportaDocumentoToolStripMenuItem.Click

        If info_testata.blocca_eliminazione_magazzino = False Then
            importa_righe_documento()
        Else
            MsgBox("Attenzione con questo tipo di documento, non puoi importare altri documenti", MsgBoxStyle.Exclamation, "DrateZo")
        End If

    End Sub


    ''' <summary>
    ''' Copies lines from the documents ticked in view_lista_documenti_allegati into DataGridView1.
    ''' Each document is preceded by a descriptive note line, and any errors are reported in a
    ''' message box instead of being rethrown.
    ''' </summary>
    Private Sub importa_righe_documento()

        ' Declared outside the Try so the Finally block can dispose the dialog even if an
        ' exception occurs after it is created; it stays Nothing if creation never happened.
        Dim frm As view_lista_documenti_allegati = Nothing

        Try

            Dim info_azienda As New tabella_azienda
            Dim mng_azienda As New manager_tabella_azienda(stringa_di_connesione)

            info_azienda.id_azienda = 1
            ' The result of dettagli_record replaces the blank record that held only id_azienda =
            ' 1.
            info_azienda = mng_azienda.dettagli_record(info_azienda)

            'importo gli eventuali documenti allegati
            frm = New view_lista_documenti_allegati(info_testata.fk_anagrafica, info_testata.denominazione, info_testata.id_testata, info_testata.anno)

            ' Read only after the loop. When True, it triggers riconteggia_righe even if the
            ' document type is not negativo.
            Dim inserisci_riga_detrazione As Boolean = False

            ' Any result other than OK skips the loop entirely, but carica_ddt and conteggio_iva
            ' below still run.
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Validate is called before the dialog's grid cells are read, so the values read
                ' below reflect the last edited control.
                frm.Validate()

                ' Accumulates one entry per imported document as numero[/lettera]]data, with
                ' entries joined by "}". For example, documents 12/A and 15 give "12/A]d1}15]d2".
                Dim note_ddt As String = ""

                Me.Cursor = Cursors.WaitCursor

                ' Dialog grid columns used here: 10 is the selection tick, 0 the header id, 7 the
                ' year, 8 allega and 9 pagato.
                For p = 0 To frm.dtgrid.RowCount - 1
                    'se e' selezionata la riga
                    If frm.dtgrid.Item(10, p).Value = True Then

                        Dim elenco_righe_documento As New List(Of tabella_righe_documenti)
                        Dim mng_righe As New manager_tabella_righe_documenti(stringa_di_connesione)
                        Dim info_righe As New tabella_righe_documenti
                        info_righe.anno = frm.dtgrid.Item(7, p).Value
                        info_righe.fk_testata = frm.dtgrid.Item(0, p).Value
                        elenco_righe_documento = mng_righe.elenco_record(info_righe)
                        ' If elenco_record returns Nothing, the document is skipped completely: no
                        ' flag update, no reference line and no entry in note_ddt.
                        If IsNothing(elenco_righe_documento) = False Then
                            Dim info_doc As New tabella_testata_documenti
                            info_doc.id_testata = frm.dtgrid.Item(0, p).Value
                            info_doc.anno = frm.dtgrid.Item(7, p).Value
                            ' Loads the source header; its fields drive the reference text and the
                            ' TD02 checks below.
                            info_doc = mng.dettagli_record(info_doc)

                            info_doc.allega = frm.dtgrid.Item(8, p).Value
                            info_doc.pagato = frm.dtgrid.Item(9, p).Value

                            ' Writes the allega and pagato values chosen in the dialog back to the
                            ' source document before its lines are copied.
                            mng.aggiornamento_record(info_doc, Nothing)

                            'inserisco anche una riga relativa del protocollo
                            Dim rigo As New tabella_righe_documenti
                            With rigo
                                ' Each inserted line takes a fresh id from contatore_record for
                                ' the current document's year, called once per line.
                                .id_riga = mng_righe.contatore_record(info_testata.anno)
                                .fk_testata = info_testata.id_testata
                                .anno = info_testata.anno
                                ' The reference line is flagged as a note and excluded from colli
                                ' counting, so it carries text only.
                                .note = True
                                .conteggio_acolli = False
                                .fk_anagrafica = info_testata.fk_anagrafica
                                Dim numero_protocollo As String
                                ' For example, numero 45 with lettera "B" gives "45/B"; an empty
                                ' lettera gives "45".
                                If info_doc.lettera <> "" Then
                                    numero_protocollo = info_doc.numero_documento & "/" & info_doc.lettera
                                Else
                                    numero_protocollo = info_doc.numero_documento

                                End If

                                ' inserisci_riga_detrazione is set by any imported TD02
                                ' document and stays set for the rest of the loop.
                                If info_doc.codice_fattura_elettronica = "TD02" Then
                                    ' The prefix depends on the source code TD02 (Detrazione),
                                    ' then on the current type TD04 (Storno), else Rif. For
                                    ' example: "Rif. <tipo> N. 45/B del <data>".
                                    .descrizione_articolo = "Detrazione " & info_doc.descrizione_tipodoc & " N. " & numero_protocollo & " del " & info_doc.data_documento
                                    inserisci_riga_detrazione = True
                                Else
                                    If info_tipodoc.tipo_doc_fattura_elettronica = "TD04" Then
                                        .descrizione_articolo = "Storno " & info_doc.descrizione_tipodoc & " N. " & numero_protocollo & " del " & info_doc.data_documento
                                    Else
                                        .descrizione_articolo = "Rif. " & info_doc.descrizione_tipodoc & " N. " & numero_protocollo & " del " & info_doc.data_documento
                                    End If

                                End If

                                ' Posizione is appended first, then targa, and each only when it
                                ' is not empty.
                                If info_doc.posizione <> "" Then
                                    .descrizione_articolo = .descrizione_articolo & " Posizione n. " & info_doc.posizione

                                End If

                                If info_doc.targa_rimorchio <> "" Then
                                    .descrizione_articolo = .descrizione_articolo & " Targa " & info_doc.targa_rimorchio
                                End If

                            End With

                            Dim str1 As String = ""
                            ' The first document starts the list; every later one is prefixed with
                            ' "}".
                            If note_ddt = "" Then
                                'memorizzo la riga per conservare in seguito l'archiviazione
                                str1 = info_doc.numero_documento
                                If info_doc.lettera <> "" Then
                                    str1 = str1 & "/" & info_doc.lettera
                                End If
                                note_ddt = str1 & "]" & info_doc.data_documento
                            Else

                                str1 = info_doc.numero_documento
                                'memorizzo la riga per conservare in seguito l'archiviazione
                                If info_doc.lettera <> "" Then
                                    str1 = str1 & "/" & info_doc.lettera
                                End If

                                note_ddt = note_ddt & "}" & str1 & "]" & info_doc.data_documento

                            End If

                            ' note_ddt is reassigned from the running list on every iteration. If
                            ' an earlier document cleared it, a later uncleared document restores
                            ' the whole list, including the earlier entries.
                            info_testata.note_ddt = note_ddt
                            If info_doc.codice_fattura_elettronica = "TD02" Then
                                info_testata.note_ddt = ""
                            End If

                            ' The current document's own type also clears the header note for
                            ' TD04, TD05, TD06 and TD02, regardless of what is imported.
                            If info_tipodoc.tipo_doc_fattura_elettronica = "TD04" Then
                                info_testata.note_ddt = ""
                            ElseIf info_tipodoc.tipo_doc_fattura_elettronica = "TD05" Then
                                info_testata.note_ddt = ""
                            ElseIf info_tipodoc.tipo_doc_fattura_elettronica = "TD06" Then
                                info_testata.note_ddt = ""
                            End If
                            ' TD02	Acconto/Anticipo su fattura
                            If info_tipodoc.tipo_doc_fattura_elettronica = "TD02" Then
                                info_testata.note_ddt = ""
                            End If

                            ' The argument order must match DataGridView1's column order. The
                            ' copied lines below use the same list, so a column change needs both
                            ' calls updated.
                            Me.DataGridView1.Rows.Add("", rigo.codice_articolo, rigo.barcode,
                                                           rigo.codice_lotto, rigo.fk_lotto_confezionato,
                                                           rigo.descrizione_imballo, rigo.fk_imballo,
                                                           rigo.descrizione_recipiente, rigo.fk_recipiente,
                                                           rigo.descrizione_articolo, rigo.um,
                                                           rigo.fk_articolo, rigo.fkregistro,
                                                           rigo.annata, rigo.pedane, rigo.colli1, rigo.colli,
                                                           rigo.peso_lordo, rigo.peso_netto,
                                                           rigo.prezzo_netto, rigo.prezzo_ivato,
                                                           rigo.sconto, rigo.importo_netto,
                                                           rigo.codice_iva, rigo.fk_iva,
                                                           rigo.iva,
                                                           rigo.descrizione_iva, rigo.imposta, rigo.note,
                                                           rigo.codice_nomeclatore, rigo.fk_nomeclatore, rigo.conteggio_acolli,
                                                           rigo.prezzo_acquisto, rigo.prezzo_ordine,
                                                           rigo.utile_rigo, rigo.utile_percentuale, rigo.note_rigo,
                                                           rigo.importo_netto_acquisto, rigo.peso_netto_cassetta, rigo.peso_lordo_cassetta,
                                                           rigo.posizione, rigo.targa,
                                                           rigo.testata_ddt, rigo.rigo_ddt, rigo.anno_ddt,
                                                           rigo.id_lotto_recipiente, "", rigo.fk_pedana, rigo.descrizione_pedana,
                                                           rigo.colore, rigo.taglie, rigo.confezionato,
                                                           rigo.fk_sottoimballo, rigo.lottorec)
                            ' Cleared so the loop below never touches the reference line's object.
                            rigo = Nothing

                            'aggiungo le righe del documento importato
                            For w = 0 To elenco_righe_documento.Count - 1
                                'annullo l'identificativo riga ultimo
                                rigo = New tabella_righe_documenti
                                'riporto le informazione di piede nelle righe
                                rigo = elenco_righe_documento.Item(w)
                                With rigo
                                    ' rigo_ddt reads id_riga from the same object before the line
                                    ' below overwrites it. Reversing these steps would link the
                                    ' line to its new id instead of the source id.
                                    .rigo_ddt = elenco_righe_documento.Item(w).id_riga
                                    .testata_ddt = frm.dtgrid.Item(0, p).Value
                                    .anno_ddt = frm.dtgrid.Item(7, p).Value

                                    ' The line is moved to the current header and year with a new
                                    ' id, while testata_ddt, rigo_ddt and anno_ddt keep the link
                                    ' to the source.
                                    .id_riga = mng_righe.contatore_record(info_testata.anno)
                                    .fk_testata = info_testata.id_testata
                                    .anno = info_testata.anno

                                End With

                                ' Net weight is negated only when positive, so 10 becomes -10 and
                                ' -10 stays -10. Colli are negated the same way when the line
                                ' counts by colli, so 5 becomes -5 and -5 stays -5.
                                If info_tipodoc.negativo = True Then
                                    'nel caso che il tipo di documento sia inverso debbo invertire i colli se sono in vendita altrimenti li lascio cosi in modo da ritrovarsi i colli nel ddt
                                    If rigo.peso_netto > 0 Then rigo.peso_netto = rigo.peso_netto * -1
                                    If rigo.conteggio_acolli = True AndAlso rigo.colli > 0 Then rigo.colli = rigo.colli * -1
                                End If

                                ' For a TD02 source, positive net prices are negated and negative
                                ' ones are kept. For example, 20 becomes -20 and -20 stays -20.
                                If info_doc.codice_fattura_elettronica = "TD02" Then
                                    If rigo.prezzo_netto > 0 Then rigo.prezzo_netto = rigo.prezzo_netto * -1
                                End If

                                'provvedo a inserire la riga sulla griglia importata
                                Me.DataGridView1.Rows.Add("", rigo.codice_articolo, rigo.barcode,
                                                           rigo.codice_lotto, rigo.fk_lotto_confezionato,
                                                           rigo.descrizione_imballo, rigo.fk_imballo,
                                                           rigo.descrizione_recipiente, rigo.fk_recipiente,
                                                           rigo.descrizione_articolo, rigo.um,
                                                           rigo.fk_articolo, rigo.fkregistro,
                                                           rigo.annata, rigo.pedane, rigo.colli1, rigo.colli,
                                                           rigo.peso_lordo, rigo.peso_netto,
                                                           rigo.prezzo_netto, rigo.prezzo_ivato,
                                                           rigo.sconto, rigo.importo_netto,
                                                           rigo.codice_iva, rigo.fk_iva,
                                                           rigo.iva,
                                                           rigo.descrizione_iva, rigo.imposta, rigo.note,
                                                           rigo.codice_nomeclatore, rigo.fk_nomeclatore, rigo.conteggio_acolli,
                                                           rigo.prezzo_acquisto, rigo.prezzo_ordine,
                                                           rigo.utile_rigo, rigo.utile_percentuale, rigo.note_rigo,
                                                           rigo.importo_netto_acquisto, rigo.peso_netto_cassetta, rigo.peso_lordo_cassetta,
                                                           rigo.posizione, rigo.targa,
                                                           rigo.testata_ddt, rigo.rigo_ddt, rigo.anno_ddt,
                                                           rigo.id_lotto_recipiente, "", rigo.fk_pedana, rigo.descrizione_pedana,
                                                           rigo.colore, rigo.taglie, rigo.confezionato,
                                                           rigo.fk_sottoimballo, rigo.lottorec)

                                ' Cleared before the next iteration assigns the next list item.
                                rigo = Nothing
                            Next

                        End If


                    End If

                Next
            End If

            ' Runs once after all documents are added, whether or not any were imported.
            Call carica_ddt()

            ' If the type is negativo and a TD02 document was imported, riconteggia_righe runs
            ' twice.
            If info_tipodoc.negativo = True Then
                'nel caso che  il tipo di documento  sia inverso debbo invertire i colli se sono in vendita altrimenti li lascio cosi in modo da ritrovarsi i colli nel ddt
                Call riconteggia_righe()
            End If
            If inserisci_riga_detrazione = True Then
                Call riconteggia_righe()
            End If

            ' The VAT totals are recalculated last, after any recount, so they use the final line
            ' values.
            Call conteggio_iva(False)
            ' Closes the dialog on success; the Finally block disposes it in every case where it
            ' was created.
            frm.Close()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        Finally
            If frm IsNot Nothing Then frm.Dispose()
        End Try

        ' Reached after both success and a caught exception, because the Catch block does not
        ' rethrow, so the wait cursor is always reset.
        Me.Cursor = Cursors.Default

    End Sub


End Class
