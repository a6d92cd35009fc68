' Loads a stored warehouse movement, picked by id and year, into this form as a starting point for
' a new entry. It also handles the keyboard shortcuts for saving, copying the latest movement and
' starting a blank one, and sets defaults when the form loads.
' carica_copia_ultimo_movimento_totale reads the record through
' manager_tabella_movimenti_magazzino and turns away some kinds of movement. It then splits the
' values between the carico (load) controls and the scarico (unload) controls, fetching the linked
' previous operation when there is one. The methods share form-level state: info_magazzino_carico,
' info_magazzino_scarico, info_nomeclatore and iaz. They also share the flags nuovo_carico,
' nuovo_scarico, tastiera and eseguiop, and the closing handler reads the last two to warn about
' unsaved work.
Imports System.Data.OleDb
Imports System.Math
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports ixtelio
Imports ixtelio.RiempiCombo
Imports ixtelio.ConversioneNumeri
Imports ixtelio.ValidazioneControlli


Partial Public Class view_dettagli_movimenti_magazzino
    Inherits System.Windows.Forms.Form

    Private Sub view_dettagli_movimenti_magazzino_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    ''' <summary>
    ''' Fills the form from the movement with key id and anno, or leaves the form untouched when
    ''' that record cannot be shown here. Depending on the record, it fills the carico side, the
    ''' scarico side or both. For a linked record it also pulls the other half of the pair from its
    ''' previous operation, so both sides of a transfer-like pair appear together.
    ''' </summary>
    Private Sub carica_copia_ultimo_movimento_totale(ByVal id As Integer, ByVal anno As Integer, ByVal azzera_id As Boolean)
        Dim info_principale As tabella_movimenti_magazzino
        Dim manager_principale = New manager_tabella_movimenti_magazzino(stringa_di_connesione)
        info_principale = New tabella_movimenti_magazzino
        info_principale.id_magazzino = id
        info_principale.anno = anno
        ' Only id_magazzino and anno are set on the key object before the lookup. The returned
        ' object replaces it, and a Nothing result skips the whole body, so the form keeps what it
        ' already shows.
        info_principale = manager_principale.dettagli_record(info_principale)
        If IsNothing(info_principale) = False Then
            ' Movements with a document header but id_magazzino 0, and movements tied to a
            ' document line, are left out silently. No message is shown and no field changes.
            If info_principale.fk_testata_documento > 0 And info_principale.id_magazzino = 0 Then
                Exit Sub
            End If
            If info_principale.fk_rigo_documento > 0 Then
                Exit Sub
            End If
            ' Each nomenclature code from -4 to -19, except -7, gets the same warning and an early
            ' exit. The cursor is set back to default first, so the form does not stay in any
            ' cursor state set before the call.
            If info_principale.fk_nomeclatore = -4 Then
                MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            If info_principale.fk_nomeclatore = -5 Then
                MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            If info_principale.fk_nomeclatore = -6 Then
                MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            If info_principale.fk_nomeclatore = -8 Then
                MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            If info_principale.fk_nomeclatore = -9 Then
                MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            If info_principale.fk_nomeclatore = -10 Then
                MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            If info_principale.fk_nomeclatore = -11 Then
                MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            If info_principale.fk_nomeclatore = -12 Then
                MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            If info_principale.fk_nomeclatore = -13 Then
                MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            If info_principale.fk_nomeclatore = -14 Then
                MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            If info_principale.fk_nomeclatore = -15 Then
                MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            If info_principale.fk_nomeclatore = -16 Then
                MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            If info_principale.fk_nomeclatore = -17 Then
                MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            If info_principale.fk_nomeclatore = -18 Then
                MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            If info_principale.fk_nomeclatore = -19 Then
                MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            ' A record with molite set is refused the same way as the listed nomenclature codes,
            ' after all of those checks have passed.
            If info_principale.molite = True Then
                MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' The single data_operazione value is split into a day/month/year box and an
            ' hours:minutes box; for example a time of 9:05 shows as "09:05".
            txtdtop.Text = info_principale.data_operazione.ToString("dd/MM/yyyy")
            txtorario.Text = info_principale.data_operazione.ToString("HH:mm")

            ' info_nomeclatore is a form-level object reused across calls. codice is emptied so a
            ' value from an earlier lookup is not carried into this one, and the fetched record
            ' then replaces the object.
            info_nomeclatore.id_nomeclatore = info_principale.fk_nomeclatore
            info_nomeclatore.codice = ""
            Dim manager_nom = New manager_tabella_nomeclatore_magazzino(stringa_di_connesione)
            info_nomeclatore = manager_nom.dettagli_record(info_nomeclatore)
            ' Exactly one of Button14 and Button15 is enabled: Button15 when the nomenclature is a
            ' carico kind, Button14 otherwise.
            If info_nomeclatore.carico = True Then
                Button14.Enabled = False
                Button15.Enabled = True
            Else
                Button14.Enabled = True
                Button15.Enabled = False
            End If
            cmbnomeclatore.Text = info_nomeclatore.descrizione

            Call abilita_campi()


            ' With no previous operation, the movement stands alone, and the nomenclature's
            ' scarico and carico flags decide which side is filled. If both flags are true, both
            ' blocks run. The shared fields (document, notes, price, flags) then end with the
            ' carico block's values, which come from the same record.
            If info_principale.id_operazione_precedente = 0 Then
                If info_nomeclatore.scarico = True Then
                    info_magazzino_scarico = info_principale
                    With info_magazzino_scarico

                        ' On this path the stock box shows 0, while the linked-pair paths below
                        ' leave it empty.
                        txtgiac.Text = 0


                        ' IsDate decides whether data_documento is shown; any value that does not
                        ' parse as a date leaves the document date box empty.
                        If IsDate(.data_documento) = True Then
                            txtdatadocumento.Text = .data_documento
                        Else
                            txtdatadocumento.Text = ""
                        End If
                        txtnum.Text = .numero_documento
                        txtnopcaus.Text = .cod_operazione_causale
                        txtcercaanagrafica.Text = .denominazione_anagrafica

                        txtcomm.Text = .denominazione_committente

                        cmbmagazzino.Text = .descrizione_magazzino

                        txtmagdest.Text = .descrizione_magazzino_destinazione


                        txtrecscarico.Text = .descrizione_recipiente
                        cmbumscarico.Text = .um
                        txtimballoscar.Text = .descrizione_imballo
                        txtvarietascarico.Text = .descrizione_cultivar
                        txtannatascarico.Text = .annata
                        txtqtascarico.Text = .scarico
                        txtcolliscarico.Text = .colli_scarico
                        txtnote.Text = .annotazioni
                        txtlottoscar.Text = .codice_lotto


                        txttipodoc.Text = .descrizione_tipodocumento
                        txtprezzo.Text = .prezzo_netto
                        chkivt.Checked = .prezzo_ivato

                        chkpg.Checked = .pagato

                        chkft.Checked = .fatturato
                        cmbartscarico.Text = .descrizione_articolo

                        txtdsfd.Text = .descrizione_fondo
                        CHKAUTFT.Checked = .autofattura
                        chkricvpag.Checked = .emette_ricevuta
                        chkfattura.Checked = .fattura


                        ' The particella is added on a new line under the fund description. For
                        ' example, fund "A" with particella "12" shows "A", then a line break,
                        ' then "Particella 12".
                        If .particella <> "" Then
                            txtdsfd.Text = txtdsfd.Text + vbCrLf + "Particella " + .particella
                        End If


                        ' The variant is shown as colore-taglia, for example "Rosso-42", only when
                        ' colore is not empty. A taglia without a colore is not shown, and the box
                        ' keeps its earlier text.
                        If .colore <> "" Then
                            txtvariantescarico.Text = .colore + "-" + .taglia
                        End If
                        ' Concatenating with "" turns a Nothing certificate date into an empty
                        ' string, so the box gets text in either case.
                        txtdatacert.Text = .data_certificato & ""
                        txtnumcert.Text = .numero_certificato
                        txtcoldal.Text = .serie_collarini_dal
                        txtcolal.Text = .serie_collarini_al
                        txtcapconf.Text = .capacita_confezione
                        txtcoduscita.Text = .codice_uscita_operzione_da_magazzino
                    End With

                End If

                ' Carico side of a standalone movement: it fills the same shared header controls
                ' as the scarico block, plus the load-side item controls and the loaded quantity.
                If info_nomeclatore.carico = True Then
                    info_magazzino_carico = info_principale
                    With info_magazzino_carico

                        ' The availability box is cleared, because no figure is computed for a
                        ' copied movement.
                        txtdisp.Text = ""

                        If IsDate(.data_documento) = True Then
                            txtdatadocumento.Text = .data_documento
                        Else
                            txtdatadocumento.Text = ""
                        End If
                        txtnum.Text = .numero_documento
                        txtnopcaus.Text = .cod_operazione_causale
                        txtcercaanagrafica.Text = .denominazione_anagrafica

                        txtcomm.Text = .denominazione_committente

                        cmbmagazzino.Text = .descrizione_magazzino

                        txtmagdest.Text = .descrizione_magazzino_destinazione


                        txtreccarico.Text = .descrizione_recipiente
                        cmbumcarico.Text = .um
                        cmbartcarico.Text = .descrizione_articolo
                        txtimbcar.Text = .descrizione_imballo
                        txtvarietacarico.Text = .descrizione_cultivar
                        txtannatacarico.Text = .annata
                        txtqtacarico.Text = .carico
                        txtcollicarico.Text = .colli_carico
                        txtnote.Text = .annotazioni
                        txtlottocar.Text = .codice_lotto

                        txttipodoc.Text = .descrizione_tipodocumento
                        txtprezzo.Text = .prezzo_netto
                        chkivt.Checked = .prezzo_ivato

                        chkpg.Checked = .pagato

                        chkft.Checked = .fatturato


                        txtdsfd.Text = .descrizione_fondo
                        CHKAUTFT.Checked = .autofattura
                        chkricvpag.Checked = .emette_ricevuta
                        chkfattura.Checked = .fattura


                        ' Same particella handling as on the scarico side; the fund text is
                        ' rebuilt from descrizione_fondo first, so the particella line is never
                        ' doubled.
                        If .particella <> "" Then
                            txtdsfd.Text = txtdsfd.Text + vbCrLf + "Particella " + .particella
                        End If


                        If .colore <> "" Then
                            txtvariantecarico.Text = .colore + "-" + .taglia
                        End If
                        txtdatacert.Text = .data_certificato & ""
                        txtnumcert.Text = .numero_certificato
                        txtcoldal.Text = .serie_collarini_dal
                        txtcolal.Text = .serie_collarini_al
                        txtcapconf.Text = .capacita_confezione
                        txtcoduscita.Text = .codice_uscita_operzione_da_magazzino
                    End With


                End If

            Else
                ' A record with a previous operation is one half of a pair. Its own quantities
                ' decide its role: scarico > 0 makes it the unload side, and the previous record
                ' is then shown as the load side. The two checks are independent, so a record with
                ' both quantities above zero runs both branches.
                If info_principale.scarico > 0 Then

                    info_magazzino_scarico = info_principale

                    With info_principale
                        ' Stock is left empty for a paired movement.
                        txtgiac.Text = ""

                        If IsDate(.data_documento) = True Then
                            txtdatadocumento.Text = .data_documento
                        Else
                            txtdatadocumento.Text = ""
                        End If
                        txtnum.Text = .numero_documento
                        txtnopcaus.Text = .cod_operazione_causale
                        txtcercaanagrafica.Text = .denominazione_anagrafica

                        txtcomm.Text = .denominazione_committente

                        cmbmagazzino.Text = .descrizione_magazzino

                        txtmagdest.Text = .descrizione_magazzino_destinazione

                        txtrecscarico.Text = .descrizione_recipiente
                        cmbumscarico.Text = .um
                        cmbartscarico.Text = .descrizione_articolo
                        txtvarietascarico.Text = .descrizione_cultivar
                        txtimballoscar.Text = .descrizione_imballo
                        txtannatascarico.Text = .annata
                        txtqtascarico.Text = .scarico
                        txtcolliscarico.Text = .colli_scarico
                        txtnote.Text = .annotazioni
                        txtlottoscar.Text = .codice_lotto

                        txttipodoc.Text = .descrizione_tipodocumento
                        txtprezzo.Text = .prezzo_netto
                        chkivt.Checked = .prezzo_ivato

                        chkpg.Checked = .pagato

                        chkft.Checked = .fatturato

                        txtdsfd.Text = .descrizione_fondo

                        If .particella <> "" Then
                            txtdsfd.Text = txtdsfd.Text + vbCrLf + "Particella " + .particella
                        End If


                        If .colore <> "" Then
                            txtvariantescarico.Text = .colore + "-" + .taglia
                        End If
                        txtdatacert.Text = .data_certificato & ""
                        txtnumcert.Text = .numero_certificato
                        txtcoldal.Text = .serie_collarini_dal
                        txtcolal.Text = .serie_collarini_al
                        txtcapconf.Text = .capacita_confezione
                        txtcoduscita.Text = .codice_uscita_operzione_da_magazzino

                    End With

                    ' The previous operation is looked up under this record's own anno. If nothing
                    ' is returned, only the scarico side is filled and the carico controls keep
                    ' their earlier content.
                    Dim info_principale2 As tabella_movimenti_magazzino
                    info_principale2 = New tabella_movimenti_magazzino
                    info_principale2.id_magazzino = info_principale.id_operazione_precedente
                    info_principale2.anno = info_principale.anno
                    info_principale2 = manager_principale.dettagli_record(info_principale2)
                    If IsNothing(info_principale2) = False Then
                        info_magazzino_carico = info_principale2
                        With info_magazzino_carico
                            txtreccarico.Text = .descrizione_recipiente
                            txtdisp.Text = ""
                            cmbumcarico.Text = .um
                            cmbartcarico.Text = .descrizione_articolo
                            txtimbcar.Text = .descrizione_imballo
                            txtvarietacarico.Text = .descrizione_cultivar
                            txtannatacarico.Text = .annata
                            txtlottocar.Text = .codice_lotto
                            txtqtacarico.Text = .carico
                            txtcollicarico.Text = .colli_carico

                            ' Price, VAT-included, paid and invoiced are shared controls, so the
                            ' previous record's values overwrite those just set from the main
                            ' record.
                            txtprezzo.Text = .prezzo_netto
                            chkivt.Checked = .prezzo_ivato

                            chkpg.Checked = .pagato

                            chkft.Checked = .fatturato
                        End With
                    End If
                End If
                ' Mirror of the branch above: the record is the load side, and its previous
                ' operation supplies the unload side.
                If info_principale.carico > 0 Then

                    info_magazzino_carico = info_principale

                    With info_magazzino_carico
                        txtdisp.Text = ""

                        If IsDate(.data_documento) = True Then
                            txtdatadocumento.Text = .data_documento
                        Else
                            txtdatadocumento.Text = ""
                        End If
                        txtnum.Text = .numero_documento
                        txtnopcaus.Text = .cod_operazione_causale
                        txtcercaanagrafica.Text = .denominazione_anagrafica

                        txtcomm.Text = .denominazione_committente

                        cmbmagazzino.Text = .descrizione_magazzino

                        txtmagdest.Text = .descrizione_magazzino_destinazione

                        txtreccarico.Text = .descrizione_recipiente
                        cmbumcarico.Text = .um
                        cmbartcarico.Text = .descrizione_articolo
                        txtimbcar.Text = .descrizione_imballo
                        txtvarietacarico.Text = .descrizione_cultivar
                        txtannatacarico.Text = .annata
                        txtqtacarico.Text = .carico
                        txtcollicarico.Text = .colli_carico
                        txtnote.Text = .annotazioni
                        txtlottocar.Text = .codice_lotto

                        txttipodoc.Text = .descrizione_tipodocumento
                        txtprezzo.Text = .prezzo_netto
                        chkivt.Checked = .prezzo_ivato

                        chkpg.Checked = .pagato

                        chkft.Checked = .fatturato

                        txtdsfd.Text = .descrizione_fondo

                        If .particella <> "" Then
                            txtdsfd.Text = txtdsfd.Text + vbCrLf + "Particella " + .particella
                        End If


                        ' Variant shown as colore-taglia only when colore is not empty, as on the
                        ' other paths.
                        If .colore <> "" Then
                            txtvariantecarico.Text = .colore + "-" + .taglia
                        End If
                        txtdatacert.Text = .data_certificato & ""
                        txtnumcert.Text = .numero_certificato
                        txtcoldal.Text = .serie_collarini_dal
                        txtcolal.Text = .serie_collarini_al
                        txtcapconf.Text = .capacita_confezione

                    End With

                    ' Previous operation for the unload side, again looked up with the main
                    ' record's year; a Nothing result leaves the scarico controls as they were.
                    Dim info_principale3 As tabella_movimenti_magazzino
                    info_principale3 = New tabella_movimenti_magazzino
                    info_principale3.id_magazzino = info_principale.id_operazione_precedente
                    info_principale3.anno = info_principale.anno
                    info_principale3 = manager_principale.dettagli_record(info_principale3)
                    If IsNothing(info_principale3) = False Then
                    info_magazzino_scarico = info_principale3

                    With info_magazzino_scarico
                        txtrecscarico.Text = .descrizione_recipiente
                        txtgiac.Text = ""
                        txtlottoscar.Text = .codice_lotto
                        cmbumscarico.Text = .um
                        cmbartscarico.Text = .descrizione_articolo
                        txtvarietascarico.Text = .descrizione_cultivar
                        txtimballoscar.Text = .descrizione_imballo
                        txtannatascarico.Text = .annata
                        ' On this path the notes box ends with the previous record's annotations,
                        ' overwriting those of the main record set a few lines above.
                        txtnote.Text = .annotazioni
                        txtlottoscar.Text = .codice_lotto

                        txtqtascarico.Text = .scarico
                        txtcolliscarico.Text = .colli_scarico

                        ' As in the other paired branch, the price and flag controls take the
                        ' previous record's values.
                        txtprezzo.Text = .prezzo_netto
                        chkivt.Checked = .prezzo_ivato

                        chkpg.Checked = .pagato

                        chkft.Checked = .fatturato

                    End With
                    End If

                End If
            End If

        End If

    End Sub
    ''' <summary>
    ''' Any character typed while the form handles key presses sets tastiera. FormClosing uses it to
    ''' decide whether the user has entered something worth warning about.
    ''' </summary>
    Private Sub view_dettagli_movimenti_magazzino_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        tastiera = True
    End Sub

    ''' <summary>
    ''' Ctrl+S saves, Ctrl+D copies the latest movement of the current fiscal year, and Ctrl+N
    ''' clears the form for a new movement. The checks are separate Ifs, each needing Control plus
    ''' its own key.
    ''' </summary>
    Private Sub view_dettagli_movimenti_magazzino_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' eseguiop is set once salva returns, and from then on closing the form asks no
        ' confirmation.
        If e.Control And e.KeyCode = Keys.S Then
            salva()
            eseguiop = True
        End If

        ' The id comes from ultimo_numero_id_da_magazzino1 for the fiscal year in My.Settings, and
        ' the same year is passed as anno. After loading, both sides are marked new and the date
        ' and nomenclature controls are enabled. Quantities and the paid flag are cleared, so the
        ' copy keeps descriptive data but needs fresh amounts.
        If e.Control And e.KeyCode = Keys.D Then
            Dim manager = New manager_tabella_movimenti_magazzino(stringa_di_connesione)
            carica_copia_ultimo_movimento_totale(manager.ultimo_numero_id_da_magazzino1(My.Settings.anno_esercizio_incorso), My.Settings.anno_esercizio_incorso, True)
            nuovo_carico = True
            nuovo_scarico = True
            LinkLabel3.Enabled = True
            cmbnomeclatore.Enabled = True
            btncercanom.Enabled = True
            btnaggnomeclatore.Enabled = True
            txtdtop.Enabled = True
            LinkLabel2.Enabled = True
            txtqtacarico.Text = ""
            txtqtascarico.Text = ""
            chkpg.Checked = False
        End If
        ' Clearing runs in a fixed order: fields first, then variables, then the default warehouse
        ' is reloaded and fields are enabled. Both sides are flagged new after the reset.
        If e.Control And e.KeyCode = Keys.N Then

            LinkLabel2.Enabled = True
            Button1.Enabled = True

            Call azzera_campi()
            Call azzera_variabili()
            Call carica_magazzino_predefinito()
            Call abilita_campi()
            nuovo_carico = True
            nuovo_scarico = True
        End If
    End Sub
    ''' <summary>
    ''' Reads the company record with id 1 and uses its usa_prezzo_ivato setting as the starting
    ''' state of the VAT-included price check box.
    ''' </summary>
    Private Sub usa_prezzo_ivato()
        Dim info_c = New tabella_azienda
        Dim manager_c = New manager_tabella_azienda(stringa_di_connesione)
        info_c.id_azienda = 1
        info_c = manager_c.dettagli_record(info_c)
        chkivt.Checked = info_c.usa_prezzo_ivato
    End Sub
    ''' <summary>
    ''' Loads company settings into iaz before anything else, because the time default and the
    ''' stock-check flag below both depend on it.
    ''' </summary>
    Private Sub view_dettagli_movimenti_magazzino_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        iaz.id_azienda = 1
        Dim manager_az = New manager_tabella_azienda(stringa_di_connesione)
        iaz = manager_az.dettagli_record(iaz)
        ' With attiva_orario off the time is fixed at "00:00". Otherwise the current hour and
        ' minute are padded to two digits, so 8:07 gives "08:07".
        If Not iaz.attiva_orario Then
            txtorario.Text = "00:00"
        Else
            Dim data_odierna As DateTime
            data_odierna = DateTime.Now
            txtorario.Text = data_odierna.Hour.ToString("00") & ":" & data_odierna.Minute.ToString("00")
        End If
        ' The font keeps its family but takes its size from the user setting dimensione_font.
        Me.Font = New Font(Me.Font.FontFamily, My.Settings.dimensione_font)

        Call carica_magazzino_predefinito()


        ' A freshly opened form treats both the load and unload sides as new movements.
        nuovo_carico = True
        nuovo_scarico = True

        ' The operation date defaults to today; loading or copying a movement later replaces it.
        txtdtop.Text = Date.Today

        Call usa_prezzo_ivato()

        ' The company's disattiva_controllo_giacenze flag is copied onto both movement objects, so
        ' each one carries it when it is later used.
        info_magazzino_carico.disattiva_controllo_giacenza_articoli = iaz.disattiva_controllo_giacenze
        info_magazzino_scarico.disattiva_controllo_giacenza_articoli = iaz.disattiva_controllo_giacenze
    End Sub

    ''' <summary>
    ''' view_lst_1 is closed and set to Nothing before the unsaved-work check runs.
    ''' </summary>
    Private Sub view_dettagli_movimenti_magazzino_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        view_lst_1.Close()
        view_lst_1 = Nothing

        ' The warning appears only when the user typed something (tastiera) and Ctrl+S was not
        ' used (eseguiop). Answering No to the second question sets e.Cancel, which keeps the form
        ' open.
        If eseguiop = False And tastiera = True Then
            MsgBox("Attenzione non è stato salvata l'operazione", MsgBoxStyle.Exclamation, "DrateZo")
            Dim uscita As Integer
            uscita = MsgBox("Vuoi chiudere lo stesso senza salvare?", MsgBoxStyle.YesNo, "DrateZo")
            If uscita = vbNo Then
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the registry form non-modally, so this form stays usable while it is open; any
    ''' exception from creating or showing it is caught here.
    ''' </summary>
    Private Sub btnagganag_Click(sender As Object, e As EventArgs) Handles btnagganag.Click
        Try
            Dim viw_ins_anag = New view_anagrafica
            viw_ins_anag.Show()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' The date link opens the calendar picker for the operation date.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        data_operazioneF2()
    End Sub

    ''' <summary>
    ''' Shows the calendar modally and writes the picked date into the operation date box only on
    ''' OK. The dialog is disposed in both cases, because ShowDialog does not dispose it.
    ''' </summary>
    Private Sub data_operazioneF2()
        Try

            Dim view_c As New view_calendario
            If view_c.ShowDialog = Windows.Forms.DialogResult.OK Then
                txtdtop.Text = view_c.dataselezionata
            End If
            view_c.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same calendar flow as data_operazioneF2, but the chosen date goes into the document date
    ''' box.
    ''' </summary>
    Private Sub data_documentoF3()
        Try
            Dim view_c As New view_calendario
            If view_c.ShowDialog = Windows.Forms.DialogResult.OK Then
                txtdatadocumento.Text = view_c.dataselezionata
            End If
            view_c.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Opens the nomenclature detail form non-modally, so new codes can be added while this
    ''' movement stays open.
    ''' </summary>
    Private Sub btnaggnomeclatore_Click(sender As Object, e As EventArgs) Handles btnaggnomeclatore.Click
        Dim view_n = New view_dettagli_nomeclatore_sian
        view_n.Show()
    End Sub

    ''' <summary>
    ''' The registry list button delegates to carica_anagraficaf4.
    ''' </summary>
    Private Sub btnlistaanag_Click(sender As Object, e As EventArgs) Handles btnlistaanag.Click
        carica_anagraficaf4()
    End Sub


End Class
