' Clears the form's two warehouse movement records (a load record and an unload record), deletes
' the movement that is currently loaded, and checks an operation before saving it.
' azzera_variabili puts both records and the nomenclature selection back to blank values. The
' delete handler calls it after a delete, together with azzera_campi and abilita_campi, and then
' presets the default warehouse through carica_magazzino_predefinito. The save handler runs a
' series of checks, any of which can stop it early, and calls salva only when every check passes.
' Each handler sets the shared flag eseguiop on the paths that reach its end.
Imports ixtelio

Partial Public Class view_dettagli_movimenti_magazzino
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets strings to "", numbers to 0, flags to False and dates to Nothing on both records, so no
    ''' value from the previous movement carries into the next one. The two With blocks clear the
    ''' same list of members, so a member added to one block belongs in the other as well.
    ''' disattiva_controllo_giacenza_articoli is not reset here; the save handler copies it from the
    ''' company settings before every save.
    ''' </summary>
    Private Sub azzera_variabili()
        ' Both the load side and the unload side are flagged as new.
        nuovo_carico = True
        nuovo_scarico = True

        ' The nomenclature selection is cleared too, so neither its code nor its id survives into
        ' the next movement.
        info_nomeclatore.carico = False
        info_nomeclatore.codice = ""
        info_nomeclatore.id_nomeclatore = 0

        With info_magazzino_carico
            .taglia = ""
            .colore = ""
            .barcode = ""

            .annata = ""
            .anno = 0

            .annotazioni = ""
            .autofattura = False

            .bilancia = ""
            .biologico = False
            .blocca = False

            .carico = 0
            .causale_documento = ""
            .cod_operazione_causale = 0
            .cod_operazione_causale_A = 0

            .codice_anagrafica = ""
            .codice_articolo = ""
            .codice_committente = ""
            .codice_lotto = ""
            .codice_lotto_dest = ""
            .codice_magazzino_dest = ""
            .codice_magazzino_sian = 0
            .codice_sian = ""
            .colli_carico = 0
            .colli_scarico = 0
            .colli_totali = 0
            .conto_terzi = False

            ' Assigning Nothing gives each date member the default value of its type.
            .data_arrivo = Nothing
            .data_documento = Nothing
            .data_giacenza = Nothing
            .data_molitura = Nothing
            .data_operazione = Nothing
            .data_raccolta = Nothing

            .denominazione_acqua_linea = ""
            .denominazione_anagrafica = ""
            .denominazione_line = ""
            .denominazione_committente = ""
            .denominazione_sansa_linea = ""

            .descrizione_articolo = ""
            .descrizione_categoria_sian = ""
            .descrizione_cultivar = ""
            .descrizione_fondo = ""
            .descrizione_imballo = ""
            .descrizione_indaggiuntivo = ""
            .descrizione_linea = ""
            .descrizione_listino = ""
            .descrizione_magazzino = ""
            .descrizione_magazzino_destinazione = ""
            .descrizione_nomeclatore = ""
            .descrizione_origine_sian = ""
            .descrizione_origine_specifica_sian = ""
            .descrizione_recipiente = ""
            .descrizione_recipiente_destinazione = ""
            .descrizione_tipodocumento = ""

            .emette_ricevuta = False
            .esportasian = False
            .estratto_freddo = False

            .fk_idmagazzino_destinazione = 0
            .fattura = False
            .fatturato = False

            .fk_anagrafica = 0
            .fk_articolo = 0
            .fk_categoria_sian = 0
            .fk_cultivar = 0
            .fk_fondo_pendente = 0
            .fk_idmagazzino_destinazione = 0
            .fk_iva = 0
            .fk_linea_lavorazione = 0
            .fk_listino = 0
            .fk_lotto_confezionamento_destinazione = 0
            .fk_lotto_confezionato = 0
            .fk_magazzino = 0
            .fk_nomeclatore = 0
            .fk_origine_sian = 0
            .fk_origine_specifica_sian = 0
            .fk_rec_destinazione = 0
            .fk_recipiente = 0
            .fk_registro = 0
            .fk_rigo_documento = 0
            .fk_rigo_fondo_pendente = 0
            .fk_testata_documento = 0
            .fk_tipodocumento = 0
            .fkcommittente = 0
            .fkfondo = 0
            .fkimballo = 0
            .fkrecipiente_per_molitura = 0
            .fktestadoc_ricerca = 0

            .giacenza = 0
            .giacenza_dopo = 0
            .giacenza_prima = 0

            ' id_magazzino going back to 0 is what btnelimina_Click tests. After this reset,
            ' another delete click matches none of its branches until a record is loaded again.
            .id_magazzino = 0
            .id_operazione_precedente = 0
            .id_traccia_molitura = 0

            .idlottorec = 0
            .idlottorecdest = 0
            .imballi = False
            .in_conversione = False

            .iva = 0

            .lavorazione = False
            .lotto_carico = ""

            .molite = False
            .molitura_tracciata = False

            .numero_bilancia = 0
            .numero_bilancia_A = 0
            .numero_documento = ""
            .numero_operazione = 0
            .numero_operazioni_sian = 0
            .numero_oprazione_A = 0

            .pagato = False
            .particella = ""
            .pedane = 0

            .posizione = ""
            .prezzo_ivato = False
            .prezzo_netto = 0
            .prima_spremitura = False

            .qta_acqua = 0
            .qta_da_molire = 0
            .qta_molita = 0
            .qta_olio = 0
            .qta_sansa = 0

            .registro = ""

            .resa_acqua = 0
            .resa_olio = 0
            .resa_sansa = 0

            .riferimento_codice_molitura = 0
            .riferimento_documento_tracciabilità = ""

            .scarico = 0

            .targa = ""
            .um = ""

            .usa_magazzino_da_documenti = False

            .data_certificato = Nothing
            .numero_certificato = ""
            .serie_collarini_dal = ""
            .serie_collarini_al = ""
            .capacita_confezione = 0
            .lottorecipiente = ""

        End With



        ' Clears the unload record with the same member list as the load record above.
        With info_magazzino_scarico
            .taglia = ""
            .colore = ""
            .barcode = ""

            .annata = ""
            .anno = 0

            .annotazioni = ""
            .autofattura = False

            .bilancia = ""
            .biologico = False
            .blocca = False

            .carico = 0
            .causale_documento = ""
            .cod_operazione_causale = 0
            .cod_operazione_causale_A = 0

            .codice_anagrafica = ""
            .codice_articolo = ""
            .codice_committente = ""
            .codice_lotto = ""
            .codice_lotto_dest = ""
            .codice_magazzino_dest = ""
            .codice_magazzino_sian = 0
            .codice_sian = ""
            .colli_carico = 0
            .colli_scarico = 0
            .colli_totali = 0
            .conto_terzi = False

            .data_arrivo = Nothing
            .data_documento = Nothing
            .data_giacenza = Nothing
            .data_molitura = Nothing
            .data_operazione = Nothing
            .data_raccolta = Nothing

            .denominazione_acqua_linea = ""
            .denominazione_anagrafica = ""
            .denominazione_line = ""
            .denominazione_committente = ""
            .denominazione_sansa_linea = ""

            .descrizione_articolo = ""
            .descrizione_categoria_sian = ""
            .descrizione_cultivar = ""
            .descrizione_fondo = ""
            .descrizione_imballo = ""
            .descrizione_indaggiuntivo = ""
            .descrizione_linea = ""
            .descrizione_listino = ""
            .descrizione_magazzino = ""
            .descrizione_magazzino_destinazione = ""
            .descrizione_nomeclatore = ""
            .descrizione_origine_sian = ""
            .descrizione_origine_specifica_sian = ""
            .descrizione_recipiente = ""
            .descrizione_recipiente_destinazione = ""
            .descrizione_tipodocumento = ""

            .emette_ricevuta = False
            .esportasian = False
            .estratto_freddo = False

            .fk_idmagazzino_destinazione = 0
            .fattura = False
            .fatturato = False

            .fk_anagrafica = 0
            .fk_articolo = 0
            .fk_categoria_sian = 0
            .fk_cultivar = 0
            .fk_fondo_pendente = 0
            .fk_idmagazzino_destinazione = 0
            .fk_iva = 0
            .fk_linea_lavorazione = 0
            .fk_listino = 0
            .fk_lotto_confezionamento_destinazione = 0
            .fk_lotto_confezionato = 0
            .fk_magazzino = 0
            .fk_nomeclatore = 0
            .fk_origine_sian = 0
            .fk_origine_specifica_sian = 0
            .fk_rec_destinazione = 0
            .fk_recipiente = 0
            .fk_registro = 0
            .fk_rigo_documento = 0
            .fk_rigo_fondo_pendente = 0
            .fk_testata_documento = 0
            .fk_tipodocumento = 0
            .fkcommittente = 0
            .fkfondo = 0
            .fkimballo = 0
            .fkrecipiente_per_molitura = 0
            .fktestadoc_ricerca = 0

            .giacenza = 0
            .giacenza_dopo = 0
            .giacenza_prima = 0

            .id_magazzino = 0
            .id_operazione_precedente = 0
            .id_traccia_molitura = 0

            .idlottorec = 0
            .idlottorecdest = 0
            .imballi = False
            .in_conversione = False

            .iva = 0

            .lavorazione = False
            .lotto_carico = ""

            .molite = False
            .molitura_tracciata = False

            .numero_bilancia = 0
            .numero_bilancia_A = 0
            .numero_documento = ""
            .numero_operazione = 0
            .numero_operazioni_sian = 0
            .numero_oprazione_A = 0

            .pagato = False
            .particella = ""
            .pedane = 0

            .posizione = ""
            .prezzo_ivato = False
            .prezzo_netto = 0
            .prima_spremitura = False

            .qta_acqua = 0
            .qta_da_molire = 0
            .qta_molita = 0
            .qta_olio = 0
            .qta_sansa = 0

            .registro = ""

            .resa_acqua = 0
            .resa_olio = 0
            .resa_sansa = 0

            .riferimento_codice_molitura = 0
            .riferimento_documento_tracciabilità = ""

            .scarico = 0

            .targa = ""
            .um = ""

            .usa_magazzino_da_documenti = False

            .data_certificato = Nothing
            .numero_certificato = ""
            .serie_collarini_dal = ""
            .serie_collarini_al = ""
            .capacita_confezione = 0
            .lottorecipiente = ""
        End With
    End Sub

    ''' <summary>
    ''' Looks up the default warehouse and sets it as fk_magazzino on both records, as the warehouse
    ''' used for viewing containers, and as the text of the warehouse combo. When there is no
    ''' default, only the two fk_magazzino values go to 0; idmagazzino_per_visione_recipienti and
    ''' cmbmagazzino keep whatever they held before.
    ''' </summary>
    Private Sub carica_magazzino_predefinito()

        ' This new instance is replaced by the result of record_predefinito, and the IsNothing
        ' test below handles a Nothing result.
        Dim info_magazzini As New tabella_magazzini
        Dim manager_magazzini As New manager_tabella_magazzini(stringa_di_connesione)
        info_magazzini = manager_magazzini.record_predefinito
        If IsNothing(info_magazzini) = False Then
            info_magazzino_carico.fk_magazzino = info_magazzini.id_magazzino
            info_magazzino_scarico.fk_magazzino = info_magazzini.id_magazzino

            idmagazzino_per_visione_recipienti = info_magazzini.id_magazzino
            cmbmagazzino.Text = info_magazzini.denominazione
        Else
            info_magazzino_carico.fk_magazzino = 0
            info_magazzino_scarico.fk_magazzino = 0


        End If


    End Sub
    ''' <summary>
    ''' Picks what to delete from the two id_magazzino values. With only the load record set (for
    ''' example 15 and 0), only the first branch runs; with only the unload record set, only the
    ''' second branch runs; with both set, the third branch deletes both. At most one branch runs: a
    ''' successful first delete sets both ids to 0, a failed one leaves the load id above 0, and in
    ''' both cases the later conditions are false.
    ''' </summary>
    Private Sub btnelimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnelimina.Click
        If info_magazzino_carico.id_magazzino > 0 And info_magazzino_scarico.id_magazzino = 0 Then
            Dim risp As Integer = MsgBox("Sei sicuro di voler eliminare il record selezionato", MsgBoxStyle.YesNo, "Elimina")
            ' Answering No leaves the handler, which also skips the default-warehouse reload and
            ' the eseguiop flag at the end.
            If risp = MsgBoxResult.No Then Exit Sub

            Dim manager_carico As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
            ' The form is cleared only when elimina_record returns True. If it fails, the fields
            ' are left as they are, but the reload at the end still overwrites fk_magazzino on
            ' both records.
            If manager_carico.elimina_record(info_magazzino_carico) = True Then
                ' Controls are cleared first, then the records, and only then are the fields
                ' enabled again for a new entry.
                azzera_campi()
                azzera_variabili()
                abilita_campi()
            End If

        End If
        If info_magazzino_carico.id_magazzino = 0 And info_magazzino_scarico.id_magazzino > 0 Then

            Dim risp As Integer = MsgBox("Sei sicuro di voler eliminare il record selezionato", MsgBoxStyle.YesNo, "Elimina")
            If risp = MsgBoxResult.No Then Exit Sub


            Dim manager_scarico As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
            If manager_scarico.elimina_record(info_magazzino_scarico) = True Then
                azzera_campi()
                azzera_variabili()
                abilita_campi()
            End If
        End If
        If info_magazzino_scarico.id_magazzino > 0 And info_magazzino_carico.id_magazzino > 0 Then

            Dim risp As Integer = MsgBox("Sei sicuro di voler eliminare il record selezionato", MsgBoxStyle.YesNo, "Elimina")
            If risp = MsgBoxResult.No Then Exit Sub

            Dim manager_movimento As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
            ' In the two-sided case both deletes are attempted one after the other, and the form
            ' is reset whatever either call returns.
            If manager_movimento.elimina_record(info_magazzino_carico) Then
            End If

            If manager_movimento.elimina_record(info_magazzino_scarico) Then
            End If

            azzera_campi()
            azzera_variabili()
            abilita_campi()

        End If
        ' Runs on every path that does not end with a No answer, including when no branch matched
        ' because both ids were 0. Both records therefore end with fk_magazzino set to the default
        ' warehouse, or to 0 if there is none.
        carica_magazzino_predefinito()
        eseguiop = True
    End Sub

    ''' <summary>
    ''' Checks the operation in a fixed order: a valid date, the demo limit, a saved lot, the year
    ''' and month of the date, the company stock-check setting, distinct warehouses, and the exit
    ''' code. Each failing check shows a message and returns without saving.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' The date and time text boxes are joined with a space and tested together, so a valid
        ' date with a badly formed time is still rejected.
        Dim sDate As String = txtdtop.Text & " " & txtorario.Text
        If Not IsDate(sDate) Then
            MsgBox("Data non valida", MsgBoxStyle.Critical, "DrateZo")
            txtdtop.Focus()
        Else
            ' In demo mode the save is blocked once conta_documenti returns more than 10: a count
            ' of 10 still passes, and a count of 11 stops the save.
            If demo_licenza = "SI" Then
                Dim manager_documenti_testata As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
                Dim conteggio_documenti As New Integer
                conteggio_documenti = manager_documenti_testata.conta_documenti
                If conteggio_documenti > 10 Then
                    MsgBox("Attenzione sei in modalità demo non puoi eseguire più di dieci ooperazioni", MsgBoxStyle.Exclamation, "DrateZo")
                    Exit Sub
                End If
            End If
            ' Text typed in the lot box without a lot id on the load record means the lot has not
            ' been saved yet, so the save stops and focus moves to the lot box.
            If txtlottocar.Text <> "" And info_magazzino_carico.fk_lotto_confezionato = 0 Then
                MsgBox("Attenzione salvare prima il lotto", MsgBoxStyle.Exclamation, "DrateZo")
                txtlottocar.Focus()
                Exit Sub
            End If

            ' Only the date box is converted here; the time box took part only in the IsDate check
            ' above.
            Dim adesso As Date = txtdtop.Text
            Dim anno_corrente As Integer = Date.Today.Year
            Dim mese_corrente As Integer = Date.Today.Month

            ' Year and month are compared separately, and each mismatch shows a warning followed
            ' by a Yes/No prompt. The month test compares month numbers only, so the same month in
            ' another year triggers only the year prompt. A different month in another year
            ' triggers both prompts, and No on either one cancels the save.
            If anno_corrente <> adesso.Year Then
                MsgBox("Attenzione stai specificando una data che non rientra nell'anno corrente", MsgBoxStyle.Exclamation, "Errore")
                Dim risp_data As Integer = MsgBox("Voui proseguire", MsgBoxStyle.YesNo, "Calendario")
                If risp_data = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If
            If mese_corrente <> adesso.Month Then
                MsgBox("Attenzione stai specificando una data che non rientra nel mese corrente", MsgBoxStyle.Exclamation, "Errore")
                Dim risp_data As Integer = MsgBox("Voui proseguire", MsgBoxStyle.YesNo, "Calendario")
                If risp_data = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If

            ' Loads the company record with id 1 so that its stock-check switch can be copied onto
            ' both records before saving.
            Dim info_azienda As New tabella_azienda
            info_azienda.id_azienda = 1
            Dim azienda As New manager_tabella_azienda(stringa_di_connesione)
            info_azienda = azienda.dettagli_record(info_azienda)

            info_magazzino_carico.disattiva_controllo_giacenza_articoli = info_azienda.disattiva_controllo_giacenze
            info_magazzino_scarico.disattiva_controllo_giacenza_articoli = info_azienda.disattiva_controllo_giacenze

            ' The equal-warehouse check applies only when both the source and the destination are
            ' set; a 0 on either side skips it.
            If info_magazzino_carico.fk_magazzino > 0 And info_magazzino_carico.fk_idmagazzino_destinazione > 0 Then
                If info_magazzino_carico.fk_magazzino = info_magazzino_carico.fk_idmagazzino_destinazione Then
                    MsgBox("Attenzione sono stati specificati due magazzini uguali", MsgBoxStyle.Exclamation, "DrateZo")
                    Exit Sub
                End If
            End If
            If info_magazzino_scarico.fk_magazzino > 0 And info_magazzino_scarico.fk_idmagazzino_destinazione > 0 Then
                If info_magazzino_scarico.fk_magazzino = info_magazzino_scarico.fk_idmagazzino_destinazione Then
                    MsgBox("Attenzione sono stati specificati due magazzini uguali", MsgBoxStyle.Exclamation, "DrateZo")
                    Exit Sub
                End If
            End If

            ' With a destination warehouse and a container set on the unload record and an empty
            ' exit code, the handler only shows a warning and ends without saving and without
            ' moving focus.
            If info_magazzino_scarico.fk_idmagazzino_destinazione > 0 And info_magazzino_scarico.fk_recipiente > 0 And txtcoduscita.Text = "" Then
                MsgBox("Attenzione inserire il codice di uscita", MsgBoxStyle.Exclamation, "DrateZo")
            ElseIf info_magazzino_carico.fk_idmagazzino_destinazione > 0 And info_magazzino_carico.fk_recipiente And txtcoduscita.Text = "" Then
                MsgBox("Attenzione inserire il codice di uscita", MsgBoxStyle.Exclamation, "DrateZo")
            Else


                ' Reached only when neither exit-code warning fires; eseguiop is set after salva
                ' returns.
                salva()
                eseguiop = True
            End If
        End If
    End Sub

End Class
