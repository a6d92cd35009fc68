' Validates a warehouse-movement form and saves it as an outgoing record (info_magazzino_scarico),
' an incoming record (info_magazzino_carico), or a linked pair of both. The nomenclator's carico
' and scarico flags choose which. The form-level records, the nuovo_carico/nuovo_scarico flags and
' the mng manager are shared with the rest of the partial class. salva expects those records to be
' filled before it is called: articles, warehouses, recipients, lots and packaging. It copies the
' text-box values onto them, gets new ids and operation numbers from mng only for new records,
' then inserts or updates. On success it resets the form through azzera_campi, azzera_variabili,
' carica_magazzino_predefinito and abilita_campi.
Imports ixtelio

Partial Public Class view_dettagli_movimenti_magazzino
    Inherits Form

    Sub salva()
        Dim info_recipiente As New tabella_recipienti

        ' Non-numeric text, empty included, is replaced by 0 so that the later CInt/CDbl
        ' conversions of these boxes cannot fail; a box holding "abc" is saved as 0.
        If Not IsNumeric(txtnopcaus.Text) Then
            txtnopcaus.Text = 0
        End If

        If Not IsNumeric(txtcolliscarico.Text) Then
            txtcolliscarico.Text = 0
        End If

        If Not IsNumeric(txtcollicarico.Text) Then
            txtcollicarico.Text = 0
        End If

        ' For the "TL" nomenclator code the outgoing record must already have a subject
        ' (fk_anagrafica); this runs before any other check.
        If info_nomeclatore.codice_sian = "TL" Then
            If info_magazzino_scarico.fk_anagrafica = 0 Then
                MsgBox("Attenzione soggetto obbligatorio", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub
            End If

        End If

        ' The article's register is looked up and copied onto the outgoing record, overwriting any
        ' register set earlier. The register's recipienti and lotto_confezionamento flags then
        ' make the recipient and the packaging lot mandatory when set and forbidden when not. If
        ' the register lookup returns Nothing, both checks are skipped.
        If info_magazzino_scarico.fk_articolo > 0 Then
            Dim info_manager_articoli As New manager_tabella_articoli(stringa_di_connesione)
            Dim info_articolo As New tabella_articoli
            info_articolo.id_prodotto = info_magazzino_scarico.fk_articolo
            info_articolo = info_manager_articoli.dettagli_record(info_articolo)
            With info_magazzino_scarico
                .fk_registro = info_articolo.fkregistro
            End With
            info_manager_articoli = Nothing
            info_articolo = Nothing
            If info_magazzino_scarico.fk_registro > 0 Then
                Dim info_manager_registro_movimenti As New manager_tabella_registro_movimenti(stringa_di_connesione)
                Dim info_registro_movimenti As New tabella_registro_movimenti
                info_registro_movimenti.id_registro = info_magazzino_scarico.fk_registro
                info_registro_movimenti = info_manager_registro_movimenti.dettagli_record(info_registro_movimenti)
                info_manager_registro_movimenti = Nothing
                If Not IsNothing(info_registro_movimenti) Then
                    If info_registro_movimenti.recipienti = True Then
                        If info_magazzino_scarico.fk_recipiente = 0 Then
                            MsgBox("Specificare il recipiente", MsgBoxStyle.Exclamation, "DrateZo")
                            info_registro_movimenti = Nothing
                            Exit Sub
                        End If
                    Else
                        If info_magazzino_scarico.fk_recipiente > 0 Then
                            MsgBox("Attenzione non puoi specificare un recipiente", MsgBoxStyle.Exclamation, "DrateZo")
                            info_registro_movimenti = Nothing
                            Exit Sub
                        End If
                    End If
                    ' The lot rule works the same way as the recipient rule above:
                    ' fk_lotto_confezionato must be nonzero when the register asks for packaging
                    ' lots and must be zero otherwise.
                    If info_registro_movimenti.lotto_confezionamento = True Then
                        If info_magazzino_scarico.fk_lotto_confezionato = 0 Then
                            MsgBox("Specificare il lotto di confezionamento", MsgBoxStyle.Exclamation, "DrateZo")
                            info_registro_movimenti = Nothing
                            Exit Sub
                        End If
                    Else
                        If info_magazzino_scarico.fk_lotto_confezionato > 0 Then
                            MsgBox("Attenzione non puoi specificare un lotto", MsgBoxStyle.Exclamation, "DrateZo")
                            info_registro_movimenti = Nothing
                            Exit Sub
                        End If
                    End If
                End If
                info_registro_movimenti = Nothing
            End If

        End If
        ' The same register copy and recipient/lot rules as for the outgoing side, now applied to
        ' the incoming record. Both sides are checked even when only one will be saved, so a stale
        ' article left on the unused side can still block the save.
        If info_magazzino_carico.fk_articolo > 0 Then
            Dim info_manager_articoli As New manager_tabella_articoli(stringa_di_connesione)
            Dim info_articolo As New tabella_articoli
            info_articolo.id_prodotto = info_magazzino_carico.fk_articolo

            info_articolo = info_manager_articoli.dettagli_record(info_articolo)
            With info_magazzino_carico
                .fk_registro = info_articolo.fkregistro
            End With
            info_manager_articoli = Nothing
            info_articolo = Nothing
            If info_magazzino_carico.fk_registro > 0 Then
                Dim info_manager_registro_movimenti As New manager_tabella_registro_movimenti(stringa_di_connesione)
                Dim info_registro_movimenti As New tabella_registro_movimenti
                info_registro_movimenti.id_registro = info_magazzino_carico.fk_registro
                info_registro_movimenti = info_manager_registro_movimenti.dettagli_record(info_registro_movimenti)
                info_manager_registro_movimenti = Nothing
                If Not IsNothing(info_registro_movimenti) Then
                    If info_registro_movimenti.recipienti = True Then
                        If info_magazzino_carico.fk_recipiente = 0 Then
                            MsgBox("Specificare il recipiente", MsgBoxStyle.Exclamation, "DrateZo")
                            info_registro_movimenti = Nothing
                            Exit Sub
                        End If
                    Else
                        If info_magazzino_carico.fk_recipiente > 0 Then
                            MsgBox("Attenzione non puoi specificare un recipiente", MsgBoxStyle.Exclamation, "DrateZo")
                            info_registro_movimenti = Nothing
                            Exit Sub
                        End If
                    End If
                    If info_registro_movimenti.lotto_confezionamento = True Then
                        If info_magazzino_carico.fk_lotto_confezionato = 0 Then
                            MsgBox("Specificare il lotto di confezionamento", MsgBoxStyle.Exclamation, "DrateZo")
                            info_registro_movimenti = Nothing
                            Exit Sub
                        End If
                    Else
                        If info_magazzino_carico.fk_lotto_confezionato > 0 Then
                            MsgBox("Attenzione non puoi specificare un lotto", MsgBoxStyle.Exclamation, "DrateZo")
                            info_registro_movimenti = Nothing
                            Exit Sub
                        End If
                    End If
                End If
                info_registro_movimenti = Nothing
            End If
        End If

        ' The operation date is checked only after the register rules, so those messages appear
        ' first. It must be valid because every branch below converts it with CDate.
        If Not IsDate(txtdtop.Text) Then
            MsgBox("Inserire un data operazione corretta", MsgBoxStyle.Exclamation, "DrateZo")
            txtdtop.Focus()
            Exit Sub
        End If

        If Not IsNumeric(txtprezzo.Text) Then
            txtprezzo.Text = 0

        End If

        ' Unless one side carries packaging (fkimballo), at least one of the two records must have
        ' a register. Example: both fkimballo 0, carico register 0 and scarico register 4 passes;
        ' both registers 0 is refused.
        If info_magazzino_carico.fkimballo = 0 And info_magazzino_scarico.fkimballo = 0 Then
            If info_magazzino_carico.fk_registro = 0 And info_magazzino_scarico.fk_registro = 0 Then
                MsgBox("Attenzione non è possibile caricare movimenti senza un registro", MsgBoxStyle.Critical, "DrateZo")
                Exit Sub
            End If
        End If

        ' A nomenclator that requires a document needs a document date, a non-empty subject search
        ' box and a document number, whatever the carico/scarico mode.
        If info_nomeclatore.compila_documento = True Then
            If Not IsDate(txtdatadocumento.Text) Then
                MsgBox("Data documento obbligatorio", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub
            End If
            If txtcercaanagrafica.Text = "" Then
                MsgBox("Campo soggetto obbligatorio", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub
            End If
            If txtnum.Text = "" Then
                MsgBox("Campo numero documento obbligatorio", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub
            End If
        End If

        ' For the "C5" code the incoming record needs fk_idmagazzino_destinazione, plus document
        ' date and number; focus moves to the offending box.
        If info_nomeclatore.codice_sian = "C5" Then
            If info_magazzino_carico.fk_idmagazzino_destinazione = 0 Then
                MsgBox("Magazzino provenienza obbligatorio", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub
            End If
            If Not IsDate(txtdatadocumento.Text) Then
                MsgBox("Data documento obbligatoria", MsgBoxStyle.Exclamation, "DrateZo")
                txtdatadocumento.Focus()
                Exit Sub
            End If
            If txtnum.Text = "" Then
                MsgBox("Numero documento obbligatorio", MsgBoxStyle.Exclamation, "DrateZo")
                txtnum.Focus()
                Exit Sub
            End If
        End If

        ' The "S4" code mirrors the C5 rule on the outgoing record's fk_idmagazzino_destinazione.
        If info_nomeclatore.codice_sian = "S4" Then
            If info_magazzino_scarico.fk_idmagazzino_destinazione = 0 Then
                MsgBox("Magazzino destinazione obbligatorio", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub
            End If
            If Not IsDate(txtdatadocumento.Text) Then
                MsgBox("Data documento obbligatoria", MsgBoxStyle.Exclamation, "DrateZo")
                txtdatadocumento.Focus()
                Exit Sub
            End If
            If txtnum.Text = "" Then
                MsgBox("Numero documento obbligatorio", MsgBoxStyle.Exclamation, "DrateZo")
                txtnum.Focus()
                Exit Sub
            End If
        End If

        ' Exit code, certificate, collar series and pack capacity are written to both records
        ' before the branch choice, so whichever record is saved carries them.
        info_magazzino_carico.codice_uscita_operzione_da_magazzino = txtcoduscita.Text
        info_magazzino_scarico.codice_uscita_operzione_da_magazzino = txtcoduscita.Text

        ' An unparseable certificate date is stored as Nothing instead of raising.
        If IsDate(txtdatacert.Text) Then
            info_magazzino_carico.data_certificato = txtdatacert.Text
            info_magazzino_scarico.data_certificato = txtdatacert.Text
        Else
            info_magazzino_carico.data_certificato = Nothing
            info_magazzino_scarico.data_certificato = Nothing
        End If

        info_magazzino_carico.numero_certificato = txtnumcert.Text
        info_magazzino_scarico.numero_certificato = txtnumcert.Text
        info_magazzino_carico.serie_collarini_dal = txtcoldal.Text
        info_magazzino_scarico.serie_collarini_dal = txtcoldal.Text

        info_magazzino_carico.serie_collarini_al = txtcolal.Text

        info_magazzino_scarico.serie_collarini_al = txtcolal.Text

        ' Non-numeric capacity becomes 0 on both records.
        If IsNumeric(txtcapconf.Text) Then
            info_magazzino_carico.capacita_confezione = CDbl(txtcapconf.Text)
            info_magazzino_scarico.capacita_confezione = CDbl(txtcapconf.Text)
        Else
            info_magazzino_carico.capacita_confezione = 0
            info_magazzino_scarico.capacita_confezione = 0
        End If


        ' Exactly one of the three branches below can run, chosen by the nomenclator's
        ' carico/scarico flags. When both flags are False, none runs and the method ends without
        ' saving or any message.
        If info_nomeclatore.carico = True And info_nomeclatore.scarico = False Then


            ' When recipient lots are in use and an incoming recipient has no lot, the user may
            ' continue or stop; answering No aborts before anything is written.
            If iaz.lavora_lotti_recipiente = True And info_magazzino_carico.fk_recipiente <> 0 And info_magazzino_carico.lottorecipiente = "" Then
                Dim risposta As Integer = MsgBox("Attenzione non hai assegnato il lotto al recipiente.Vuoi proseguire?", MsgBoxStyle.YesNo, "DrateZo")
                If risposta = vbNo Then
                    Exit Sub
                End If
            End If

            If info_magazzino_carico.fk_magazzino = 0 Then
                MsgBox("Specificare il magazzino", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub
            End If
            If Not IsNumeric(txtqtacarico.Text) Then
                txtqtacarico.Text = 0
            End If
            ' An article is needed only when the record has no packaging; a packaging-only load
            ' may have fk_articolo 0.
            If info_magazzino_carico.fkimballo = 0 Then
                If info_magazzino_carico.fk_articolo = 0 Then
                    MsgBox("Specificare un' articolo", MsgBoxStyle.Exclamation, "Errore")
                    Exit Sub
                End If
            End If
            ' For "C5" the subject is cleared on the incoming record, even though the document
            ' checks above required the subject box to be filled.
            If info_nomeclatore.codice_sian = "C5" Then
                info_magazzino_carico.fk_anagrafica = 0
            End If


            With info_magazzino_carico
                ' Id, year and operation numbers are drawn from the counters only for a new
                ' record; an edit keeps the values it was loaded with, so re-saving does not use
                ' up numbers.
                If nuovo_carico = True Then
                    .anno = My.Settings.anno_esercizio_incorso
                    .id_magazzino = mng.contatore_record(My.Settings.anno_esercizio_incorso)

                    ' A SIAN operation number is taken from the counter keyed on operation date
                    ' and warehouse only when the article is flagged sian and the nomenclator has
                    ' a SIAN code. Otherwise it is 0. For packaging records the field is left as
                    ' it was.
                    If info_magazzino_carico.fkimballo = 0 Then
                        Dim info_articolo As New tabella_articoli, info_manager_articoli As New manager_tabella_articoli(stringa_di_connesione)
                        info_articolo.id_prodotto = .fk_articolo
                        info_articolo = info_manager_articoli.dettagli_record(info_articolo)
                        If info_articolo.sian = True And info_nomeclatore.codice_sian <> "" Then
                            .numero_operazioni_sian = mng.contatore_numero_operazione_sian(CDate(txtdtop.Text), info_magazzino_carico.fk_magazzino)
                        Else
                            .numero_operazioni_sian = 0
                        End If
                    End If
                    .numero_operazione = mng.contatore_numero_operazione(My.Settings.anno_esercizio_incorso)

                    ' The entry lot is the text concatenation of id and year with no separator,
                    ' e.g. id 12 and year 5 give "125".
                    If info_nomeclatore.genera_lotto_di_entrata = True Then
                        .lotto_carico = .id_magazzino & .anno
                    End If
                End If
                ' The lot code is always blanked and the operation timestamp is rebuilt from the
                ' date box plus the time box, so editing a record also rewrites its time.
                .codice_lotto = "" ''inserisco a vuoto
                .data_operazione = CDate(txtdtop.Text & " " & txtorario.Text)
                If IsDate(txtdatadocumento.Text) Then
                    .data_documento = txtdatadocumento.Text
                Else
                    .data_documento = Nothing
                End If

                .numero_documento = txtnum.Text
                .cod_operazione_causale = CInt(txtnopcaus.Text)
                .annata = txtannatacarico.Text
                .carico = CDbl(txtqtacarico.Text)
                ' The parcels count goes to one of two columns: if the record is confezionato, 12
                ' typed parcels become carico_imballi 12 with colli_carico 0; otherwise
                ' colli_carico 12 with carico_imballi 0.
                If .confezionato = False Then
                    .colli_carico = CDbl(txtcollicarico.Text)
                    .carico_imballi = 0
                Else
                    .colli_carico = 0
                    .carico_imballi = CDbl(txtcollicarico.Text)

                End If

                ' Outgoing quantities are zeroed so that a record saved in load mode never carries
                ' both directions.
                .scarico = 0
                .colli_scarico = 0
                .um = cmbumcarico.Text
                .annotazioni = txtnote.Text

                .prezzo_netto = CDbl(txtprezzo.Text)
                .prezzo_ivato = chkivt.Checked

                .pagato = chkpg.Checked

                .fatturato = chkft.Checked
                .annata = txtannatacarico.Text
                .autofattura = CHKAUTFT.Checked
                .emette_ricevuta = chkricvpag.Checked
                .fattura = chkfattura.Checked
            End With
            ' Both the insert and the update take the outgoing record first and the incoming one
            ' second; Nothing marks the unused side.
            If nuovo_carico = True Then
                If mng.inserimento_record(Nothing, info_magazzino_carico) = True Then
                    MsgBox("Inserimento avvenuto con successo", MsgBoxStyle.Information, "DrateZo")
                    Dim mng_nomeclatore_magazzino As New manager_tabella_nomeclatore_magazzino(stringa_di_connesione)
                    ' After a successful insert the nomenclator's operation progressive is
                    ' advanced for this causal code. Its failure only warns, and the inserted
                    ' record stays.
                    If mng_nomeclatore_magazzino.aggiorna_numero_operazione(info_magazzino_carico.fk_nomeclatore, info_magazzino_carico.cod_operazione_causale) = False Then
                        MsgBox("Attenzione l'operazione è stata inserita" & vbNewLine & "ma il progressivo di operazione non è stato aggiornato" & vbNewLine & "controllare il contatore delle operazioni e contattare l'assistenza ", MsgBoxStyle.Exclamation, "DrateZo")
                    End If
                    mng_nomeclatore_magazzino = Nothing
                    ' The reset runs only on success; both flags go back to True so that the next
                    ' save starts a new insert. On failure the form keeps its values and mode.
                    azzera_campi()
                    azzera_variabili()
                    carica_magazzino_predefinito()
                    abilita_campi()
                    nuovo_carico = True
                    nuovo_scarico = True
                End If
            Else
                ' An update does not advance the nomenclator progressive, because no new operation
                ' number was used.
                If mng.aggiornamento_record(Nothing, info_magazzino_carico) = True Then
                    MsgBox("Aggiornamento avvenuto con successo", MsgBoxStyle.Information, "DrateZo")
                    azzera_campi()
                    azzera_variabili()
                    carica_magazzino_predefinito()
                    abilita_campi()
                    nuovo_carico = True
                    nuovo_scarico = True
                End If
            End If
        End If
        ' Discharge-only mode mirrors the load-only branch, with the recipient-lot prompt,
        ' warehouse and article checks applied to the outgoing record.
        If info_nomeclatore.carico = False And info_nomeclatore.scarico = True Then
            If iaz.lavora_lotti_recipiente = True And info_magazzino_scarico.fk_recipiente <> 0 And info_magazzino_scarico.lottorecipiente = "" Then
                Dim risposta As Integer = MsgBox("Attenzione non hai assegnato il lotto al recipiente.Vuoi proseguire?", MsgBoxStyle.YesNo, "DrateZo")
                If risposta = vbNo Then
                    Exit Sub
                End If
            End If
            If info_magazzino_scarico.fk_magazzino = 0 Then
                MsgBox("Specificare il magazzino", MsgBoxStyle.Exclamation, "Errore")
                Exit Sub
            End If
            If Not IsNumeric(txtqtascarico.Text) Then
                txtqtascarico.Text = 0
            End If

            If info_magazzino_scarico.fkimballo = 0 Then
                If info_magazzino_scarico.fk_articolo = 0 Then
                    MsgBox("Specificare un' articolo", MsgBoxStyle.Exclamation, "Errore")
                    Exit Sub
                End If
            End If
            ' For "S4" the subject and fkfondo are cleared both on the record and in their two
            ' display boxes.
            If info_nomeclatore.codice_sian = "S4" Then
                info_magazzino_scarico.fk_anagrafica = 0

                info_magazzino_scarico.fkfondo = 0
                txtcercaanagrafica.Text = ""
                txtdsfd.Text = ""
            End If
            With info_magazzino_scarico
                ' The same new-record numbering as in load mode, taken from the same counters,
                ' except that no entry lot is generated for an outgoing record.
                If nuovo_scarico = True Then
                    .anno = My.Settings.anno_esercizio_incorso
                    .id_magazzino = mng.contatore_record(My.Settings.anno_esercizio_incorso)
                    If .fkimballo = 0 Then
                        Dim info_articolo As New tabella_articoli, info_manager_articoli As New manager_tabella_articoli(stringa_di_connesione)
                        info_articolo.id_prodotto = .fk_articolo
                        info_articolo = info_manager_articoli.dettagli_record(info_articolo)
                        If info_articolo.sian = True And info_nomeclatore.codice_sian <> "" Then
                            .numero_operazioni_sian = mng.contatore_numero_operazione_sian(CDate(txtdtop.Text), info_magazzino_scarico.fk_magazzino)
                        Else
                            .numero_operazioni_sian = 0
                        End If
                    End If
                    .numero_operazione = mng.contatore_numero_operazione(My.Settings.anno_esercizio_incorso)
                End If
                .prezzo_ivato = chkivt.Checked
                .pagato = chkpg.Checked
                .fatturato = chkft.Checked
                .prezzo_netto = Convert.ToDouble(txtprezzo.Text)
                .codice_lotto = "" ''inserisco a vuoto

                .data_operazione = CDate(txtdtop.Text & " " & txtorario.Text)
                If IsDate(txtdatadocumento.Text) Then
                    .data_documento = txtdatadocumento.Text
                Else
                    .data_documento = Nothing
                End If

                .numero_documento = txtnum.Text
                .cod_operazione_causale = CInt(txtnopcaus.Text)
                .annata = txtannatascarico.Text
                .carico = 0
                .colli_carico = 0
                ' Incoming quantities are zeroed and the outgoing quantity and parcels are filled
                ' with the same confezionato split as in load mode.
                .scarico = CDbl(txtqtascarico.Text)
                If .confezionato = False Then
                    .colli_scarico = CDbl(txtcolliscarico.Text)
                    .scarico_imballi = 0
                Else
                    .colli_scarico = 0
                    .scarico_imballi = CDbl(txtcolliscarico.Text)
                End If

                .um = cmbumscarico.Text
                .annotazioni = txtnote.Text
                .autofattura = CHKAUTFT.Checked
                .emette_ricevuta = chkricvpag.Checked
                .fattura = chkfattura.Checked
            End With
            If nuovo_scarico = True Then
                If mng.inserimento_record(info_magazzino_scarico, Nothing) = True Then
                    MsgBox("Inserimento avvenuto con successo", MsgBoxStyle.Information, "DrateZo")
                    Dim mng_nomeclatore_magazzino As New manager_tabella_nomeclatore_magazzino(stringa_di_connesione)
                    If mng_nomeclatore_magazzino.aggiorna_numero_operazione(info_magazzino_scarico.fk_nomeclatore, info_magazzino_scarico.cod_operazione_causale) = False Then
                        MsgBox("Attenzione l'operazione è stata inserita" & vbNewLine & "ma il progressivo di operazione non è stato aggiornato" & vbNewLine & "controllare il contatore delle operazioni e contattare l'assistenza ", MsgBoxStyle.Exclamation, "DrateZo")
                    End If
                    mng_nomeclatore_magazzino = Nothing
                    azzera_campi()
                    azzera_variabili()
                    carica_magazzino_predefinito()
                    abilita_campi()
                    nuovo_carico = True
                    nuovo_scarico = True
                End If
            Else

                If mng.aggiornamento_record(info_magazzino_scarico, Nothing) = True Then
                    MsgBox("Aggiornamento avvenuto con successo", MsgBoxStyle.Information, "DrateZo")

                    azzera_campi()
                    azzera_variabili()
                    carica_magazzino_predefinito()
                    abilita_campi()
                    nuovo_carico = True
                    nuovo_scarico = True
                End If
            End If
        End If
        ' Transfer mode builds two linked records from one form: the outgoing record is numbered
        ' first and the incoming record reuses its operation numbers. Both recipient-lot prompts
        ' run before any other check.
        If info_nomeclatore.carico = True And info_nomeclatore.scarico = True Then
            If iaz.lavora_lotti_recipiente = True And info_magazzino_carico.fk_recipiente <> 0 And info_magazzino_carico.lottorecipiente = "" Then
                Dim risposta As Integer = MsgBox("Attenzione non hai assegnato il lotto al recipiente.Vuoi proseguire?", MsgBoxStyle.YesNo, "DrateZo")
                If risposta = vbNo Then
                    Exit Sub
                End If
            End If
            If iaz.lavora_lotti_recipiente = True And info_magazzino_scarico.fk_recipiente <> 0 And info_magazzino_scarico.lottorecipiente = "" Then
                Dim risposta As Integer = MsgBox("Attenzione non hai assegnato il lotto al recipiente.Vuoi proseguire?", MsgBoxStyle.YesNo, "DrateZo")
                If risposta = vbNo Then
                    Exit Sub
                End If
            End If
            If info_magazzino_scarico.fk_magazzino = 0 Then
                MsgBox("Specificare il magazzino", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub
            End If
            If Not IsNumeric(txtqtascarico.Text) Then
                txtqtascarico.Text = 0
            End If
            ' The incoming quantity defaults to the outgoing one when it is missing or zero.
            ' Example: outgoing 50 with incoming left blank saves 50 on both sides.
            If Not IsNumeric(txtqtacarico.Text) Then
                txtqtacarico.Text = txtqtascarico.Text
            End If
            If txtqtacarico.Text = 0 Then
                txtqtacarico.Text = txtqtascarico.Text
            End If
            ' Both articles are required here regardless of packaging, unlike the single-record
            ' modes.
            If info_magazzino_carico.fk_articolo = 0 Then
                MsgBox("Specificare un' articolo", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub
            End If
            If info_magazzino_scarico.fk_articolo = 0 Then
                MsgBox("Specificare un' articolo", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub
            End If
            With info_magazzino_scarico
                If nuovo_scarico = True Then
                    .anno = My.Settings.anno_esercizio_incorso
                    .id_magazzino = mng.contatore_record(My.Settings.anno_esercizio_incorso)
                    ' The article's sian flag decides the SIAN number as in the other modes, but
                    ' here it does not depend on fkimballo.
                    Dim info_articolo As New tabella_articoli, info_manager_articoli As New manager_tabella_articoli(stringa_di_connesione)
                    info_articolo.id_prodotto = .fk_articolo
                    info_articolo = info_manager_articoli.dettagli_record(info_articolo)
                    If info_articolo.sian = True And info_nomeclatore.codice_sian <> "" Then
                        .numero_operazioni_sian = mng.contatore_numero_operazione_sian(CDate(txtdtop.Text), .fk_magazzino)
                    Else
                        .numero_operazioni_sian = 0
                    End If
                    .numero_operazione = mng.contatore_numero_operazione(My.Settings.anno_esercizio_incorso)
                End If
                .prezzo_netto = Convert.ToDouble(txtprezzo.Text)
                .prezzo_ivato = chkivt.Checked
                .pagato = chkpg.Checked
                .fatturato = chkft.Checked

                .codice_lotto = ""

                .data_operazione = CDate(txtdtop.Text & " " & txtorario.Text)

                ' Transfers store no document date or number, even if the document boxes were
                ' filled and checked above.
                .data_documento = Nothing


                .numero_documento = ""
                .cod_operazione_causale = CInt(txtnopcaus.Text)
                .annata = txtannatascarico.Text
                .carico = 0
                .scarico = CDbl(txtqtascarico.Text)
                If .confezionato = False Then
                    .colli_scarico = CDbl(txtcolliscarico.Text)
                    .scarico_imballi = 0
                Else
                    .colli_scarico = 0
                    .scarico_imballi = CDbl(txtcolliscarico.Text)
                End If

                .um = cmbumscarico.Text
                .annotazioni = txtnote.Text
            End With

            ' The incoming warehouse is checked only after the outgoing record has been filled,
            ' but still before anything is written, so stopping here loses nothing.
            If info_magazzino_carico.fk_magazzino = 0 Then
                MsgBox("Specificare il magazzino", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub
            End If
            If Not IsNumeric(txtqtacarico.Text) Then
                txtqtacarico.Text = 0
            End If

            With info_magazzino_carico
                If nuovo_carico = True Then
                    .anno = My.Settings.anno_esercizio_incorso
                    .id_magazzino = mng.contatore_record(My.Settings.anno_esercizio_incorso)
                    ' The causal code and operation number are copied from the outgoing record, so
                    ' both rows of a transfer share one operation number and, for sian articles,
                    ' one SIAN number. The causal code is set again from txtnopcaus just below,
                    ' giving the same value.
                    .cod_operazione_causale = info_magazzino_scarico.cod_operazione_causale
                    Dim info_articolo As New tabella_articoli, info_manager_articoli As New manager_tabella_articoli(stringa_di_connesione)
                    info_articolo.id_prodotto = .fk_articolo
                    info_articolo = info_manager_articoli.dettagli_record(info_articolo)
                    ' The incoming SIAN number is copied from the outgoing one; the SIAN counter
                    ' is read only once per transfer.
                    If info_articolo.sian = True And info_nomeclatore.codice_sian <> "" Then
                        .numero_operazioni_sian = info_magazzino_scarico.numero_operazioni_sian
                    Else
                        .numero_operazioni_sian = 0
                    End If
                    .numero_operazione = info_magazzino_scarico.numero_operazione
                    If info_nomeclatore.genera_lotto_di_entrata = True Then
                        .lotto_carico = .id_magazzino & .anno
                    End If
                End If
                .codice_lotto = "" ''inserisco a vuoto
                .data_operazione = CDate(txtdtop.Text & " " & txtorario.Text)
                .data_documento = Nothing
                .numero_documento = ""
                .cod_operazione_causale = CInt(txtnopcaus.Text)
                .annata = txtannatacarico.Text
                .carico = CDbl(txtqtacarico.Text)
                If .confezionato = False Then
                    .colli_carico = CDbl(txtcollicarico.Text)
                    .carico_imballi = 0
                Else
                    .colli_carico = 0
                    .carico_imballi = CDbl(txtcollicarico.Text)
                End If

                .scarico = 0
                .um = cmbumcarico.Text
                .annotazioni = txtnote.Text
                .prezzo_netto = CDbl(txtprezzo.Text)
                .prezzo_ivato = chkivt.Checked
                .pagato = chkpg.Checked
                .fatturato = chkft.Checked
            End With
            ' Each record is told where the goods went. In packaging mode the outgoing record gets
            ' the incoming packaging lot, and the incoming record gets the outgoing recipient and
            ' lot. Otherwise recipient and lot are cross-assigned in both directions.
            If info_nomeclatore.confezionamento = True Then
                info_magazzino_scarico.fk_lotto_confezionamento_destinazione = info_magazzino_carico.fk_lotto_confezionato
                info_magazzino_carico.fk_rec_destinazione = info_magazzino_scarico.fk_recipiente
                info_magazzino_carico.fk_lotto_confezionamento_destinazione = info_magazzino_scarico.fk_lotto_confezionato
            Else
                info_magazzino_scarico.fk_rec_destinazione = info_magazzino_carico.fk_recipiente
                info_magazzino_carico.fk_rec_destinazione = info_magazzino_scarico.fk_recipiente

                info_magazzino_scarico.fk_lotto_confezionamento_destinazione = info_magazzino_carico.fk_lotto_confezionato
                info_magazzino_carico.fk_lotto_confezionamento_destinazione = info_magazzino_scarico.fk_lotto_confezionato
            End If
            ' Only when both records are new is the pair inserted, each pointing through
            ' id_operazione_precedente to the other's id; any other combination of the flags goes
            ' to the update.
            If nuovo_scarico = True And nuovo_carico = True Then
                info_magazzino_scarico.id_operazione_precedente = info_magazzino_carico.id_magazzino
                info_magazzino_carico.id_operazione_precedente = info_magazzino_scarico.id_magazzino
                If mng.inserimento_record(info_magazzino_scarico, info_magazzino_carico) = True Then
                    MsgBox("Inserimento avvenuto con successo", MsgBoxStyle.Information, "DrateZo")
                    Dim mng_nomeclatore_magazzino As New manager_tabella_nomeclatore_magazzino(stringa_di_connesione)
                    ' The progressive is advanced once per transfer, keyed on the outgoing
                    ' record's nomenclator and causal code.
                    If mng_nomeclatore_magazzino.aggiorna_numero_operazione(info_magazzino_scarico.fk_nomeclatore, info_magazzino_scarico.cod_operazione_causale) = False Then
                        MsgBox("Attenzione l'operazione è stata inserita" & vbNewLine & "ma il progressivo di operazione non è stato aggiornato" & vbNewLine & "controllare il contatore delle operazioni e contattare l'assistenza ", MsgBoxStyle.Exclamation, "DrateZo")
                    End If
                    mng_nomeclatore_magazzino = Nothing
                    ' With chkaggimb ticked the form keeps its values and both flags turn False,
                    ' so the next save updates this same pair instead of inserting a new one.
                    If chkaggimb.Checked = False Then
                        azzera_campi()
                        azzera_variabili()
                        carica_magazzino_predefinito()
                        abilita_campi()
                        nuovo_carico = True
                        nuovo_scarico = True
                    Else
                        nuovo_carico = False
                        nuovo_scarico = False
                    End If

                End If
            Else
                ' The update writes both records in the same outgoing-then-incoming order and, as
                ' in the other modes, resets the form only when it succeeds.
                If mng.aggiornamento_record(info_magazzino_scarico, info_magazzino_carico) = True Then

                    MsgBox("Aggiornamento avvenuto con successo", MsgBoxStyle.Information, "DrateZo")

                    azzera_campi()
                    azzera_variabili()
                    carica_magazzino_predefinito()
                    abilita_campi()
                    nuovo_carico = True
                    nuovo_scarico = True
                End If
            End If
        End If
    End Sub


End Class
