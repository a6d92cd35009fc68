' Saves and deletes warehouse movements entered on a form. salva checks the form fields and the
' shared info_magazzino record in order and stops at the first failure with a message. It then
' copies the fields into info_magazzino and, for causale -33, into a mirrored
' info_magazzino_carico. Depending on the nuovo flag it calls inserimento_record or
' aggiornamento_record on the movements manager, passing the unload side first and the load side
' second. After a successful insert it advances the causale and document counters and resets the
' form for another entry. btnelimina_Click deletes the loaded record and resets the form the same
' way, and both depend on form-level state such as carico, nuovo, idnomcl and infotpdc.
Imports ixtelio
Partial Public Class view_uscita_merce
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every check runs before anything is written, so an Exit Sub leaves the database unchanged,
    ''' although info_magazzino may already hold the new quantity (set further down) when a later
    ''' check stops the save.
    ''' </summary>
    Private Sub salva()

        If CDbl(txtidart.Text) = 0 Then
            txtarticolo.Focus()
            MsgBox("Specificare un articolo", vbExclamation, "DrateZo")
            Exit Sub
        Else
            ' Loads the details of the chosen article before the remaining checks run.
            dettaglio_articolo(txtidart.Text)
        End If
        If CDbl(txtidmag.Text) = 0 Then
            MsgBox("Specificare il magazzino", vbExclamation, "DrateZo")
            txtidmag.Focus()
            Exit Sub
        End If

        ' The subject may stay at zero only when idnomcl is -33; any other causale needs
        ' txtidsoggetto set.
        If CDbl(txtidsoggetto.Text) = 0 And Not idnomcl = -33 Then
            MsgBox("Specificare il soggetto", vbExclamation, "DrateZo")
            txtsoggetto.Focus()
            Exit Sub
        End If
        ' A missing or non-numeric price is not an error: the box is set to 0 so the later
        ' assignment to prezzo_netto gets a number.
        If Not IsNumeric(txtprezzo.Text) Then
            txtprezzo.Text = 0
        End If

        ' Date and time are checked separately because they are joined as "date time" text and
        ' parsed together by CDate when the record is filled.
        If Not IsDate(txtdtopz.Text) Then
            MsgBox("Specificare una data corretta", vbExclamation, "DrateZo")
            txtdtopz.Focus()
            Exit Sub
        End If

        If Not IsDate(txtora.Text) Then
            MsgBox("Specificare un ora corretta", vbExclamation, "DrateZo")
            txtora.Focus()
            Exit Sub
        End If


        ' This checks the subject already stored on the record rather than the text box, again
        ' letting idnomcl -33 through with no subject.
        If info_magazzino.fk_anagrafica = 0 And Not idnomcl = -33 Then
            txtsoggetto.Focus()
            MsgBox("Specificare un soggetto", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If

        ' The causale must already be on the record; there is no field to focus for it, so only a
        ' message is shown.
        If info_magazzino.fk_nomeclatore = 0 Then
            MsgBox("Specificare una causale", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If


        ' Non-numeric quantity becomes 0 first so the zero check below reports it instead of CDbl
        ' failing; only exactly zero is rejected here.
        If Not IsNumeric(txtqta.Text) Then
            txtqta.Text = 0
        End If
        If CDbl(txtqta.Text) = 0 Then
            MsgBox("Specificare una quantità maggiore di zero", vbExclamation, "DrateZo")
            txtqta.Focus()
            Exit Sub
        End If
        ' Causali -27 and -18 both require a fund (fkfondo) before the movement can be saved.
        If info_magazzino.fk_nomeclatore = -27 Then
            If info_magazzino.fkfondo = 0 Then
                MsgBox("Specificare il fondo su cui scaricare", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub
            End If
        End If
        If info_magazzino.fk_nomeclatore = -18 Then
            If info_magazzino.fkfondo = 0 Then
                MsgBox("Specificare il fondo su cui scaricare", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub
            End If
        End If

        ' Causale -33 needs a destination warehouse because a second, mirrored record is written
        ' to that warehouse further down.
        If info_magazzino.fk_nomeclatore = -33 Then
            If Convert.ToInt32(txtidmagcarico.Text) = 0 Then
                MsgBox("Specificare il magazzino di destinazione", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub
            End If

        End If


        ' For causale -32 the manager is asked, at the combined date and time, whether the
        ' selected container goes with the subject; a False answer blocks the save.
        If info_magazzino.fk_nomeclatore = -32 Then
            Dim MANAGER_MAGAZZINO As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
            Dim data_scarico As Date = CDate(txtdtopz.Text + " " + txtora.Text)
            If MANAGER_MAGAZZINO.recipiente_associato(data_scarico, info_magazzino.fk_anagrafica, info_magazzino.fk_recipiente) = False Then
                MsgBox("Attenzione stai scaricando da un recipiente errato", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub
            End If
        End If

        ' The quantity goes into scarico or carico according to the form-level carico flag; the
        ' other column is not touched here.
        If carico = False Then
            info_magazzino.scarico = CDbl(txtqta.Text)
        Else
            info_magazzino.carico = CDbl(txtqta.Text)
        End If

        ' Only loads with both a container and an article are checked: the article's register
        ' (fkregistro) is read and must have recipienti set, otherwise the article is refused for
        ' the container.
        If carico = True Then
            If Not info_magazzino.fk_recipiente = 0 Then

                If Not info_magazzino.fk_articolo = 0 Then

                    '!!!!!!!!!!!!!!!!!!!!!!!!!!! serbatoio
                    Dim info_articolo As New tabella_articoli
                    info_articolo.id_prodotto = info_magazzino.fk_articolo

                    Dim MANAGER_articolo As New manager_tabella_articoli(stringa_di_connesione)
                    info_articolo = MANAGER_articolo.dettagli_record(info_articolo)
                    MANAGER_articolo = Nothing

                    Dim info_registro As New tabella_registro_movimenti
                    info_registro.id_registro = info_articolo.fkregistro
                    info_articolo = Nothing

                    Dim MANAGER_registro As New manager_tabella_registro_movimenti(stringa_di_connesione)
                    info_registro = MANAGER_registro.dettagli_record(info_registro)
                    MANAGER_registro = Nothing

                    If info_registro.recipienti = False Then
                        MsgBox("Attenzione articolo incompatibile", MsgBoxStyle.Critical, "DrateZo")
                        info_registro = Nothing
                        Exit Sub
                    End If
                    info_registro = Nothing

                End If

            End If
        End If

        info_magazzino.annata = txtannata.Text

        Dim audit As Integer

        ' Company settings come from the record with id 1; they decide whether a missing container
        ' lot asks for confirmation and whether stock checks are turned off for this movement.
        Dim info_azienda As New tabella_azienda
        info_azienda.id_azienda = 1
        Dim MANAGER_AZIENDA As New manager_tabella_azienda(stringa_di_connesione)
        info_azienda = MANAGER_AZIENDA.dettagli_record(info_azienda)
        ' The prompt appears only when the company works with container lots, a container is
        ' selected and lottorecipiente is empty; answering No cancels the save.
        If info_azienda.lavora_lotti_recipiente = True And Not info_magazzino.fk_recipiente = 0 And info_magazzino.lottorecipiente = "" Then

            audit = MsgBox("Attenzione non hai assegnato il lotto al recipiente.Vuoi proseguire?", MsgBoxStyle.YesNo, "DrateZo")
            If audit = vbNo Then
                Exit Sub
            End If
        End If

        ' The company's stock-check setting is copied onto the movement so it travels with the
        ' record into the insert or update below.
        info_magazzino.disattiva_controllo_giacenza_articoli = info_azienda.disattiva_controllo_giacenze
        info_azienda = Nothing


        Dim MANAGER_MAGAZZINO_PDT As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
        With info_magazzino

            ' A new record takes its id from the manager's per-year counter and its operation
            ' number from a counter keyed on date and warehouse; an existing record keeps its id
            ' and year.
            If nuovo = True Then
                .id_magazzino = MANAGER_MAGAZZINO_PDT.contatore_record(My.Settings.anno_esercizio_incorso)
                .anno = My.Settings.anno_esercizio_incorso
                .numero_operazioni_sian = MANAGER_MAGAZZINO_PDT.contatore_numero_operazione_sian(CDate(txtdtopz.Text), .fk_magazzino)
            End If
            .numero_operazione = txtnmanno.Text
            .cod_operazione_causale = txtnum.Text
            .data_operazione = CDate(txtdtopz.Text + " " + txtora.Text)

            .numero_documento = txtndoc.Text


            ' An empty or invalid document date is stored as Nothing instead of stopping the save.
            If IsDate(txtdtdoc.Text) Then
                .data_documento = txtdtdoc.Text
            Else
                .data_documento = Nothing
            End If

            If carico = False Then
                .scarico = CDbl(txtqta.Text)
            Else
                .carico = CDbl(txtqta.Text)
            End If
            ' From here the text boxes overwrite the record fields, so at save time the form is
            ' the source of every value listed.
            .fk_magazzino = CInt(txtidmag.Text)
            .fk_idmagazzino_destinazione = txtidmagcarico.Text
            .fk_anagrafica = txtidsoggetto.Text
            .fk_articolo = txtidart.Text
            .annata = txtannata.Text
            .annotazioni = txtnote.Text
            .prezzo_netto = txtprezzo.Text
            .prezzo_ivato = chkivato.Checked

        End With

        ' For idnomcl -33 a second movement is built as the mirror of the first: warehouse and
        ' destination swapped, quantity always as carico, and the same causale, document type,
        ' numbers and dates.
        If idnomcl = -33 Then
            With info_magazzino_carico
                If nuovo = True Then
                    .id_magazzino = MANAGER_MAGAZZINO_PDT.contatore_record(My.Settings.anno_esercizio_incorso)
                    .anno = My.Settings.anno_esercizio_incorso

                    .numero_operazioni_sian = MANAGER_MAGAZZINO_PDT.contatore_numero_operazione_sian(CDate(txtdtopz.Text), .fk_magazzino)
                Else 'est cambiato
                    ' When editing, the paired record's id is taken from id_operazione_precedente,
                    ' the field that links the two movements.
                    .id_magazzino = info_magazzino.id_operazione_precedente
                    .anno = info_magazzino.anno
                End If
                .fk_nomeclatore = info_magazzino.fk_nomeclatore
                .fk_tipodocumento = info_magazzino.fk_tipodocumento
                .numero_operazione = txtnmanno.Text
                .cod_operazione_causale = txtnum.Text
                .data_operazione = CDate(txtdtopz.Text + " " + txtora.Text)

                .numero_documento = txtndoc.Text
                If IsDate(txtdtdoc.Text) Then
                    .data_documento = txtdtdoc.Text
                Else
                    .data_documento = Nothing
                End If

                .carico = CDbl(txtqta.Text)

                .fk_magazzino = CInt(txtidmagcarico.Text)
                .fk_idmagazzino_destinazione = txtidmag.Text
                .fk_anagrafica = txtidsoggetto.Text
                .fk_articolo = txtidart.Text
                .annata = txtannata.Text
                .prezzo_netto = txtprezzo.Text
                .prezzo_ivato = chkivato.Checked
            End With

            'aggiorno id_operazione precedente

            info_magazzino.id_operazione_precedente = info_magazzino_carico.id_magazzino
            ' Each record stores the other's id, so a later update can find its pair; for a new
            ' pair these are the ids just taken from the counter.
            info_magazzino_carico.id_operazione_precedente = info_magazzino.id_magazzino

        End If

        ' The insert paths differ only in argument order: both records for -33, unload record with
        ' Nothing for an unload, Nothing with the load record for a load.
        If nuovo = True Then
            If idnomcl = -33 Then
                If MANAGER_MAGAZZINO_PDT.inserimento_record(info_magazzino, info_magazzino_carico) = True Then
                    ' ulnm and uanno keep the id and year of the last movement inserted from this
                    ' form.
                    ulnm = info_magazzino.id_magazzino
                    uanno = info_magazzino.anno
                    Dim managerNOMENCLATORE As New manager_tabella_nomeclatore_magazzino(stringa_di_connesione)
                    MsgBox("Inserimento avvenuto con successo", MsgBoxStyle.Information, "DrateZo")
                    ' Counters are advanced only after the insert succeeds; if either update fails
                    ' the user is only warned, since the movement is already stored.
                    If managerNOMENCLATORE.aggiorna_numero_operazione(info_magazzino.fk_nomeclatore, info_magazzino.cod_operazione_causale) = False Then
                        MsgBox("Attenzione l'operazione è stata inserita" + vbNewLine + _
                               "ma il progressivo di operazione non è stato aggiornato" + vbNewLine + _
                               "controllare il contatore delle operazioni e contattare l'assistenza ", MsgBoxStyle.Exclamation, "DrateZo")
                    End If

                    Dim manager_tipo_documento As New manager_tabella_tipo_documenti(stringa_di_connesione)
                    If manager_tipo_documento.aggiorna_contatore_record(infotpdc) = False Then
                        MsgBox("Attenzione l'operazione è stata inserita" + vbNewLine + _
                               "ma il progressivo dei documenti non è stato aggiornato" + vbNewLine + _
                               "controllare il contatore delle operazioni e contattare l'assistenza ", MsgBoxStyle.Exclamation, "DrateZo")
                    End If
                    manager_tipo_documento = Nothing
                    ' The form is reset for the next entry: counters re-suggested, article,
                    ' container and fund cleared, nuovo kept True; the quantity is kept only when
                    ' idnomcl is -27.
                    suggerisci_contatore_anno()
                    txtnum.Text = ""
                    suggerisci_contatore_generale()
                    txtndoc.Text = ""
                    suggerisci_contatore_numero_documento()
                    nuovo = True
                    txtarticolo.Text = ""
                    txtidart.Text = 0
                    txtgc.Text = ""
                    txtrecscarico.Text = ""
                    info_magazzino.fk_recipiente = 0
                    If Not idnomcl = -27 Then
                        txtqta.Text = ""
                    End If
                    txtfondo.Text = ""
                    info_magazzino.fkfondo = 0

                    ' The causale is read again to restore its default destination article and
                    ' document type for the next entry.
                    Dim info_nomenclatore As New tabella_nomeclatore_magazzino
                    info_nomenclatore.id_nomeclatore = info_magazzino.fk_nomeclatore
                    Dim MANAGER_NOMENCLATORE As New manager_tabella_nomeclatore_magazzino(stringa_di_connesione)
                    info_nomenclatore = MANAGER_NOMENCLATORE.dettagli_record(info_nomenclatore)
                    MANAGER_NOMENCLATORE = Nothing

                    If Not IsNothing(info_nomenclatore) Then
                        ' A destination article id of zero or less means the causale has no
                        ' default article, so the article fields stay empty.
                        If info_nomenclatore.fk_articolo_destinazione > 0 Then
                            dettaglio_articolo(info_nomenclatore.fk_articolo_destinazione)
                        End If
                        info_magazzino.fk_tipodocumento = info_nomenclatore.fktipodoc
                        txttipodoc.Text = info_nomenclatore.descrizionetipodocumento


                        info_nomenclatore = Nothing
                    End If
                End If

            Else
                ' Unload-only insert; it is the only insert path that also clears lottorecipiente
                ' afterwards.
                If carico = False Then
                    If MANAGER_MAGAZZINO_PDT.inserimento_record(info_magazzino, Nothing) = True Then
                        ulnm = info_magazzino.id_magazzino
                        uanno = info_magazzino.anno
                        info_magazzino.lottorecipiente = ""
                        Dim managerNOMENCLATORE As New manager_tabella_nomeclatore_magazzino(stringa_di_connesione)
                        MsgBox("Inserimento avvenuto con successo", MsgBoxStyle.Information, "DrateZo")
                        If managerNOMENCLATORE.aggiorna_numero_operazione(info_magazzino.fk_nomeclatore, info_magazzino.cod_operazione_causale) = False Then
                            MsgBox("Attenzione l'operazione è stata inserita" + vbNewLine + _
                                   "ma il progressivo di operazione non è stato aggiornato" + vbNewLine + _
                                   "controllare il contatore delle operazioni e contattare l'assistenza ", MsgBoxStyle.Exclamation, "DrateZo")
                        End If


                        Dim manager_tipo_documento As New manager_tabella_tipo_documenti(stringa_di_connesione)
                        If manager_tipo_documento.aggiorna_contatore_record(infotpdc) = False Then
                            MsgBox("Attenzione l'operazione è stata inserita" + vbNewLine + _
                                   "ma il progressivo dei documenti non è stato aggiornato" + vbNewLine + _
                                   "controllare il contatore delle operazioni e contattare l'assistenza ", MsgBoxStyle.Exclamation, "DrateZo")
                        End If
                        manager_tipo_documento = Nothing
                        suggerisci_contatore_anno()
                        txtnum.Text = ""
                        suggerisci_contatore_generale()
                        txtndoc.Text = ""
                        suggerisci_contatore_numero_documento()
                        nuovo = True
                        txtarticolo.Text = ""
                        txtidart.Text = 0
                        txtgc.Text = ""
                        txtrecscarico.Text = ""
                        info_magazzino.fk_recipiente = 0
                        If Not idnomcl = -27 Then
                            txtqta.Text = ""
                        End If
                        txtfondo.Text = ""
                        info_magazzino.fkfondo = 0


                        Dim info_nomenclatore As New tabella_nomeclatore_magazzino
                        info_nomenclatore.id_nomeclatore = info_magazzino.fk_nomeclatore
                        Dim MANAGER_NOMENCLATORE As New manager_tabella_nomeclatore_magazzino(stringa_di_connesione)
                        info_nomenclatore = MANAGER_NOMENCLATORE.dettagli_record(info_nomenclatore)
                        MANAGER_NOMENCLATORE = Nothing

                        If Not IsNothing(info_nomenclatore) Then
                            If info_nomenclatore.fk_articolo_destinazione > 0 Then
                                dettaglio_articolo(info_nomenclatore.fk_articolo_destinazione)
                            End If
                            info_magazzino.fk_tipodocumento = info_nomenclatore.fktipodoc
                            txttipodoc.Text = info_nomenclatore.descrizionetipodocumento


                            info_nomenclatore = Nothing

                        End If

                    End If
                Else
                    ' Load-only insert; unlike the other two insert paths it does not re-suggest
                    ' the document number or reload the causale defaults after success.
                    If MANAGER_MAGAZZINO_PDT.inserimento_record(Nothing, info_magazzino) = True Then
                        ulnm = info_magazzino.id_magazzino
                        uanno = info_magazzino.anno
                        Dim managerNOMENCLATORE As New manager_tabella_nomeclatore_magazzino(stringa_di_connesione)
                        MsgBox("Inserimento avvenuto con successo", MsgBoxStyle.Information, "DrateZo")
                        If managerNOMENCLATORE.aggiorna_numero_operazione(info_magazzino.fk_nomeclatore, info_magazzino.cod_operazione_causale) = False Then
                            MsgBox("Attenzione l'operazione è stata inserita" + vbNewLine + _
                                   "ma il progressivo di operazione non è stato aggiornato" + vbNewLine + _
                                   "controllare il contatore delle operazioni e contattare l'assistenza ", MsgBoxStyle.Exclamation, "DrateZo")
                        End If

                        Dim manager_tipo_documento As New manager_tabella_tipo_documenti(stringa_di_connesione)
                        If manager_tipo_documento.aggiorna_contatore_record(infotpdc) = False Then
                            MsgBox("Attenzione l'operazione è stata inserita" + vbNewLine + _
                                   "ma il progressivo dei documenti non è stato aggiornato" + vbNewLine + _
                                   "controllare il contatore delle operazioni e contattare l'assistenza ", MsgBoxStyle.Exclamation, "DrateZo")
                        End If
                        manager_tipo_documento = Nothing
                        suggerisci_contatore_anno()
                        txtnum.Text = ""
                        suggerisci_contatore_generale()
                        txtndoc.Text = ""
                        nuovo = True
                        txtarticolo.Text = ""
                        txtidart.Text = 0
                        txtgc.Text = ""

                        txtrecscarico.Text = ""
                        info_magazzino.fk_recipiente = 0
                        If Not idnomcl = -27 Then
                            txtqta.Text = ""
                        End If
                        txtfondo.Text = ""
                        info_magazzino.fkfondo = 0

                    End If
                End If
            End If
        Else
            ' Update path: same argument order as the inserts, but no counters are advanced, the
            ' form is not reset and nuovo stays False.
            If idnomcl = -33 Then
                If MANAGER_MAGAZZINO_PDT.aggiornamento_record(info_magazzino, info_magazzino_carico) = True Then
                    MsgBox("Aggiornamento avvenuto con successo", MsgBoxStyle.Information, "DrateZo")
                End If
            Else
                If carico = False Then
                    If MANAGER_MAGAZZINO_PDT.aggiornamento_record(info_magazzino, Nothing) = True Then
                        MsgBox("Aggiornamento avvenuto con successo", MsgBoxStyle.Information, "DrateZo")
                    End If
                Else
                    If MANAGER_MAGAZZINO_PDT.aggiornamento_record(Nothing, info_magazzino) = True Then
                        MsgBox("Aggiornamento avvenuto con successo", MsgBoxStyle.Information, "DrateZo")

                    End If
                End If
            End If
        End If
        ' Reached after any save that passed validation, whether the write succeeded or not, so
        ' dtgrid is cleared in both cases.
        txtdtopz.Focus()
        dtgrid.Rows.Clear()


    End Sub

    Private Sub btnelimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnelimina.Click
        ' Deletion requires a record loaded from the database: a positive id and nuovo False;
        ' otherwise the click does nothing.
        If info_magazzino.id_magazzino > 0 And nuovo = False Then

            Dim audit As Integer = MsgBox("Sei sicuro di voler eliminare il record selezionato", MsgBoxStyle.YesNo, "Elimina")

            If audit = vbNo Then
                Exit Sub
            End If

            Dim MANAGER_MAGAZZINO As New manager_tabella_movimenti_magazzino(stringa_di_connesione)

            ' Only on a successful delete is the form reset through azzera_campi and
            ' azzera_variabili, then set up for a new entry.
            If MANAGER_MAGAZZINO.elimina_record(info_magazzino) = True Then
                azzera_campi()
                azzera_variabili()
                suggerisci_contatore_anno()
                txtnum.Text = ""
                nuovo = True
                txtarticolo.Text = ""
                txtidart.Text = 0

                ' The causale is read again to restore its default destination article and
                ' document type, as after an insert.
                Dim info_nomenclatore As New tabella_nomeclatore_magazzino
                info_nomenclatore.id_nomeclatore = info_magazzino.fk_nomeclatore
                Dim MANAGER_NOMENCLATORE As New manager_tabella_nomeclatore_magazzino(stringa_di_connesione)
                info_nomenclatore = MANAGER_NOMENCLATORE.dettagli_record(info_nomenclatore)
                MANAGER_NOMENCLATORE = Nothing

                If Not IsNothing(info_nomenclatore) Then
                    If info_nomenclatore.fk_articolo_destinazione > 0 Then
                        dettaglio_articolo(info_nomenclatore.fk_articolo_destinazione)
                    End If
                    info_magazzino.fk_tipodocumento = info_nomenclatore.fktipodoc
                    txttipodoc.Text = info_nomenclatore.descrizionetipodocumento

                    info_nomenclatore = Nothing

                End If
                ' The document number is suggested last, after the causale's document type has
                ' been restored.
                suggerisci_contatore_numero_documento()
            End If


        End If


    End Sub
#Region "CARICA DETTAGLIO ALTRO SOGGETTO"

    Private Sub filtra()

    End Sub

#End Region
End Class
