' Drives the document browser form: a filter dialog fills the shared header object
' infoTestatadocumento before the list grid is reloaded, and a selected document is loaded into
' the detail view. The detail load runs in a fixed order: header, then lookups, then body rows,
' then payment rows, then payment totals. Further handlers clear single lookup fields, delete body
' or payment rows both in the grid and in the database, and wire the grids for article search.
' Most database work follows the pattern open connection, run commands through mng, close
' connection. Most handlers show any error in a message box and then dispose the whole form.
Imports ixtelio
Partial Public Class viewdocumentiGest
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Shows the filter dialog with the current calendar year as the default range. On OK it copies
    ''' every filter into infoTestatadocumento and reloads the list. Whatever the dialog result, the
    ''' header object and the dialog are torn down afterwards, so the filters only live for the
    ''' carica_documenti call.
    ''' </summary>
    Private Sub carica_filtri_generale() Handles GeneraleToolStripMenuItem.Click
        Try
            Dim frmfiltro As New viewfiltraDocumenti()
            ' The header object is created on demand so that the filter assignments below always
            ' have a target.
            If IsNothing(infoTestatadocumento) = True Then
                infoTestatadocumento = New model_testata_documento
            End If
            ' The dates are built as day/month/year text and parsed by CDate with the current
            ' culture, so the defaults rely on a day-first date format.
            frmfiltro.txtdal.Value = CDate("01/01/" & Date.Today.Year())
            frmfiltro.txtal.Value = CDate("31/12/" & Date.Today.Year())
            If frmfiltro.ShowDialog() = Windows.Forms.DialogResult.OK Then
                infoTestatadocumento.dal = frmfiltro.txtdal.Value
                infoTestatadocumento.al = frmfiltro.txtal.Value
                infoTestatadocumento.fk_tipodoc = frmfiltro.info.fk_tipodoc
                infoTestatadocumento.fk_anagrafica = frmfiltro.info.fk_anagrafica
                ' The chosen party is also copied into a separate form field, outside the header
                ' filter.
                idanagraficaperTrasformazione = frmfiltro.info.fk_anagrafica
                infoTestatadocumento.solo_attive = frmfiltro.chkdocattivi.Checked
                infoTestatadocumento.solo_passive = frmfiltro.chkdocpassivi.Checked
                infoTestatadocumento.davisionare = frmfiltro.chkdavisionare.Checked
                infoTestatadocumento.allega = frmfiltro.chkdaevadere.Checked
                ' Each number bound is set only when its box holds a number. For example, "12a"
                ' leaves numero_documento at whatever value the header object already had.
                If IsNumeric(frmfiltro.txtdanum.Text) Then
                    infoTestatadocumento.numero_documento = CInt(frmfiltro.txtdanum.Text)
                End If
                If IsNumeric(frmfiltro.txtanum.Text) Then
                    infoTestatadocumento.a_numero = CInt(frmfiltro.txtanum.Text)
                End If
                infoTestatadocumento.fk_agente = frmfiltro.info.fk_agente
                infoTestatadocumento.posizione = frmfiltro.txtposizione.Text
                ' These boxes are changed after solo_attive and solo_passive were copied, so the
                ' change does not reach those two filters.
                If frmfiltro.chkdainviaresdi.Checked = True Then
                    frmfiltro.chkdocpassivi.Checked = False
                    frmfiltro.chkdocattivi.Checked = True
                End If
                ' This is read after the override above, so it reflects the final state of that
                ' box.
                infoTestatadocumento.fatture_da_inviare_sdi = frmfiltro.chkdainviaresdi.Checked
                ' The grid is cleared first, so it shows only what carica_documenti loads for the
                ' new filters.
                pulisci_griglia_documenti()
                carica_documenti()
            End If
            distruggi_oggetto_infoTestatadocumento()
            frmfiltro.distruggi_oggetto_info()
            frmfiltro.Close()
            frmfiltro.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub
    Private Sub pulisci_griglia_documenti()
        dtgrid.Rows.Clear()
    End Sub
    ''' <summary>
    ''' Loads one document, identified by its id and year pair, into the detail view. Nothing
    ''' happens when the list grid is empty. Lookup details are fetched only for foreign keys that
    ''' are non-zero. Body rows and payment rows each follow the cycle create object, run command,
    ''' fill grid, destroy object, all on one connection. That connection is closed before the
    ''' payment totals are computed.
    ''' </summary>
    Private Sub dettagli(ByVal id As Integer, ByVal anno As Integer)
        Try
            If dtgrid.RowCount > 0 Then
                distruggi_oggetti_settati()
                ' The import flag is reset before the objects are rebuilt, so the detail view is
                ' treated as loaded from the database.
                caricoDaImportazioneXML = False
                setta_tutti_gli_oggetti()
                ' Both parts of the key must be set before the header query runs, because a
                ' document id is looked up together with its year.
                infoTestatadocumento.id_testata = id
                infoTestatadocumento.anno = anno
                avvia_connesione_database()
                esegui_comando_dettagli_testata_documento()
                visaulizza_form_dettagli_documenti()
                nascondi_form_griglia_documenti()
                nascondi_bottone_inserisci()
                visualizza_bottone_modifica()
                ' A value of 0 means no linked record, so the lookup query is skipped. The
                ' azzera_campo methods below use the same convention.
                If infoTestatadocumento.fk_tipodoc <> 0 Then
                    infotipodoc.id_tipodocumento = infoTestatadocumento.fk_tipodoc
                    esegui_comando_dettagli_tipodocumento()
                End If
                If infoTestatadocumento.fk_anagrafica <> 0 Then
                    infoanagrafica.id_anagrafica = infoTestatadocumento.fk_anagrafica
                    esegui_comando_dettagli_anagrafica()
                End If
                If infoTestatadocumento.fk_pagamento <> 0 Then
                    infotipoPagamento.id_pagamento = infoTestatadocumento.fk_pagamento
                    esegui_comando_dettagli_tipo_pagamento()
                End If
                setta_campi()
                crea_oggetto_righe_documento()
                esegui_comando_carica_righe_corpo()
                carica_righe_corpo(False)
                distruggi_oggetto_righeDocumento()

                crea_oggetto_righe_pagamento()
                esegui_comando_carica_righe_pagamenti()
                carica_righe_pagamenti()
                distruggi_oggetto_righePagamento()
                ' The connection is closed before the totals are computed, because
                ' calcola_saldi_pagamenti only reads the payment grid.
                mng.chiudi_connessione()
                calcola_saldi_pagamenti()
                ' Cleared on every load, so linked payments are deleted with a body row only if
                ' the flag is set again after this point.
                attivaeliminazionePagagganciati = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub
    Private Sub visualizza_bottone_inserisci()
        tlsinserisci.Visible = True
    End Sub
    Private Sub nascondi_bottone_inserisci()
        tlsinserisci.Visible = False
    End Sub
    Private Sub visualizza_bottone_modifica()
        tlsmodifica.Visible = True
    End Sub
    Private Sub nascondi_bottone_modifica()
        tlsmodifica.Visible = False
    End Sub
    ''' <summary>
    ''' Copies the loaded header fields into the detail controls. Monetary totals are formatted with
    ''' N2, which gives two decimals with culture-dependent group separators (for example 1234.5
    ''' becomes "1,234.50" under an English culture). The DDT reference grid is filled last, from
    ''' note_ddt.
    ''' </summary>
    Private Sub setta_campi()
        Try
            txttipodoc.Text = infoTestatadocumento.descrizione_tipodoc
            txtmagazzino.Text = infoTestatadocumento.descrizione_magazzino
            ' Builds the party block as six lines: code, name, address, postal code with city and
            ' province, VAT and fiscal code, and the unique code.
            txtanagrafica.Text = infoTestatadocumento.codice & ControlChars.NewLine & infoTestatadocumento.denominazione & ControlChars.NewLine & infoTestatadocumento.indirizzo & ControlChars.NewLine & infoTestatadocumento.cap & " " & infoTestatadocumento.citta & " " & infoTestatadocumento.prov & ControlChars.NewLine & "P.Iva/CodFisc: " & infoTestatadocumento.partita_iva & " " & infoTestatadocumento.codice_fiscale & ControlChars.NewLine & "Codice univoco: " & infoTestatadocumento.codicefe
            txtlistino.Text = infoTestatadocumento.descrizione_listino
            txtdataop.Text = infoTestatadocumento.data_operazione
            txtdatadoc.Text = infoTestatadocumento.data_documento
            txtnum.Text = infoTestatadocumento.numero_documento
            cmblettera.Text = infoTestatadocumento.lettera
            txtnomeclatore.Text = infoTestatadocumento.registro
            txtagente.Text = infoTestatadocumento.denominazione_agente
            txtdataprot.Text = infoTestatadocumento.data_protocollo
            txtnumprot.Text = infoTestatadocumento.id_protocollo
            chkcescomm.Checked = infoTestatadocumento.cessione_committente
            cmbesigibilita.Text = infoTestatadocumento.esigibilita_iva
            txtbanca.Text = infoTestatadocumento.denominazione_banca
            txttipopag.Text = infoTestatadocumento.descrizione_tipo_pagamento
            txtcausale.Text = infoTestatadocumento.denominazione_causale
            txtporto.Text = infoTestatadocumento.descrizione_porto
            txttrasporto.Text = infoTestatadocumento.descrizione_trasporto
            txtaspetto.Text = infoTestatadocumento.descrizione_aspetto
            txtdataora.Text = infoTestatadocumento.data_ora
            txtrimorchio.Text = infoTestatadocumento.targa_rimorchio
            txtmot.Text = infoTestatadocumento.targa_motrice
            txtcolli.Text = infoTestatadocumento.totale_colli
            txtpeso.Text = infoTestatadocumento.totale_peso
            txtpedanedate.Text = infoTestatadocumento.pedane_date
            txtpedanerese.Text = infoTestatadocumento.pedane_rese
            txttrasportatore.Text = infoTestatadocumento.dati_trasportatore
            txttrasp2.Text = infoTestatadocumento.denominazione_secondotrasportatore_cmr
            txtfilefe.Text = infoTestatadocumento.pathallegatofilefe
            txtannotazionedoc.Text = infoTestatadocumento.annotazione_documento
            txtluogopartz.Text = infoTestatadocumento.luogo_di_partenza
            txtannotazioneanagrafica.Text = infoTestatadocumento.annotazione_anagrafica
            txtpos.Text = infoTestatadocumento.posizione
            txttrasb.Text = infoTestatadocumento.trasbordo
            txtcmr.Text = infoTestatadocumento.descrizione_cmr
            txtannotazionecontratto.Text = infoTestatadocumento.annotazione_per_contratto
            txtdestinazionemerce.Text = infoTestatadocumento.denominazione_dest & ControlChars.NewLine & infoTestatadocumento.indirizzo_dest & ControlChars.NewLine & infoTestatadocumento.cap_dest & " " & infoTestatadocumento.citta_dest & " " & infoTestatadocumento.prov_dest
            txtdestaggiuntiva.Text = infoTestatadocumento.nazione_destinazione
            txttotimponibile.Text = infoTestatadocumento.totale_imponibile.ToString("N2")
            txtimponibilecassa.Text = infoTestatadocumento.ritenuta_enasarco.ToString("N2")
            txttotimposta.Text = infoTestatadocumento.totale_iva.ToString("N2")
            txttotdocumento.Text = infoTestatadocumento.totale.ToString("N2")
            txttotritenuta.Text = infoTestatadocumento.totale_ritenuta_acconto.ToString("N2")
            txtnettoapagare.Text = infoTestatadocumento.totale_documento.ToString("N2")
            txtarrotonda.Text = infoTestatadocumento.arrotonda.ToString("N2")
            txttotivacassa.Text = infoTestatadocumento.totaleIvacassa.ToString("N2")
            txtpercritacc.Text = infoTestatadocumento.ritenuta_acconto
            txtpercimpcalcolo.Text = infoTestatadocumento.percentuale_imponibile_ritenuta
            cmbtiporitenuta.Text = infoTestatadocumento.tipo_ritenuta
            cmbcauspagrit.Text = infoTestatadocumento.codice_causale_pagamento_ritenuta
            txtpercaliqcassa.Text = infoTestatadocumento.percentuale_cassa
            txtimpobilecassadiCalcolo.Text = infoTestatadocumento.imponibileCassaCalcolo
            txtaliquotacassa.Text = infoTestatadocumento.codiva_cassa
            cmbtipocassa.Text = infoTestatadocumento.tipo_cassa
            chkevaso.Checked = infoTestatadocumento.allega
            chkpagato.Checked = infoTestatadocumento.pagato
            chkdicintendo.Checked = infoTestatadocumento.usa_di
            chkstampariferimenti.Checked = infoTestatadocumento.stampa_riferimenti_ddt
            carica_riferimenti_ddt(infoTestatadocumento.note_ddt)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Parses a packed text in which entries are separated by "}" and the two fields of an entry by
    ''' "]". For example, "A]B}C]D" adds the rows (A, B) and (C, D). An empty text adds nothing.
    ''' Every piece produced by the "}" split must contain a "]", because listacard(1) is read.
    ''' </summary>
    Private Sub carica_riferimenti_ddt(ByVal noteddt As String)
        If noteddt.ToString() <> "" Then
            Dim str = noteddt
            Dim count As Integer = str.Split("}").Count()
            If count > 0 Then
                Dim stringa As String
                For Each stringa In str.Split("}")
                    Dim listacard As String()
                    listacard = stringa.Split("]")
                    dtgridddt.Rows.Add(listacard(0), listacard(1))
                Next stringa
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sums the payment grid, using column 3 as the amount and column 4 as the settled flag. It
    ''' fills three boxes: the overall total, the settled part and the part still to settle. For
    ''' example, a settled row of 100 and an unsettled row of 50 give 150, 100 and 50. With no rows
    ''' the three boxes are left as they were.
    ''' </summary>
    Private Sub calcola_saldi_pagamenti()
        Try
            Dim totdad As Double
            Dim totsaldato As Double
            Dim totsaldare As Double
            If dtgridpag.RowCount > 0 Then
                Dim contatore As Integer
                For contatore = 0 To dtgridpag.RowCount - 1
                    ' The grid's placeholder row for new entries is skipped, so it never adds to
                    ' the totals.
                    If dtgridpag.Rows(contatore).IsNewRow = False Then
                        ' A non-numeric amount is written back into the cell as 0 before it is
                        ' summed, so the grid and the totals stay consistent.
                        If IsNumeric(dtgridpag.Item(3, contatore).Value) = False Then
                            dtgridpag.Item(3, contatore).Value = 0
                        End If
                        totdad = totdad + dtgridpag.Item(3, contatore).Value
                        If dtgridpag.Item(4, contatore).Value = True Then
                            totsaldato = totsaldato + dtgridpag.Item(3, contatore).Value
                        End If
                        If dtgridpag.Item(4, contatore).Value = False Then
                            totsaldare = totsaldare + dtgridpag.Item(3, contatore).Value
                        End If
                    End If
                Next contatore
                txttotale.Text = totdad.ToString("N2")
                txttotalesaldato.Text = totsaldato.ToString("N2")
                txttotaledasaldare.Text = totsaldare.ToString("N2")
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Each azzera_campo method clears one header lookup by setting its key to 0 and blanking the
    ''' matching box. 0 is the "no record" value tested in dettagli.
    ''' </summary>
    Private Sub azzera_campoListino()
        infoTestatadocumento.fk_listino = 0
        txtlistino.Text = ""
    End Sub
    Private Sub azzera_campoNomeclatore()
        infoTestatadocumento.fk_registro = 0
        txtnomeclatore.Text = ""
    End Sub
    Private Sub azzera_campoAgente()
        infoTestatadocumento.fk_agente = 0
        txtagente.Text = ""
    End Sub
    Private Sub azzera_campoBanca()
        infoTestatadocumento.fk_banca = 0
        txtbanca.Text = ""
    End Sub
    Private Sub azzera_campoPagamento()
        infoTestatadocumento.fk_pagamento = 0
        txttipopag.Text = ""
    End Sub
    Private Sub azzera_campoCausale()
        infoTestatadocumento.fk_causale = 0
        txtcausale.Text = ""
    End Sub
    Private Sub azzera_campoPort()
        infoTestatadocumento.fk_porto = 0
        txtporto.Text = ""
    End Sub
    Private Sub azzera_campoTrasporto()
        infoTestatadocumento.fk_trasporto = 0
        txttrasporto.Text = ""
    End Sub
    Private Sub azzera_campoAspetto()
        infoTestatadocumento.fk_aspetto = 0
        txtaspetto.Text = ""
    End Sub
    Private Sub azzera_campoTrasportatore()
        infoTestatadocumento.fk_trasportatore = 0
        txttrasportatore.Text = ""
    End Sub
    Private Sub azzera_campoTrasportatoreCMR()
        infoTestatadocumento.fktrasportatoreCMR = 0
        txttrasp2.Text = ""
    End Sub
    ''' <summary>
    ''' The attachment is a path rather than a key, so it is cleared to an empty string instead of
    ''' 0.
    ''' </summary>
    Private Sub azzera_campoAllpdf()
        infoTestatadocumento.pathallegatofilefe = ""
        txtfilefe.Text = ""
    End Sub
    Private Sub azzera_campoDesinazioni()
        infoTestatadocumento.fk_destinazione = 0
        txtdestinazionemerce.Text = ""
    End Sub
    Private Sub azzera_campoDesinazione1()
        infoTestatadocumento.fk_destinazione1 = 0
        txtdestaggiuntiva.Text = ""
    End Sub
    ''' <summary>
    ''' This is the only reset that also calls calcola_totale, so the totals are refreshed after the
    ''' cash VAT rate is removed.
    ''' </summary>
    Private Sub azzera_campoAliquotaIvaCassa()
        infoTestatadocumento.fk_ivacassa = 0
        txtaliquotacassa.Text = ""
        calcola_totale()
    End Sub
    ''' <summary>
    ''' Deletes one body row from the database. The row id comes from column 0 of the body grid's
    ''' current row, paired with the header's year. A failed delete disposes the form, and the
    ''' caller detects this through Me.IsDisposed.
    ''' </summary>
    Private Sub esegui_comando_elimina_rigo(ByVal idriga As Integer)
        Try
            Dim info As New model_righeDocumenti
            info.id_riga = dtgridcorpo.Item(0, dtgridcorpo.CurrentCell.RowIndex).Value
            info.anno = infoTestatadocumento.anno
            If mng.elimina_record_tabella_rigoDocumento(info) = False Then
                Me.Dispose()
                Exit Sub
            End If
            info = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Deletes the selected body row after a Yes/No confirmation. A row whose column 0 id is 0 was
    ''' never saved, so it is only removed from the grid. A saved row is handled inside one
    ''' transaction: delete it in the database, remove it from the grid, optionally delete linked
    ''' payments, recompute the totals, save the header, then commit.
    ''' </summary>
    Private Sub eliminarigoDocumento() Handles tlseliminarigodoc.Click
        Try
            If dtgridcorpo.Rows(dtgridcorpo.CurrentCell.RowIndex).IsNewRow = False Then
                If dtgridcorpo.RowCount > 0 Then
                    Dim rispostaDE As DialogResult
                    rispostaDE = MessageBox.Show("Sei sicuro di voler eliminare la voce selezionata?", "DrateZo", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                    If rispostaDE = Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If
                    ' A blank or non-numeric id is first set to 0, so the comparison below takes
                    ' the unsaved-row path instead of failing to convert.
                    If IsNumeric(dtgridcorpo.Item(0, dtgridcorpo.CurrentCell.RowIndex).Value) = False Then
                        dtgridcorpo.Item(0, dtgridcorpo.CurrentCell.RowIndex).Value = 0
                    End If
                    If dtgridcorpo.Item(0, dtgridcorpo.CurrentCell.RowIndex).Value <> 0 Then
                        avvia_connesione_database()
                        mng.inizia_transazione()
                        esegui_comando_elimina_rigo(dtgridcorpo.Item(0, dtgridcorpo.CurrentCell.RowIndex).Value)
                        ' esegui_comando_elimina_rigo disposes the form when the delete fails. The
                        ' connection is closed here before the transaction can be committed.
                        If Me.IsDisposed Then
                            mng.chiudi_connessione()
                            Exit Sub
                        End If
                        dtgridcorpo.Rows.Remove(dtgridcorpo.CurrentRow)
                        ' The linked-payment delete runs once per arming of the flag, and the flag
                        ' is cleared straight after it.
                        If attivaeliminazionePagagganciati = True Then
                            esegui_comando_eliminaPagamentiagganciati()
                            attivaeliminazionePagagganciati = False
                        End If
                        ' The totals are recomputed after the grid row is removed and before the
                        ' header is saved, so the header written in this transaction reflects the
                        ' remaining rows.
                        calcola_totale()
                        esegui_comando_testata_documento()
                        mng.conferma_transazione()
                        avvia_chiusura_connesione_database()
                    Else
                        dtgridcorpo.Rows.Remove(dtgridcorpo.CurrentRow)
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            ' Closing the connection also rolls back a transaction still pending.
            mng.chiudi_connessione()
            Me.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Deletes the selected payment row after confirmation. Unsaved rows (id 0) are only removed
    ''' from the grid. Saved rows are deleted by id_riepilogo_scadenza and year on a connection this
    ''' method opens itself, without a transaction. The payment totals are not recomputed here.
    ''' </summary>
    Private Sub eliminarigoPagamento() Handles tlseliminapag.Click
        Try
            If dtgridpag.Rows(dtgridpag.CurrentCell.RowIndex).IsNewRow = False Then
                If dtgridpag.RowCount > 0 Then
                    Dim rispostaDE As DialogResult
                    rispostaDE = MessageBox.Show("Sei sicuro di voler eliminare la voce selezionata?", "DrateZo", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                    If rispostaDE = Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If
                    If IsNumeric(dtgridpag.Item(0, dtgridpag.CurrentCell.RowIndex).Value) = False Then
                        dtgridpag.Item(0, dtgridpag.CurrentCell.RowIndex).Value = 0
                    End If
                    If dtgridpag.Item(0, dtgridpag.CurrentCell.RowIndex).Value <> 0 Then
                        Dim info As New model_pagamenti
                        info.id_riepilogo_scadenza = dtgridpag.Item(0, dtgridpag.CurrentCell.RowIndex).Value
                        info.anno = infoTestatadocumento.anno
                        ' If the connection cannot be opened, the connection-error message is
                        ' shown and the form is disposed.
                        If mng.apri_connessione() Then
                            If mng.elimina_record_tabella_righePagamento(info) Then
                                dtgridpag.Rows.Remove(dtgridpag.CurrentRow)
                                info = Nothing
                                mng.chiudi_connessione()
                            Else
                                info = Nothing
                                mng.chiudi_connessione()
                                ' On a failed delete, the connection is closed and ProceduraKO
                                ' runs before the form is disposed.
                                ProceduraKO()
                                Me.Dispose()
                                Exit Sub
                            End If
                        Else
                            function_dll.msg_Errore_connesione_database()
                            Me.Dispose()
                            Exit Sub
                        End If
                    Else
                        dtgridpag.Rows.Remove(dtgridpag.CurrentRow)
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Opens the price comparison dialog for the article in the current body row (column 15) and
    ''' the document's party. Both must be non-zero, otherwise a warning is shown. Unlike most
    ''' handlers here, an error only shows a message and leaves the form open.
    ''' </summary>
    Private Sub confornta_prezzi() Handles tlsconfrontaprezzi.Click
        Try
            ' An empty or non-numeric cell fails the Integer conversion and goes to the Catch
            ' block.
            Dim idart As Integer = dtgridcorpo.Item(15, dtgridcorpo.CurrentCell.RowIndex).Value
            Dim idanag As Integer = infoTestatadocumento.fk_anagrafica
            If idart <> 0 And idanag <> 0 Then
                Dim frmconfrontaprezzi As New view_confrontaprezzi
                frmconfrontaprezzi.id_articolo = idart
                frmconfrontaprezzi.id_soggetto = idanag
                frmconfrontaprezzi.ShowDialog()
            Else
                MsgBox("Specificare l'articolo e il soggetto", MsgBoxStyle.Exclamation, "DrateZo")
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")

        End Try
    End Sub
    ''' <summary>
    ''' Shows the document that the header selected in the list grid refers to, reading its id from
    ''' column 1 and its year from column 2. If fkrifdoc is non-zero, the referenced header is
    ''' loaded into the same object and described as type, number, optional letter and date. The
    ''' user can then open that document in the detail view.
    ''' </summary>
    Private Sub infodocumentoAgganciato() Handles DocumentoAgganciatoToolStripMenuItem.Click
        Try
            Dim risp As DialogResult
            Dim msg As String
            avvia_connesione_database()
            crea_oggetto_testata_documento()
            infoTestatadocumento.id_testata = dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value
            infoTestatadocumento.anno = dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value
            esegui_comando_dettagli_testata_documento()
            If infoTestatadocumento.fkrifdoc <> 0 Then
                ' The same header object is reused, so the selected document's header is
                ' overwritten by the referenced one.
                infoTestatadocumento.id_testata = infoTestatadocumento.fkrifdoc
                infoTestatadocumento.anno = infoTestatadocumento.annorifdoc
                esegui_comando_dettagli_testata_documento()
                msg = infoTestatadocumento.descrizione_tipodoc & " N°" & infoTestatadocumento.numero_documento
                If infoTestatadocumento.lettera <> "" Then
                    msg = msg & infoTestatadocumento.lettera
                End If
                msg = msg & " del " & infoTestatadocumento.data_documento
                MsgBox(msg, MsgBoxStyle.Information, "DrateZo")
                risp = MessageBox.Show("Vuoi aprire il documento", "DrateZo", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                If risp = Windows.Forms.DialogResult.No Then
                    distruggi_oggetto_infoTestatadocumento()
                    avvia_chiusura_connesione_database()
                    Exit Sub
                End If
                ' The id and year are copied to locals before the header object is destroyed and
                ' the connection is closed. dettagli then rebuilds its objects and opens its own
                ' connection.
                Dim id As Integer = infoTestatadocumento.id_testata
                Dim anno As Integer = infoTestatadocumento.anno
                distruggi_oggetto_infoTestatadocumento()
                avvia_chiusura_connesione_database()
                dettagli(id, anno)
            Else
                distruggi_oggetto_infoTestatadocumento()
                avvia_chiusura_connesione_database()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub
    ''' <summary>
    ''' Recalculates the edited body row as soon as editing of a cell ends.
    ''' </summary>
    Private Sub dtgridcorpo_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgridcorpo.CellEndEdit
        calcola_rigo(e.RowIndex)
    End Sub
    ''' <summary>
    ''' Attaches the article search and key press handlers to the cell's editing TextBox. The
    ''' editing control is reused between cells, so each handler is removed before it is added. This
    ''' keeps one subscription instead of one extra per edit. A non-TextBox editor makes CType
    ''' throw, and the empty Catch means such cells get no handlers.
    ''' </summary>
    Private Sub dtgridcorpo_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dtgridcorpo.EditingControlShowing
        Try
            Dim txtcell As TextBox = CType(e.Control, TextBox)
            If txtcell IsNot Nothing Then
                RemoveHandler txtcell.PreviewKeyDown, AddressOf avvia_ricerca_articoli
                AddHandler txtcell.PreviewKeyDown, AddressOf avvia_ricerca_articoli
            End If
            Dim txtcel As TextBox = CType(e.Control, TextBox)
            If txtcel IsNot Nothing Then
                RemoveHandler txtcel.KeyPress, AddressOf txtcell_keypress
                AddHandler txtcel.KeyPress, AddressOf txtcell_keypress
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' A double-click on a search result loads that article by the id in column 0 and writes it
    ''' into the body grid's current row, using its own connection.
    ''' </summary>
    Private Sub dtgridarticolitrovati_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgridarticolitrovati.CellDoubleClick
        avvia_connesione_database()
        crea_oggetto_infocercaArticolo()
        infoartcerca.id_prodotto = dtgridarticolitrovati.Item(0, e.RowIndex).Value
        esegui_comandi_dettagli_articoli()
        carica_informazioni_articolo_su_griglia(dtgridcorpo.CurrentCell.RowIndex)
        distruggi_oggetto_infocercaArticolo()
        avvia_chiusura_connesione_database()
    End Sub
    ''' <summary>
    ''' The Enter key does the same as a double-click, but takes the result row from the search
    ''' grid's current cell.
    ''' </summary>
    Private Sub dtgridarticolitrovati_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtgridarticolitrovati.KeyDown
        If e.KeyCode = Keys.Enter Then
            avvia_connesione_database()
            crea_oggetto_infocercaArticolo()
            infoartcerca.id_prodotto = dtgridarticolitrovati.Item(0, dtgridarticolitrovati.CurrentCell.RowIndex).Value
            esegui_comandi_dettagli_articoli()
            carica_informazioni_articolo_su_griglia(dtgridcorpo.CurrentCell.RowIndex)
            distruggi_oggetto_infocercaArticolo()
            avvia_chiusura_connesione_database()
        End If
    End Sub
    ''' <summary>
    ''' Delegates to carica_tipo_documento when the document type link is clicked.
    ''' </summary>
    Private Sub lnktipodocumento_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnktipodocumento.LinkClicked
        carica_tipo_documento()
    End Sub
End Class
