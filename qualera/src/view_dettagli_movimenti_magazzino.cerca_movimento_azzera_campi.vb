' Loads an existing warehouse movement into this form for editing, starts a new movement, and
' resets the form between the two. btncerca_Click opens the view_lst_1 list dialog and checks the
' chosen row. It reads the movement by id and year through manager_tabella_movimenti_magazzino and
' reads its nomenclature through manager_tabella_nomeclatore_magazzino. It then fills the scarico
' and carico panels, taking the other side from the linked previous operation when there is one.
' Both paths call azzera_campi first, which re-enables controls, so any locking must come after
' it. The form-level state they share is the nuovo_carico and nuovo_scarico flags and the
' info_magazzino_scarico, info_magazzino_carico and info_nomeclatore records.
Imports ixtelio

Partial Public Class view_dettagli_movimenti_magazzino
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the movement list and loads the selected row only when the dialog returns OK and the
    ''' row passes two checks. Records that pass are read from the database and copied into the form
    ''' controls. The branch taken depends on whether the record has a previous operation, and then
    ''' on the nomenclature flags or on the record's quantities.
    ''' </summary>
    Private Sub btncerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncerca.Click


        ' view_lst_1 is reused between calls, so both checkboxes are cleared first and filter
        ' state from an earlier search does not carry into this one.
        view_lst_1.chksoloolive.Checked = False
        view_lst_1.chksolomoliture.Checked = False


        ' ShowDialog blocks until the list closes. Any result other than OK leaves the form
        ' exactly as it was.
        Dim risultato_view_lista As DialogResult = view_lst_1.ShowDialog()


        If risultato_view_lista = Windows.Forms.DialogResult.OK Then
            ' Column 0 of the current row is the id used for the lookup below. A value of 0 is
            ' refused before anything is cleared.
            If view_lst_1.dtgrid.Item(0, view_lst_1.dtgrid.CurrentCell.RowIndex).Value = 0 Then
                MsgBox("Attenzione non puoi modificare i dati di un documento da questa videata", MsgBoxStyle.Exclamation, "Errore")
            ElseIf view_lst_1.dtgrid.Item(5, view_lst_1.dtgrid.CurrentCell.RowIndex).Value = "" Then
                ' Reached when column 5 of the selected row is an empty string. Such rows are
                ' refused and the form keeps its contents.
                MsgBox("Attenzione non puoi modificare questo tipo di movimento da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
            Else

                ' Must run before the disabling below, because azzera_campi re-enables the
                ' nomenclature and warehouse controls. Reversing the order would leave them
                ' editable on a loaded movement.
                azzera_campi()
                azzera_variabili()

                ' The nomenclature, warehouse and search controls stay locked while an existing
                ' movement is shown. btnnuovo_Click and azzera_campi unlock them again.
                cmbnomeclatore.Enabled = False
                btnaggnomeclatore.Enabled = False

                cmbmagazzino.Enabled = False
                btnaggmag.Enabled = False

                btnaggmag.Enabled = False
                btncercanom.Enabled = False
                LinkLabel3.Enabled = False

                ' Both flags False mark the form as editing an existing movement. btnnuovo_Click
                ' sets both to True.
                nuovo_carico = False
                nuovo_scarico = False

                ' This manager is reused further down to read the linked previous operation, so
                ' both lookups use the same connection string.
                Dim mgr As New manager_tabella_movimenti_magazzino(stringa_di_connesione)


                Dim info As New tabella_movimenti_magazzino

                ' The record key is the pair of id (grid column 0) and year (grid column 23).
                ' dettagli_record takes the filled key object and its result replaces info.
                info.id_magazzino = view_lst_1.dtgrid.Item(0, view_lst_1.dtgrid.CurrentCell.RowIndex).Value
                info.anno = view_lst_1.dtgrid.Item(23, view_lst_1.dtgrid.CurrentCell.RowIndex).Value


                info = mgr.dettagli_record(info)


                ' When no record comes back, the Else at the end leaves the method. The fields
                ' stay cleared and the controls stay locked by the steps above.
                If Not IsNothing(info) Then

                    ' A nomenclature id of -8, or a True molite flag, stops the load with a
                    ' warning after the fields were already cleared. The cursor is reset to
                    ' default before leaving.
                    If info.fk_nomeclatore = -8 Then
                        MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If

                    If info.molite = True Then
                        MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If

                    ' The single data_operazione value is split into a date box and a time box.
                    ' For example, a time of seven minutes past two in the afternoon shows as
                    ' "14:07". This overrides the time azzera_campi put in txtorario.
                    txtdtop.Text = info.data_operazione.ToString("dd/MM/yyyy")
                    txtorario.Text = info.data_operazione.ToString("HH:mm")


                    ' Only the id and an empty codice are set before the lookup. The returned
                    ' object replaces the form-level info_nomeclatore, whose carico and scarico
                    ' flags drive the buttons and panels below.
                    info_nomeclatore.id_nomeclatore = info.fk_nomeclatore
                    info_nomeclatore.codice = ""
                    Dim mgr_nomec As New manager_tabella_nomeclatore_magazzino(stringa_di_connesione)

                    info_nomeclatore = mgr_nomec.dettagli_record(info_nomeclatore)

                    ' Button14 and Button15 are enabled in turn, never both. A carico nomenclature
                    ' enables Button15, and any other nomenclature enables Button14.
                    If info_nomeclatore.carico = True Then
                        Button14.Enabled = False
                        Button15.Enabled = True
                    Else
                        Button14.Enabled = True
                        Button15.Enabled = False
                    End If

                    cmbnomeclatore.Text = info_nomeclatore.descrizione

                    ' Runs after the nomenclature text is set and before the panels are filled, so
                    ' the values below land in controls that are already enabled.
                    abilita_campi()


                    ' With no previous operation, the nomenclature flags choose the panel. With a
                    ' linked operation, the record's own quantities choose it, and the linked
                    ' record fills the other panel.
                    If info.id_operazione_precedente = 0 Then ' se è il primo documento di qs ciclo di lavoro

                        If info_nomeclatore.scarico Then
                            ' The loaded record is kept in the scarico slot so later code on this
                            ' form can read it.
                            info_magazzino_scarico = info

                            With info_magazzino_scarico

                                ' The first-document scarico path shows 0 here, while the linked
                                ' path below shows an empty string.
                                txtgiac.Text = 0


                                ' IsDate guards the document date, so a value that is not a date
                                ' shows as an empty box instead of being assigned as text.
                                If IsDate(.data_documento) Then txtdatadocumento.Text = .data_documento Else txtdatadocumento.Text = ""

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


                                ' The plot is appended on a new line after the fondo description.
                                ' This path labels it "Foglio/Particella ", while the other three
                                ' paths use "Particella ".
                                If Not .particella = "" Then
                                    txtdsfd.Text = txtdsfd.Text & vbNewLine & "Foglio/Particella " & .particella
                                End If

                                ' The variant is shown as colore-taglia, so colore "Rosso" with
                                ' taglia "M" gives "Rosso-M". An empty colore leaves the box blank
                                ' even if taglia is set.
                                If Not .colore = "" Then
                                    txtvariantescarico.Text = .colore & "-" & .taglia
                                End If

                                ' Concatenating "" turns data_certificato into a string, so a
                                ' Nothing value shows as an empty box.
                                txtdatacert.Text = .data_certificato & ""
                                txtnumcert.Text = .numero_certificato

                                txtcoldal.Text = .serie_collarini_dal
                                txtcolal.Text = .serie_collarini_al


                                txtcapconf.Text = .capacita_confezione
                                txtcoduscita.Text = .codice_uscita_operzione_da_magazzino

                            End With

                        End If

                        ' This is a separate If, not an Else. When the nomenclature has both
                        ' flags, both blocks run, and this one overwrites shared fields such as
                        ' txtnum, txtnote, txtprezzo and txtdsfd.
                        If info_nomeclatore.carico Then


                            ' The same loaded record now also fills the carico slot and the carico
                            ' panel. txtdisp is blanked on this side, just as txtgiac is set on
                            ' the scarico side.
                            info_magazzino_carico = info

                            With info_magazzino_carico

                                txtdisp.Text = ""

                                If IsDate(.data_documento) Then txtdatadocumento.Text = .data_documento Else txtdatadocumento.Text = ""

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

                                If Not .particella = "" Then
                                    txtdsfd.Text = txtdsfd.Text & vbNewLine & "Particella " & .particella
                                End If

                                If Not .colore = "" Then
                                    txtvariantecarico.Text = .colore & "-" & .taglia
                                End If

                                txtdatacert.Text = .data_certificato & ""
                                txtnumcert.Text = .numero_certificato

                                txtcoldal.Text = .serie_collarini_dal
                                txtcolal.Text = .serie_collarini_al


                                txtcapconf.Text = .capacita_confezione
                                txtcoduscita.Text = .codice_uscita_operzione_da_magazzino

                            End With

                        End If

                    Else ' in qs caso se è un'operazione in seguito sia a uno scarico che carico(nn è il primo documento qindi)

                        ' For a linked movement with a positive scarico, the record fills the
                        ' scarico panel. The previous operation then fills the carico panel.
                        If info.scarico > 0 Then

                            info_magazzino_scarico = info
                            With info_magazzino_scarico

                                txtgiac.Text = ""

                                If IsDate(.data_documento) Then txtdatadocumento.Text = .data_documento Else txtdatadocumento.Text = ""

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

                                If Not .particella = "" Then
                                    txtdsfd.Text = txtdsfd.Text & vbNewLine & "Particella " & .particella
                                End If

                                If Not .colore = "" Then
                                    txtvariantescarico.Text = .colore & "-" & .taglia
                                End If

                                txtdatacert.Text = .data_certificato & ""
                                txtnumcert.Text = .numero_certificato

                                txtcoldal.Text = .serie_collarini_dal
                                txtcolal.Text = .serie_collarini_al


                                txtcapconf.Text = .capacita_confezione
                                txtcoduscita.Text = .codice_uscita_operzione_da_magazzino

                            End With

                            'qstp al fine di passare i dati del carico(operazione originaria ovvero già presente) 
                            'alla operazione da modificare(lo scarico che nn è il 1ditutto)

                            Dim info_precedente As New tabella_movimenti_magazzino

                            ' The previous operation is looked up with the same year as the
                            ' current record and the id stored in id_operazione_precedente.
                            info_precedente.id_magazzino = info.id_operazione_precedente
                            info_precedente.anno = info.anno

                            info_precedente = mgr.dettagli_record(info_precedente)

                            ' If the previous record is missing, the carico panel keeps the blanks
                            ' set by azzera_campi.
                            If Not IsNothing(info_precedente) Then

                                info_magazzino_carico = info_precedente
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

                                    ' The price and the three checkboxes are overwritten with the
                                    ' previous record's values, replacing those just loaded from
                                    ' the current record.
                                    txtprezzo.Text = .prezzo_netto
                                    chkivt.Checked = .prezzo_ivato
                                    chkpg.Checked = .pagato
                                    chkft.Checked = .fatturato


                                End With
                            End If

                        End If

                        ' This is also a separate If. A record with both scarico and carico above
                        ' 0 runs both blocks, and this one overwrites the shared header fields.
                        If info.carico > 0 Then

                            info_magazzino_carico = info

                            With info_magazzino_carico

                                txtdisp.Text = ""

                                If IsDate(.data_documento) Then txtdatadocumento.Text = .data_documento Else txtdatadocumento.Text = ""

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


                                If Not .particella = "" Then
                                    txtdsfd.Text = txtdsfd.Text & vbNewLine & "Particella " & .particella
                                End If

                                If Not .colore = "" Then
                                    txtvariantecarico.Text = .colore & "-" & .taglia
                                End If

                                txtdatacert.Text = .data_certificato & ""
                                txtnumcert.Text = .numero_certificato

                                txtcoldal.Text = .serie_collarini_dal
                                txtcolal.Text = .serie_collarini_al


                                txtcapconf.Text = .capacita_confezione

                            End With
                            ' This mirrors the scarico case: the previous operation, looked up by
                            ' the same year and linked id, fills the scarico panel.
                            Dim info_precedente As New tabella_movimenti_magazzino

                            info_precedente.id_magazzino = info.id_operazione_precedente
                            info_precedente.anno = info.anno

                            info_precedente = mgr.dettagli_record(info_precedente)

                            If Not IsNothing(info_precedente) Then
                            info_magazzino_scarico = info_precedente

                            With info_magazzino_scarico

                                txtrecscarico.Text = .descrizione_recipiente
                                txtgiac.Text = ""
                                txtlottoscar.Text = .codice_lotto
                                cmbumscarico.Text = .um
                                cmbartscarico.Text = .descrizione_articolo
                                txtvarietascarico.Text = .descrizione_cultivar
                                txtimballoscar.Text = .descrizione_imballo

                                txtannatascarico.Text = .annata
                                txtnote.Text = info.annotazioni
                                txtlottoscar.Text = .codice_lotto
                                txtqtascarico.Text = .scarico
                                txtcolliscarico.Text = .colli_scarico

                                ' As in the mirrored case, the price and checkboxes end up holding
                                ' the previous record's values.
                                txtprezzo.Text = .prezzo_netto
                                chkivt.Checked = .prezzo_ivato
                                chkpg.Checked = .pagato
                                chkft.Checked = .fatturato

                            End With
                            End If

                        End If

                    End If

                Else
                    ' Reached when dettagli_record returned Nothing for the selected id and year.
                    Exit Sub
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Starts a new movement only after the user confirms. Answering No leaves the form and both
    ''' flags unchanged.
    ''' </summary>
    Private Sub btnnuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnnuovo.Click
        Dim risposta As Integer

        ' MsgBox returns the button pressed, and only a Yes answer passes the check below.
        risposta = MsgBox("Sei sicuri di voler inserire un nuovo movimento", MsgBoxStyle.YesNo, "DrateZo")


        If risposta = vbYes Then


            btncercanom.Enabled = True
            LinkLabel3.Enabled = True
            LinkLabel2.Enabled = True
            Button1.Enabled = True
            txtdtop.Enabled = True

            ' Clears the form and resets the variables, loads the default warehouse, and then
            ' enables the input fields for a fresh entry.
            azzera_campi()
            azzera_variabili()
            carica_magazzino_predefinito()
            abilita_campi()
            ' Both flags True put the form in new-movement mode, the opposite of btncerca_Click.
            ' eseguiop is reset to False alongside them.
            nuovo_carico = True
            nuovo_scarico = True
            eseguiop = False


        End If

    End Sub

    ''' <summary>
    ''' Puts every control of the form back to its starting state. It clears texts, unchecks boxes,
    ''' re-enables the warehouse and nomenclature controls, sets today's date and the default time,
    ''' applies the price setting and loads the default warehouse. Callers that want controls locked
    ''' must disable them after calling this.
    ''' </summary>
    Private Sub azzera_campi()

        solorecperconfezionamento = ""


        chkaggimb.Checked = False

        txtcollicarico.Text = ""
        txtcolliscarico.Text = ""


        txtvariantescarico.Text = ""
        txtvariantecarico.Text = ""
        txtcoduscita.Text = ""

        chkft.Checked = False
        chkpg.Checked = False
        chkivt.Checked = False
        chksucampo.Checked = False

        cmbmagazzino.Enabled = True
        btnaggmag.Enabled = True
        LinkLabel2.Enabled = True

        cmbnomeclatore.Enabled = True
        btnaggnomeclatore.Enabled = True


        Button1.Enabled = True
        btncercanom.Enabled = True
        LinkLabel3.Enabled = True
        txtdtop.Enabled = True

        cmbnomeclatore.Text = ""
        ' Visual Basic's conversion of a Date to a String drops a midnight time part, so only
        ' today's date shows, in the current culture's short date format.
        txtdtop.Text = DateTime.Today

        txtdatadocumento.Text = ""

        txtnum.Text = ""
        txtcercaanagrafica.Text = ""
        txtcomm.Text = ""
        cmbmagazzino.Text = ""
        txtrecscarico.Text = ""
        cmbartscarico.Text = ""
        cmbumscarico.Text = ""
        txtannatascarico.Text = ""

        txtreccarico.Text = ""
        cmbartcarico.Text = ""
        cmbumcarico.Text = ""
        txtannatacarico.Text = ""

        txtnote.Text = ""
        txtlottocar.Text = ""
        txtlottoscar.Text = ""


        txtqtacarico.Text = ""
        txtqtascarico.Text = ""

        txtvarietacarico.Text = ""
        txtvarietascarico.Text = ""
        txttipodoc.Text = ""
        txtmagdest.Text = ""

        txtprezzo.Text = ""
        chkivt.Checked = False
        chkpg.Checked = False

        txtdsfd.Text = ""
        txttipodoc.Text = ""

        txtgiac.Text = ""
        txtdisp.Text = ""

        txtimballoscar.Text = ""
        txtimbcar.Text = ""
        txtgiaccarico.Text = ""
        txtnopcaus.Text = ""

        chkricvpag.Checked = False
        CHKAUTFT.Checked = False
        chkfattura.Checked = False

        ' When iaz.attiva_orario is False the time is fixed at "00:00". Otherwise it is the
        ' current hour and minute, each padded to two digits, so five past nine gives "09:05".
        If Not iaz.attiva_orario Then
            txtorario.Text = "00:00"
        Else
            Dim now As Date

            now = Date.Now()

            txtorario.Text = now.Hour.ToString("00") & ":" & now.Minute.ToString("00")
        End If

        txtdatacert.Text = ""
        txtnumcert.Text = ""

        txtcoldal.Text = ""
        txtcolal.Text = ""


        txtcapconf.Text = ""

        ' Runs after chkivt was cleared above, so whatever it sets is not undone later in this
        ' method.
        usa_prezzo_ivato()

        ' Runs after cmbmagazzino was emptied and re-enabled. In btncerca_Click the record's
        ' warehouse text later replaces what it loads.
        carica_magazzino_predefinito()


        ' Focus is moved last, so the user starts a new entry at the nomenclature combo.
        cmbnomeclatore.Focus()

    End Sub
End Class
