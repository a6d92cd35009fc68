Imports ixtelio
Partial Public Class view_molitura_olive
    Inherits Form

    ''' <summary>
    ''' Save handler for the milling form. It runs the shared checks first, then branches on
    ''' idnomeclatore. The -8 branch uses inserimento_molitura and aggiorna_molitura. The -30 branch
    ''' uses the conto_terzi calls with the extra infscarolio record. The -31 branch uses the
    ''' presa_incarico calls. The flag nuovo chooses between insert and edit. Any other
    ''' idnomeclatore value passes every check and the confirmation, then saves nothing and shows no
    ''' message. Every failed check shows a message box and returns before any record is written.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ' Validate runs validation on the control that last had focus, so its pending text is
        ' committed before any box is read.
        Me.Validate()
        ' A non-numeric yield becomes 0, so it gets the same message as an explicit zero instead
        ' of making CDbl throw.
        If IsNumeric(txtresa.Text) = False Then
            ' The box itself is rewritten, so after the message the user sees 0 in place of the
            ' text that could not be read, and the next click starts from that 0.
            txtresa.Text = 0
        End If
        ' Only an exact zero is refused. A negative yield such as -3 is not equal to 0, so it
        ' moves on to the date check.
        If CDbl(txtresa.Text) = 0 Then
            ' This message appears both for a typed 0 and for text that was replaced by 0 just
            ' above, so the user cannot tell the two cases apart.
            MsgBox("Specificare una resa", MsgBoxStyle.Exclamation, "MellaDex")
            ' Leaving here touches nothing else. The date, the quantity boxes and the form-level
            ' records are all still as the user left them.
            Exit Sub
        End If
        ' Date and time are joined as text and checked with IsDate, which reads them with the
        ' current culture. The same joined text is later converted to Date for every record, so it
        ' has to pass here first.
        Dim data_selezionata As String = txtdtop.Text & " " & txtora.Text
        ' IsDate judges only the joined text. Nothing here compares the date with the financial
        ' year in My.Settings, although that year later supplies anno and the id counter for every
        ' new record.
        If Not IsDate(data_selezionata) Then
            ' Until this point nothing has been converted to Date, so a bad date is always
            ' reported by this message rather than by an exception.
            MsgBox("Specificare una data corretta", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
        ' For -31 the container link is checked against the date, the subject in txtidanaga and
        ' infcarolio.fk_recipiente. This runs before the confirmation, so a wrong container is
        ' reported without asking first. dt_verifica is built from the same text that IsDate has
        ' just accepted.
        If idnomeclatore = -31 Then
            ' This manager exists only inside the -31 check. The save paths below create their own
            ' instances, so no state from this one carries over.
            Dim gestione_recipienti As New ixtelio.manager_tabella_movimenti_magazzino(stringa_di_connesione)
            Dim dt_verifica As Date = txtdtop.Text & " " & txtora.Text
            ' The subject and the container are passed as they stand. The -31 branch has not yet
            ' checked that either is set, so an empty subject or a container of 0 still reaches
            ' recipiente_associato, and its result alone decides whether the save goes on.
            If gestione_recipienti.recipiente_associato(dt_verifica, txtidanaga.Text, infcarolio.fk_recipiente) = False Then
                ' A wrong container stops the save before the confirmation question. None of the
                ' quantity boxes below have been set to 0 yet at that point.
                MsgBox("Attenzione stai caricando in un recipiente errato", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub
            End If
        End If
        Dim risp As Integer
        ' MsgBox returns a MsgBoxResult. Holding it in an Integer works because the enumeration
        ' converts to its numeric value, and vbNo is compared against that value.
        risp = MsgBox("Sei sicuro di voler procedere?", MsgBoxStyle.YesNo, "DrateZo")
        ' Any answer other than No goes on.
        ' The checks below run after this question, so a user can confirm and still be stopped by
        ' one of them.
        If risp = vbNo Then
            ' Answering No leaves the form as it was, apart from a yield box that may already have
            ' been set to 0 above.
            Exit Sub
        End If
        If IsNumeric(txtqtaolive.Text) = False Then
            txtqtaolive.Text = 0
        End If
        If IsNumeric(txtqtaolio.Text) = False Then
            txtqtaolio.Text = 0
        End If
        If IsNumeric(txtqtasansa.Text) = False Then
            txtqtasansa.Text = 0
        End If
        If IsNumeric(txtqtaacqua.Text) = False Then
            txtqtaacqua.Text = 0
        End If
        ' The cost box is read only in the -30 and -31 branches, where it becomes prezzo_netto.
        ' The -8 branch stores no cost at all.
        If IsNumeric(txtcostomolitura.Text) = False Then
            txtcostomolitura.Text = 0
        End If
        ' Both quantities are read once for the comparison below. Later code converts the same
        ' boxes again where it needs them, and nothing changes their text in between, so the
        ' values match.
        Dim quantita_olio As Double = Convert.ToDouble(txtqtaolio.Text)
        Dim quantita_olive As Double = Convert.ToDouble(txtqtaolive.Text)
        ' Oil may equal the olives but not exceed them. This check runs before the zero checks, so
        ' olives 0 with oil 0 passes here and is stopped by the olive check below.
        If quantita_olio > quantita_olive Then
            ' With 1000 olives and 1000 oil the comparison is false and the save goes on. With
            ' 1000 olives and 1000.5 oil this message appears.
            MsgBox("Attenzione la quantità di olio non può essere superiore alla quantità delle olive", MsgBoxStyle.Critical, "DrateZo")
            Exit Sub
        End If
        ' info_magazzino is a form-level record, and an id_magazzino of 0 is treated as no
        ' warehouse chosen. The same id later becomes fk_magazzino on every new record and is
        ' passed to the SIAN counter, so it must be set before any branch runs.
        If info_magazzino.id_magazzino = 0 Then
            ' Each check from here on shows its own message and stops. The user therefore meets
            ' them one at a time, in this order: warehouse, olives, oil, olive article, oil
            ' article.
            MsgBox("Specificare il tipo di magazzino su cui eseguire la molitura", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
        'spunta 23-03-2018 imponiamo all utente di inserire un quantitativo di molitura maggiore di zero
        If Convert.ToDouble(txtqtaolive.Text) = 0 Then
            MsgBox("Specificare una quantità di olive superiore a zero", MsgBoxStyle.Exclamation, "DrateZo")
            ' Unlike the earlier checks, these two move the focus to the box at fault, so the user
            ' can retype the quantity at once.
            txtqtaolive.Focus()
            Exit Sub
        End If
        ' An oil quantity of 0 is refused even though it would pass the comparison with the
        ' olives, so every saved milling has some oil.
        If Convert.ToDouble(txtqtaolio.Text) = 0 Then
            MsgBox("Specificare una quantità di olio superiore a zero", MsgBoxStyle.Exclamation, "DrateZo")
            txtqtaolio.Focus()
            Exit Sub
        End If
        ' infscarolive.fk_articolo is the olive article set on the form before this click. In the
        ' new paths it is the key of the article lookup that fills the olive record, so it must be
        ' non-zero first.
        If infscarolive.fk_articolo = 0 Then
            MsgBox("Specificare il tipo di olive da scaricare", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
        ' infcarolio.fk_articolo is the oil article. It keys the oil record's lookup, and the grid
        ' rows copy it as fkarticolo_molitura. In the -30 branch it also keys the lookup for
        ' infscarolio.
        If infcarolio.fk_articolo = 0 Then
            MsgBox("Specificare il tipo di olio da caricare", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
        ' Each case reads and rewrites the form-level records infscarolive, infcarolio,
        ' infcarsansa and infcaracqua, and -30 also uses infscarolio. A case can set the sansa and
        ' water fields to Nothing, and they stay Nothing on the form after this handler returns.
        Select Case idnomeclatore
            Case -8

                ' In the -8 branch a container is required before anything else.
                If infcarolio.fk_recipiente = 0 Then
                    ' This refusal comes after the general confirmation, so the user answers Yes
                    ' and is then told the container is missing.
                    MsgBox("Specificare il recipiente su cui caricare l'olio", MsgBoxStyle.Exclamation, "DrateZo")
                    Exit Sub
                Else
                    ' Company settings are read from the azienda record with id 1.
                    Dim infazienda2 As New ixtelio.tabella_azienda
                    infazienda2.id_azienda = 1
                    Dim gestione_azienda2 As New ixtelio.manager_tabella_azienda(stringa_di_connesione)
                    ' dettagli_record returns the filled company record, which replaces the one
                    ' that held only the id. The branch reads just lavora_lotti_recipiente and
                    ' disattiva_controllo_giacenze from it.
                    infazienda2 = gestione_azienda2.dettagli_record(infazienda2)
                    ' The question is asked only when the company works with container lots, a
                    ' container is set and its lot text is empty. Answering No stops the save;
                    ' Yes goes on without a lot.
                    If infazienda2.lavora_lotti_recipiente = True And infcarolio.fk_recipiente <> 0 And infcarolio.lottorecipiente = "" Then
                        Dim dialog As Integer
                        ' This second question follows the general confirmation, so in the -8
                        ' branch the user may be asked twice before anything is saved.
                        dialog = MsgBox("Attenzione non hai assegnato il lotto al recipiente.Vuoi proseguire?", MsgBoxStyle.YesNo, "DrateZo")
                        If dialog = vbNo Then Exit Sub
                    End If
                    ' The company's stock-check setting is copied onto infcarolio only, and it
                    ' reaches the insert or update with that record.
                    infcarolio.disattiva_controllo_giacenza_articoli = infazienda2.disattiva_controllo_giacenze
                    ' Once the company record is dropped, the flag copied onto infcarolio is the
                    ' only company setting left for the rest of the save.
                    infazienda2 = Nothing
                End If


                ' With nuovo False, the records already loaded on the form keep their ids and are
                ' only partly rewritten. With True, they receive fresh ids and a SIAN number, and
                ' counter updates follow a successful insert.
                If nuovo = True Then
                    Dim qtaolio, dispprec, dispattuale As Double
                    qtaolio = Convert.ToDouble(txtqtaolio.Text)
                    dispprec = Convert.ToDouble(txtdisprec.Text)
                    ' Space left in the tank after this load. With txtdisprec 1000 and 1200 of
                    ' oil, dispattuale is -200 and the save stops below. Filling the tank exactly,
                    ' leaving 0, is allowed.
                    dispattuale = dispprec - qtaolio
                    ' portata_turno starts as the quantity already milled on the chosen day and
                    ' then grows by this entry's olives.
                    Dim portata_turno As Double
                    '*****set paramentri verifica turno *********************
                    Dim lv_lavorazione As New ixtelio.manager_tabella_linea_lavorazione(stringa_di_connesione)
                    ' dal and al span the whole day of txtdtop, from 00:00:00 to 23:59:59, so the
                    ' time in txtora plays no part in the daily sum.
                    Dim dal As Date = txtdtop.Text & " " & "00:00:00"
                    Dim al As Date = txtdtop.Text & " " & "23:59:59"
                    ' Only the two bounds of the day are passed to the query. No line id or
                    ' warehouse id is given to it.
                    portata_turno = lv_lavorazione.qtamolita_molita_per_giorno(dal, al)
                    lv_lavorazione = Nothing
                    portata_turno += Convert.ToDouble(txtqtaolive.Text)
                    ' Daily ceiling: everything already milled on that calendar day plus the
                    ' olives in this entry must not exceed qtamaxmol. With 4000 already milled,
                    ' 1500 entered and qtamaxmol 5000, the total of 5500 is refused. A total of
                    ' exactly 5000 is accepted. Edits never reach this check, because it sits only
                    ' in the nuovo path.
                    If portata_turno > qtamaxmol Then
                        MsgBox("Attenzione hai superato il plafon massimo di molitura", MsgBoxStyle.Exclamation, "DrateZo")
                        Exit Sub
                    End If
                    ' The daily check runs before this one, so when both limits are broken only
                    ' the daily-limit message is shown.
                    If dispattuale < 0 Then
                        ' dispattuale is not stored on any record. It only decides this refusal.
                        MsgBox("Attenzione superata la capacità del serbatoio ", MsgBoxStyle.Exclamation, "DrateZo")
                        Exit Sub
                    End If
                    ' This one manager instance supplies every id and the SIAN number for the
                    ' save, and it also performs the final insert.
                    Dim gestione_molitura As New ixtelio.manager_tabella_movimenti_magazzino(stringa_di_connesione)

                    Dim scognome As Boolean = False
                    Dim cognome As Boolean = False
                    Dim sruolo As Boolean = True
                    Dim ruolo As Boolean = True


                    ' Fields not set in this block keep whatever the form has already put into
                    ' infscarolive.
                    With infscarolive
                        ' Here idnomeclatore is -8, so the olive record is stored under the same
                        ' code as the oil record. The -30 and -31 branches use -29 for the olive
                        ' record instead.
                        .fk_nomeclatore = idnomeclatore
                        ' anno and the id counter both use My.Settings.anno_esercizio_incorso, so
                        ' each record's id is counted within the year stored beside it.
                        .anno = My.Settings.anno_esercizio_incorso
                        ' Each record takes its own id_magazzino from contatore_record for the
                        ' financial year held in My.Settings. The order of these calls decides
                        ' which record receives which id.
                        .id_magazzino = gestione_molitura.contatore_record(My.Settings.anno_esercizio_incorso)
                        ' Both the code and the number come from the form text as typed. Nothing
                        ' here asks the counters for them, and the code is fed back to the
                        ' counters only after a successful insert.
                        .cod_operazione_causale = txtnum.Text
                        .numero_operazione = txtnmanno.Text
                        Dim num_op As Integer = .numero_operazione
                        .fk_magazzino = info_magazzino.id_magazzino
                        ' The SIAN operation number is computed once, from the date and the
                        ' warehouse, for infscarolive. The oil record reuses it, and the sansa and
                        ' acqua loads get 0.
                        .numero_operazioni_sian = gestione_molitura.contatore_numero_operazione_sian(txtdtop.Text, info_magazzino.id_magazzino)
                        ' data_operazione receives the joined text through implicit conversion.
                        ' Every record of this save uses the same expression, so all of them carry
                        ' the same date and time.
                        .data_operazione = txtdtop.Text & " " & txtora.Text
                        ' Each record builds its own article record and manager, so every lookup
                        ' in a save is a separate call with nothing shared between them.
                        Dim inf_prodotti_listino As New tabella_articoli
                        Dim gestione_prodotti_listino As New manager_tabella_articoli(stringa_di_connesione)
                        ' The article is looked up by the fk_articolo chosen on the form.
                        ' fk_articolo and all the SIAN and classification fields are then
                        ' overwritten from the article record, so what is saved follows the
                        ' article table rather than the form.
                        inf_prodotti_listino.id_prodotto = .fk_articolo
                        inf_prodotti_listino = gestione_prodotti_listino.dettagli_record(inf_prodotti_listino)
                        ' fk_articolo is written back with the id returned by the lookup, so the
                        ' saved id is whatever dettagli_record reports.
                        .fk_articolo = inf_prodotti_listino.id_prodotto
                        ' The same thirteen article fields are copied in every lookup block of
                        ' this handler, so a change to that list has to be repeated in each block.
                        .descrizione_articolo = inf_prodotti_listino.descrizione
                        .um = inf_prodotti_listino.descrizione_um
                        .fk_categoria_sian = inf_prodotti_listino.fk_categoria_sian
                        .fk_origine_sian = inf_prodotti_listino.fk_origine_sian
                        .descrizione_origine_specifica_sian = inf_prodotti_listino.descrizione_origine_specifica_sian
                        .prima_spremitura = inf_prodotti_listino.prima_spremitura
                        .estratto_freddo = inf_prodotti_listino.estratto_a_freddo
                        .biologico = inf_prodotti_listino.biologico
                        .fk_cultivar = inf_prodotti_listino.fk_cultivar
                        ' conto_terzi comes from the article record, not from idnomeclatore, so
                        ' even in the -8 branch it follows the article table.
                        .conto_terzi = inf_prodotti_listino.conto_terzi
                        .in_conversione = inf_prodotti_listino.in_conversione
                        .fk_registro = inf_prodotti_listino.fkregistro
                        ' The olive record holds the olive quantity as scarico. The oil record
                        ' below holds the oil quantity as carico.
                        .scarico = Convert.ToDouble(txtqtaolive.Text)
                        ' The three yields are stored on both the olive and the oil record.
                        ' txtresaacqua and txtresasansa are not set to 0 above, so they must hold
                        ' numeric text here.
                        .resa_olio = Convert.ToDouble(txtresa.Text)
                        .resa_acqua = Convert.ToDouble(txtresaacqua.Text)
                        .resa_sansa = Convert.ToDouble(txtresasansa.Text)
                        ' idlinea is a form-level value. It is written to every record and ticked
                        ' grid row of a new milling, so one line applies to the whole operation.
                        .fk_linea_lavorazione = idlinea
                        ' The olive record gets its annata from txtannatacar in this branch. In
                        ' the -30 and -31 new paths the olive record is given no annata.
                        .annata = txtannatacar.Text
                    End With
                    With infcarolio
                        .fk_nomeclatore = idnomeclatore
                        .anno = My.Settings.anno_esercizio_incorso
                        ' This call follows the one for infscarolive, so the oil record always
                        ' receives the second id handed out in this save.
                        .id_magazzino = gestione_molitura.contatore_record(My.Settings.anno_esercizio_incorso)
                        ' The oil record shares the operation number and code of infscarolive, so
                        ' both are stored under one operation.
                        .numero_operazione = infscarolive.numero_operazione
                        .cod_operazione_causale = infscarolive.cod_operazione_causale
                        ' The & operator joins text, it does not add: id_magazzino 125 with anno 7
                        ' gives the trace "1257". The trace is copied to infscarolive, the side
                        ' loads and every ticked grid row. So it must be built after id_magazzino
                        ' comes from contatore_record and before any of those copies.
                        .id_traccia_molitura = .id_magazzino & .anno
                        infscarolive.id_traccia_molitura = infcarolio.id_traccia_molitura
                        .fk_magazzino = info_magazzino.id_magazzino
                        .numero_operazioni_sian = infscarolive.numero_operazioni_sian
                        .data_operazione = txtdtop.Text & " " & txtora.Text
                        Dim inf_prodotti_listino As New tabella_articoli
                        Dim gestione_prodotti_listino As New manager_tabella_articoli(stringa_di_connesione)
                        ' The container and stock flag already on infcarolio are left alone by
                        ' this block. The lookup only refreshes its article fields.
                        inf_prodotti_listino.id_prodotto = .fk_articolo
                        inf_prodotti_listino = gestione_prodotti_listino.dettagli_record(inf_prodotti_listino)
                        .fk_articolo = inf_prodotti_listino.id_prodotto
                        .descrizione_articolo = inf_prodotti_listino.descrizione
                        .um = inf_prodotti_listino.descrizione_um
                        .fk_categoria_sian = inf_prodotti_listino.fk_categoria_sian
                        .fk_origine_sian = inf_prodotti_listino.fk_origine_sian
                        .descrizione_origine_specifica_sian = inf_prodotti_listino.descrizione_origine_specifica_sian
                        .prima_spremitura = inf_prodotti_listino.prima_spremitura
                        .estratto_freddo = inf_prodotti_listino.estratto_a_freddo
                        .biologico = inf_prodotti_listino.biologico
                        .fk_cultivar = inf_prodotti_listino.fk_cultivar
                        .conto_terzi = inf_prodotti_listino.conto_terzi
                        .in_conversione = inf_prodotti_listino.in_conversione
                        .fk_registro = inf_prodotti_listino.fkregistro
                        ' carico holds the oil quantity, which the earlier checks kept above zero
                        ' and no greater than the olives.
                        .carico = Convert.ToDouble(txtqtaolio.Text)
                        .resa_olio = Convert.ToDouble(txtresa.Text)
                        .resa_acqua = Convert.ToDouble(txtresaacqua.Text)
                        .resa_sansa = Convert.ToDouble(txtresasansa.Text)
                        .fk_linea_lavorazione = idlinea
                        ' The oil record's annata is later copied to each ticked grid row as
                        ' annata_molitura.
                        .annata = txtannatacar.Text
                    End With
                    ' The two records point at each other through id_operazione_precedente. Both
                    ' id_magazzino values must already be assigned. Moving these two lines above
                    ' either With block would store an unassigned id.
                    infscarolive.id_operazione_precedente = infcarolio.id_magazzino
                    infcarolio.id_operazione_precedente = infscarolive.id_magazzino
                    ' infcarsansa is filled only when it has an article and a quantity above zero;
                    ' otherwise it becomes Nothing. The insert call and the counter update both
                    ' read Nothing as "no sansa load". The load is tagged -16 whatever
                    ' idnomeclatore is.
                    If infcarsansa.fk_articolo > 0 And Convert.ToDouble(txtqtasansa.Text) > 0 Then
                        With infcarsansa
                            .fk_nomeclatore = -16
                            .anno = My.Settings.anno_esercizio_incorso
                            ' The sansa load draws the next id after the oil record, and the water
                            ' load the one after that. Ids are therefore handed out in the order
                            ' olive, oil, sansa, water, skipping any load that is left out.
                            .id_magazzino = gestione_molitura.contatore_record(My.Settings.anno_esercizio_incorso)
                            .numero_operazione = infscarolive.numero_operazione
                            .cod_operazione_causale = infscarolive.cod_operazione_causale
                            .fk_magazzino = info_magazzino.id_magazzino
                            .numero_operazioni_sian = 0
                            .data_operazione = txtdtop.Text & " " & txtora.Text
                            Dim inf_prodotti_listino As New tabella_articoli
                            Dim gestione_prodotti_listino As New manager_tabella_articoli(stringa_di_connesione)
                            inf_prodotti_listino.id_prodotto = .fk_articolo
                            inf_prodotti_listino = gestione_prodotti_listino.dettagli_record(inf_prodotti_listino)
                            .fk_articolo = inf_prodotti_listino.id_prodotto
                            .descrizione_articolo = inf_prodotti_listino.descrizione
                            .um = inf_prodotti_listino.descrizione_um
                            .fk_categoria_sian = inf_prodotti_listino.fk_categoria_sian
                            .fk_origine_sian = inf_prodotti_listino.fk_origine_sian
                            .descrizione_origine_specifica_sian = inf_prodotti_listino.descrizione_origine_specifica_sian
                            .prima_spremitura = inf_prodotti_listino.prima_spremitura
                            .estratto_freddo = inf_prodotti_listino.estratto_a_freddo
                            .biologico = inf_prodotti_listino.biologico
                            .fk_cultivar = inf_prodotti_listino.fk_cultivar
                            .conto_terzi = inf_prodotti_listino.conto_terzi
                            .in_conversione = inf_prodotti_listino.in_conversione
                            .fk_registro = inf_prodotti_listino.fkregistro
                            ' The sansa quantity is stored as carico only. No yields and no annata
                            ' are set on the sansa load.
                            .carico = Convert.ToDouble(txtqtasansa.Text)
                            ' The sansa load shares the oil record's trace, which ties it to the
                            ' same milling. It receives no id_operazione_precedente link.
                            .id_traccia_molitura = infcarolio.id_traccia_molitura
                            .fk_linea_lavorazione = idlinea

                        End With
                    Else
                        ' From here on the form field no longer holds the sansa article chosen on
                        ' the form, and the insert receives Nothing for it.
                        infcarsansa = Nothing
                    End If
                    ' infcaracqua may already be Nothing. A present record with an article and a
                    ' positive quantity is filled and tagged -17; otherwise it is cleared to
                    ' Nothing.
                    If IsNothing(infcaracqua) = False Then
                        If infcaracqua.fk_articolo > 0 And Convert.ToDouble(txtqtaacqua.Text) > 0 Then
                            With infcaracqua
                                .fk_nomeclatore = -17
                                .anno = My.Settings.anno_esercizio_incorso
                                ' When present, the water load takes the id after sansa, or the id
                                ' after the oil record when sansa was left out.
                                .id_magazzino = gestione_molitura.contatore_record(My.Settings.anno_esercizio_incorso)
                                .numero_operazione = infscarolive.numero_operazione
                                .cod_operazione_causale = infscarolive.cod_operazione_causale
                                .fk_magazzino = info_magazzino.id_magazzino
                                .numero_operazioni_sian = 0
                                .data_operazione = txtdtop.Text & " " & txtora.Text
                                Dim inf_prodotti_listino As New tabella_articoli
                                Dim gestione_prodotti_listino As New manager_tabella_articoli(stringa_di_connesione)
                                inf_prodotti_listino.id_prodotto = .fk_articolo
                                inf_prodotti_listino = gestione_prodotti_listino.dettagli_record(inf_prodotti_listino)
                                .fk_articolo = inf_prodotti_listino.id_prodotto
                                .descrizione_articolo = inf_prodotti_listino.descrizione
                                .um = inf_prodotti_listino.descrizione_um
                                .fk_categoria_sian = inf_prodotti_listino.fk_categoria_sian
                                .fk_origine_sian = inf_prodotti_listino.fk_origine_sian
                                .descrizione_origine_specifica_sian = inf_prodotti_listino.descrizione_origine_specifica_sian
                                .prima_spremitura = inf_prodotti_listino.prima_spremitura
                                .estratto_freddo = inf_prodotti_listino.estratto_a_freddo
                                .biologico = inf_prodotti_listino.biologico
                                .fk_cultivar = inf_prodotti_listino.fk_cultivar
                                .conto_terzi = inf_prodotti_listino.conto_terzi
                                .in_conversione = inf_prodotti_listino.in_conversione
                                .fk_registro = inf_prodotti_listino.fkregistro
                                ' Like sansa, the water load gets a quantity and the trace but no
                                ' yields and no annata.
                                .carico = Convert.ToDouble(txtqtaacqua.Text)
                                .fk_linea_lavorazione = idlinea
                                .id_traccia_molitura = infcarolio.id_traccia_molitura

                            End With
                        Else
                            infcaracqua = Nothing
                        End If
                    End If
                    ' Grid rows with column 1 ticked are the olive loads used by this milling.
                    ' Column 0 holds their id, 12 their year, and 9, 10 and 11 the oil, sansa and
                    ' water quantities. Each row is marked molite and stamped with the container,
                    ' lot, trace, operation code, article and annata of infcarolio. So infcarolio
                    ' must be complete before this loop.
                    Dim mov As New List(Of tabella_movimenti_magazzino)
                    ' With no ticked rows the list stays empty and is still passed to the insert.
                    For i As Integer = 0 To dtgrid.RowCount - 1
                        ' The cell value is an Object compared with True through late binding, so
                        ' the column 1 cell must hold a value that compares with a Boolean.
                        If dtgrid.Item(1, i).Value = True Then

                            Dim riga As New tabella_movimenti_magazzino
                            With riga
                                ' The cell values are assigned by implicit conversion. Columns 0,
                                ' 12, 9, 10 and 11 must hold values that convert to the field
                                ' types, or the loop throws partway through, before any insert is
                                ' made.
                                .id_magazzino = dtgrid.Item(0, i).Value
                                .anno = dtgrid.Item(12, i).Value
                                .qta_olio = dtgrid.Item(9, i).Value
                                .qta_sansa = dtgrid.Item(10, i).Value
                                .qta_acqua = dtgrid.Item(11, i).Value
                                ' molite marks the source load as milled. Together with the trace
                                ' and the code, it links each ticked olive load to this milling.
                                .molite = True
                                .fkrecipiente_per_molitura = infcarolio.fk_recipiente
                                ' data_molitura uses the same date text as the new records, so the
                                ' rows and the milling share one timestamp.
                                .data_molitura = txtdtop.Text & " " & txtora.Text
                                .fk_linea_lavorazione = idlinea
                                .idlottorec = infcarolio.idlottorec
                                .id_traccia_molitura = infcarolio.id_traccia_molitura
                                ' riferimento_codice_molitura takes the oil record's code, which
                                ' equals the olive record's code, so either code identifies the
                                ' milling.
                                .riferimento_codice_molitura = infcarolio.cod_operazione_causale
                                .fkarticolo_molitura = infcarolio.fk_articolo
                                .annata_molitura = infcarolio.annata
                            End With
                            mov.Add(riga)
                            ' riga is set to Nothing only after it is added. The list keeps its
                            ' own reference, so the row stays in mov.
                            riga = Nothing
                        End If
                    Next
                    ' Counters advance only after the insert returns True, so a failed save uses
                    ' up no operation number. Every load type is updated with the
                    ' cod_operazione_causale of infcarolio under its own fk_nomeclatore. A sansa
                    ' or water load that is Nothing leaves its counter unchanged.
                    If gestione_molitura.inserimento_molitura(infscarolive, infcarolio, infcarsansa, infcaracqua, mov) = True Then
                        ' The counter manager is created only after the insert has succeeded, so a
                        ' failed insert opens no counter manager at all.
                        Dim gestione_contatori As New manager_tabella_nomeclatore_magazzino(stringa_di_connesione)
                        If IsNothing(infcarolio) = False Then
                            ' The oil load's fk_nomeclatore is idnomeclatore, which is -8 here, so
                            ' the counter kept under that code receives cod_operazione_causale.
                            gestione_contatori.aggiorna_numero_operazione(infcarolio.fk_nomeclatore, infcarolio.cod_operazione_causale)
                        End If
                        If IsNothing(infcarsansa) = False Then
                            ' The sansa counter, kept under -16, receives the oil record's code
                            ' rather than a code of its own, so every counter touched by one
                            ' milling gets the same value.
                            gestione_contatori.aggiorna_numero_operazione(infcarsansa.fk_nomeclatore, infcarolio.cod_operazione_causale)
                        End If
                        If IsNothing(infcaracqua) = False Then
                            gestione_contatori.aggiorna_numero_operazione(infcaracqua.fk_nomeclatore, infcarolio.cod_operazione_causale)
                        End If
                        gestione_contatori = Nothing
                        MsgBox("Molitura avvenuta con successo", MsgBoxStyle.Information, "DrateZo")
                        ' abilita_campi runs only after a successful insert. On failure the form
                        ' keeps its values and no message is shown here.
                        abilita_campi()

                    End If
                Else

                    ' Edit path: only yields, date, operation number and code are rewritten.
                    ' Articles, warehouse, SIAN number and ids keep the values loaded with the
                    ' existing milling, and no counter is advanced.
                    With infscarolive
                        .resa_olio = Convert.ToDouble(txtresa.Text)
                        .resa_acqua = Convert.ToDouble(txtresaacqua.Text)
                        .resa_sansa = Convert.ToDouble(txtresasansa.Text)
                        .data_operazione = txtdtop.Text & " " & txtora.Text
                        ' numero_operazione and cod_operazione_causale are read again from the
                        ' form, so an edit can change them on the saved records.
                        .numero_operazione = txtnmanno.Text
                        .cod_operazione_causale = txtnum.Text

                    End With
                    With infcarolio
                        .resa_olio = Convert.ToDouble(txtresa.Text)
                        .resa_acqua = Convert.ToDouble(txtresaacqua.Text)
                        .resa_sansa = Convert.ToDouble(txtresasansa.Text)
                        ' carico is the only quantity rewritten on the oil record. An edited oil
                        ' amount still had to pass the earlier rule that it may not exceed the
                        ' olives.
                        .carico = Convert.ToDouble(txtqtaolio.Text)
                        .data_operazione = txtdtop.Text & " " & txtora.Text
                        .numero_operazione = txtnmanno.Text
                        .cod_operazione_causale = txtnum.Text
                        ' Only the oil record takes the annata on edit. The olive record keeps the
                        ' annata it already holds.
                        .annata = txtannatacar.Text

                    End With
                    ' On edit the sansa load is kept whenever its quantity is positive, whatever
                    ' its article. A zero quantity sends Nothing to aggiorna_molitura. Its trace
                    ' and year are taken from infcarolio.
                    If CDbl(txtqtasansa.Text) > 0 Then
                        ' Only the tag, trace, year, date, numbers and quantity are set here. The
                        ' sansa article and id are left as infcarsansa already holds them.
                        With infcarsansa
                            .fk_nomeclatore = -16
                            .id_traccia_molitura = infcarolio.id_traccia_molitura
                            ' The year comes from infcarolio, not from My.Settings, so an edited
                            ' sansa load keeps the year of the milling it belongs to.
                            .anno = infcarolio.anno
                            .data_operazione = txtdtop.Text & " " & txtora.Text
                            .numero_operazione = txtnmanno.Text
                            .cod_operazione_causale = txtnum.Text
                            .carico = Convert.ToDouble(txtqtasansa.Text)

                        End With
                    Else
                        infcarsansa = Nothing
                    End If

                    ' On edit the water load is kept only when its quantity is positive and the
                    ' record already exists. A zero quantity sends Nothing.
                    If CDbl(txtqtaacqua.Text) > 0 Then
                        ' When the water quantity is positive but infcaracqua is Nothing, no water
                        ' record is built and Nothing goes to the update, just as with a zero
                        ' quantity.
                        If IsNothing(infcaracqua) = False Then

                            With infcaracqua
                                .fk_nomeclatore = -17
                                .id_traccia_molitura = infcarolio.id_traccia_molitura
                                .anno = infcarolio.anno
                                .data_operazione = txtdtop.Text & " " & txtora.Text
                                .numero_operazione = txtnmanno.Text
                                .cod_operazione_causale = txtnum.Text
                                .carico = Convert.ToDouble(txtacqua.Text)

                            End With
                        End If
                    Else
                        infcaracqua = Nothing
                    End If
                    ' On edit the grid rows carry only ids, quantities, date, article and annata.
                    ' molite, container, lot and trace are not set on them.
                    Dim mov As New List(Of tabella_movimenti_magazzino)
                    ' The rows are rebuilt from the grid as it stands now, so unticking a row
                    ' leaves it out of the list sent to aggiorna_molitura.
                    For i As Integer = 0 To dtgrid.RowCount - 1
                        If dtgrid.Item(1, i).Value = True Then

                            Dim riga As New tabella_movimenti_magazzino
                            With riga
                                ' Each row supplies its own year from column 12, so the list does
                                ' not assume every source load shares the milling's year.
                                .id_magazzino = dtgrid.Item(0, i).Value
                                .anno = dtgrid.Item(12, i).Value
                                .qta_olio = dtgrid.Item(9, i).Value
                                .qta_sansa = dtgrid.Item(10, i).Value
                                .qta_acqua = dtgrid.Item(11, i).Value
                                .data_molitura = txtdtop.Text & " " & txtora.Text
                                .fkarticolo_molitura = infcarolio.fk_articolo
                                .annata_molitura = infcarolio.annata

                            End With
                            mov.Add(riga)
                            riga = Nothing
                        End If
                    Next
                    ' In the edit path no save call is made before this one. All records and rows
                    ' are fully prepared first.
                    Dim gestione_molitura As New ixtelio.manager_tabella_movimenti_magazzino(stringa_di_connesione)
                    ' When this returns False, no message is shown and no reload happens, so the
                    ' form keeps the edited values.
                    If gestione_molitura.aggiorna_molitura(infscarolive, infcarolio, infcarsansa, infcaracqua, mov) = True Then
                        MsgBox("Molitura aggiornata con successo", MsgBoxStyle.Information, "DrateZo")
                        ' After a successful update, this triggers the Click handler of
                        ' ToolStripButton5.
                        ToolStripButton5.PerformClick()
                    End If
                End If
            ' The -30 case saves a milling for a subject. It writes the olive record under -29 and
            ' two oil records under idnomeclatore: infcarolio as the load and infscarolio as the
            ' unload.
            Case -30
                ' Here the company settings are read before the insert or edit split, so
                ' infcarolio carries the stock-check flag in both paths.
                Dim infazienda2 As New ixtelio.tabella_azienda
                infazienda2.id_azienda = 1
                Dim gestione_azienda2 As New ixtelio.manager_tabella_azienda(stringa_di_connesione)
                infazienda2 = gestione_azienda2.dettagli_record(infazienda2)
                infcarolio.disattiva_controllo_giacenza_articoli = infazienda2.disattiva_controllo_giacenze
                infazienda2 = Nothing
                ' Unlike -8 and -31, a new -30 milling requires no container before saving.
                If nuovo = True Then
                    ' A subject is required. txtidanaga must hold an integer, because
                    ' Convert.ToInt32 throws on other text.
                    If Convert.ToInt32(txtidanaga.Text) = 0 Then
                        MsgBox("Specificare il soggetto prima di eseguire la molitura", MsgBoxStyle.Exclamation, "DrateZo")
                        Exit Sub
                    End If
                    Dim qtaolio, dispprec, dispattuale As Double
                    qtaolio = Convert.ToDouble(txtqtaolio.Text)
                    dispprec = Convert.ToDouble(txtdisprec.Text)
                    dispattuale = dispprec - qtaolio
                    Dim portata_turno As Double
                    '*****set paramentri verifica turno *********************
                    Dim lv_lavorazione As New ixtelio.manager_tabella_linea_lavorazione(stringa_di_connesione)
                    Dim dal As Date = txtdtop.Text & " " & "00:00:00"
                    Dim al As Date = txtdtop.Text & " " & "23:59:59"
                    ' As in -8, the day's total plus this entry's olives must stay within
                    ' qtamaxmol, and only new millings are measured against it.
                    portata_turno = lv_lavorazione.qtamolita_molita_per_giorno(dal, al)
                    lv_lavorazione = Nothing
                    portata_turno += Convert.ToDouble(txtqtaolive.Text)
                    If portata_turno > qtamaxmol Then
                        MsgBox("Attenzione hai superato il plafon massimo di molitura", MsgBoxStyle.Exclamation, "DrateZo")
                        Exit Sub
                    End If
                    Dim gestione_molitura As New ixtelio.manager_tabella_movimenti_magazzino(stringa_di_connesione)

                    Dim scognome As Boolean = False
                    Dim cognome As Boolean = False
                    Dim sruolo As Boolean = True
                    Dim ruolo As Boolean = True


                    With infscarolive
                        ' The subject id is assigned from text by implicit conversion. The
                        ' Convert.ToInt32 check above has already shown it is a non-zero integer.
                        .fk_anagrafica = txtidanaga.Text
                        ' In this branch the olive record is always stored under -29. infcarolio
                        ' and infscarolio take idnomeclatore.
                        .fk_nomeclatore = -29
                        .anno = My.Settings.anno_esercizio_incorso
                        ' infscarolive takes the first id, infscarolio the second and infcarolio
                        ' the third. The sansa and water loads follow, when they are kept.
                        .id_magazzino = gestione_molitura.contatore_record(My.Settings.anno_esercizio_incorso)
                        .cod_operazione_causale = txtnum.Text
                        .numero_operazione = txtnmanno.Text
                        Dim num_op As Integer = .numero_operazione
                        .fk_magazzino = info_magazzino.id_magazzino
                        ' The SIAN number is computed once, here, and copied to infscarolio and
                        ' infcarolio. The sansa and water loads get 0.
                        .numero_operazioni_sian = gestione_molitura.contatore_numero_operazione_sian(txtdtop.Text, info_magazzino.id_magazzino)
                        .data_operazione = txtdtop.Text & " " & txtora.Text
                        Dim inf_prodotti_listino As New tabella_articoli
                        Dim gestione_prodotti_listino As New manager_tabella_articoli(stringa_di_connesione)
                        inf_prodotti_listino.id_prodotto = .fk_articolo
                        inf_prodotti_listino = gestione_prodotti_listino.dettagli_record(inf_prodotti_listino)
                        .fk_articolo = inf_prodotti_listino.id_prodotto
                        .descrizione_articolo = inf_prodotti_listino.descrizione
                        .um = inf_prodotti_listino.descrizione_um
                        .fk_categoria_sian = inf_prodotti_listino.fk_categoria_sian
                        .fk_origine_sian = inf_prodotti_listino.fk_origine_sian
                        .descrizione_origine_specifica_sian = inf_prodotti_listino.descrizione_origine_specifica_sian
                        .prima_spremitura = inf_prodotti_listino.prima_spremitura
                        .estratto_freddo = inf_prodotti_listino.estratto_a_freddo
                        .biologico = inf_prodotti_listino.biologico
                        .fk_cultivar = inf_prodotti_listino.fk_cultivar
                        .conto_terzi = inf_prodotti_listino.conto_terzi
                        .in_conversione = inf_prodotti_listino.in_conversione
                        .fk_registro = inf_prodotti_listino.fkregistro
                        ' The olive record holds the olive quantity as scarico, as in -8, but
                        ' under -29 and with the subject attached.
                        .scarico = Convert.ToDouble(txtqtaolive.Text)
                        .resa_olio = Convert.ToDouble(txtresa.Text)
                        .resa_acqua = Convert.ToDouble(txtresaacqua.Text)
                        .resa_sansa = Convert.ToDouble(txtresasansa.Text)
                        .fk_linea_lavorazione = idlinea
                        ' The milling cost is written to each record as prezzo_netto. Non-numeric
                        ' text gives 0.
                        If IsNumeric(txtcostomolitura.Text) = True Then
                            ' The cost text is assigned to prezzo_netto by implicit conversion, so
                            ' it is parsed with the current culture, like the other quantities.
                            .prezzo_netto = txtcostomolitura.Text
                        Else
                            .prezzo_netto = 0
                        End If

                    End With
                    ' infscarolio mirrors infcarolio: same subject, numbers and article, with the
                    ' oil quantity as scarico. It takes its id before infcarolio does. Its trace
                    ' becomes the trace of infscarolive and infcarolio, so this block must stay
                    ' ahead of the infcarolio block.
                    With infscarolio
                        ' infscarolio carries the same subject as the olive and oil records, so
                        ' all three records of this milling point to one subject.
                        .fk_anagrafica = txtidanaga.Text
                        .id_magazzino = gestione_molitura.contatore_record(My.Settings.anno_esercizio_incorso)
                        .anno = My.Settings.anno_esercizio_incorso
                        .numero_operazione = infscarolive.numero_operazione
                        .cod_operazione_causale = infscarolive.cod_operazione_causale
                        ' carico is cleared because infscarolio only unloads oil. Its quantity
                        ' goes into scarico further down.
                        .carico = 0
                        .fk_nomeclatore = idnomeclatore
                        ' As in -8, the trace is built from the second id of the save. Here that
                        ' id belongs to infscarolio.
                        .id_traccia_molitura = .id_magazzino & .anno
                        infscarolive.id_traccia_molitura = .id_traccia_molitura
                        .fk_magazzino = info_magazzino.id_magazzino
                        .numero_operazioni_sian = infscarolive.numero_operazioni_sian
                        .data_operazione = txtdtop.Text & " " & txtora.Text
                        Dim inf_prodotti_listino As New tabella_articoli
                        Dim gestione_prodotti_listino As New manager_tabella_articoli(stringa_di_connesione)
                        ' The article comes from infcarolio.fk_articolo, not from infscarolio, so
                        ' both oil records describe the same product.
                        inf_prodotti_listino.id_prodotto = infcarolio.fk_articolo
                        inf_prodotti_listino = gestione_prodotti_listino.dettagli_record(inf_prodotti_listino)
                        .fk_articolo = inf_prodotti_listino.id_prodotto
                        .descrizione_articolo = inf_prodotti_listino.descrizione
                        .um = inf_prodotti_listino.descrizione_um
                        .fk_categoria_sian = inf_prodotti_listino.fk_categoria_sian
                        .fk_origine_sian = inf_prodotti_listino.fk_origine_sian
                        .descrizione_origine_specifica_sian = inf_prodotti_listino.descrizione_origine_specifica_sian
                        .prima_spremitura = inf_prodotti_listino.prima_spremitura
                        .estratto_freddo = inf_prodotti_listino.estratto_a_freddo
                        .biologico = inf_prodotti_listino.biologico
                        .fk_cultivar = inf_prodotti_listino.fk_cultivar
                        .conto_terzi = inf_prodotti_listino.conto_terzi
                        .in_conversione = inf_prodotti_listino.in_conversione
                        .fk_registro = inf_prodotti_listino.fkregistro
                        .scarico = Convert.ToDouble(txtqtaolio.Text)
                        .resa_olio = Convert.ToDouble(txtresa.Text)
                        .resa_acqua = Convert.ToDouble(txtresaacqua.Text)
                        .resa_sansa = Convert.ToDouble(txtresasansa.Text)
                        .fk_linea_lavorazione = idlinea
                        ' infscarolio takes the same annata as infcarolio, so the two oil records
                        ' match on vintage as well as quantity.
                        .annata = txtannatacar.Text
                        If IsNumeric(txtcostomolitura.Text) = True Then
                            .prezzo_netto = txtcostomolitura.Text
                        Else
                            .prezzo_netto = 0
                        End If

                    End With
                    With infcarolio
                        .fk_anagrafica = txtidanaga.Text
                        ' infcarolio is tagged idnomeclatore, which is -30 here, like infscarolio.
                        ' Only the olive record uses -29.
                        .fk_nomeclatore = idnomeclatore
                        .anno = My.Settings.anno_esercizio_incorso
                        .id_magazzino = gestione_molitura.contatore_record(My.Settings.anno_esercizio_incorso)
                        .numero_operazione = infscarolive.numero_operazione
                        .cod_operazione_causale = infscarolive.cod_operazione_causale
                        ' infcarolio takes its trace from infscarolio rather than building its
                        ' own, so all records of this milling share one trace.
                        .id_traccia_molitura = infscarolio.id_traccia_molitura
                        .fk_magazzino = info_magazzino.id_magazzino
                        .numero_operazioni_sian = infscarolive.numero_operazioni_sian
                        .data_operazione = txtdtop.Text & " " & txtora.Text
                        Dim inf_prodotti_listino As New tabella_articoli
                        Dim gestione_prodotti_listino As New manager_tabella_articoli(stringa_di_connesione)
                        inf_prodotti_listino.id_prodotto = .fk_articolo
                        inf_prodotti_listino = gestione_prodotti_listino.dettagli_record(inf_prodotti_listino)
                        .fk_articolo = inf_prodotti_listino.id_prodotto
                        .descrizione_articolo = inf_prodotti_listino.descrizione
                        .um = inf_prodotti_listino.descrizione_um
                        .fk_categoria_sian = inf_prodotti_listino.fk_categoria_sian
                        .fk_origine_sian = inf_prodotti_listino.fk_origine_sian
                        .descrizione_origine_specifica_sian = inf_prodotti_listino.descrizione_origine_specifica_sian
                        .prima_spremitura = inf_prodotti_listino.prima_spremitura
                        .estratto_freddo = inf_prodotti_listino.estratto_a_freddo
                        .biologico = inf_prodotti_listino.biologico
                        .fk_cultivar = inf_prodotti_listino.fk_cultivar
                        .conto_terzi = inf_prodotti_listino.conto_terzi
                        .in_conversione = inf_prodotti_listino.in_conversione
                        .fk_registro = inf_prodotti_listino.fkregistro
                        ' infcarolio loads the same oil quantity that infscarolio unloads, so the
                        ' two oil records balance within this milling.
                        .carico = Convert.ToDouble(txtqtaolio.Text)
                        .resa_olio = Convert.ToDouble(txtresa.Text)
                        .resa_acqua = Convert.ToDouble(txtresaacqua.Text)
                        .resa_sansa = Convert.ToDouble(txtresasansa.Text)
                        .fk_linea_lavorazione = idlinea
                        .annata = txtannatacar.Text
                        If IsNumeric(txtcostomolitura.Text) = True Then
                            .prezzo_netto = txtcostomolitura.Text
                        Else
                            .prezzo_netto = 0
                        End If
                    End With

                    ' Links infscarolio and infcarolio to each other. infscarolive is not linked
                    ' in this branch.
                    infscarolio.id_operazione_precedente = infcarolio.id_magazzino
                    infcarolio.id_operazione_precedente = infscarolio.id_magazzino
                    ' The sansa and water loads follow the same rules as in -8. Their ids are
                    ' drawn after infcarolio's.
                    If infcarsansa.fk_articolo > 0 And Convert.ToDouble(txtqtasansa.Text) > 0 Then
                        With infcarsansa
                            .fk_nomeclatore = -16
                            .anno = My.Settings.anno_esercizio_incorso
                            .id_magazzino = gestione_molitura.contatore_record(My.Settings.anno_esercizio_incorso)
                            .numero_operazione = infscarolive.numero_operazione
                            .cod_operazione_causale = infscarolive.cod_operazione_causale
                            .fk_magazzino = info_magazzino.id_magazzino
                            .numero_operazioni_sian = 0
                            .data_operazione = txtdtop.Text & " " & txtora.Text
                            Dim inf_prodotti_listino As New tabella_articoli
                            Dim gestione_prodotti_listino As New manager_tabella_articoli(stringa_di_connesione)
                            inf_prodotti_listino.id_prodotto = .fk_articolo
                            inf_prodotti_listino = gestione_prodotti_listino.dettagli_record(inf_prodotti_listino)
                            .fk_articolo = inf_prodotti_listino.id_prodotto
                            .descrizione_articolo = inf_prodotti_listino.descrizione
                            .um = inf_prodotti_listino.descrizione_um
                            .fk_categoria_sian = inf_prodotti_listino.fk_categoria_sian
                            .fk_origine_sian = inf_prodotti_listino.fk_origine_sian
                            .descrizione_origine_specifica_sian = inf_prodotti_listino.descrizione_origine_specifica_sian
                            .prima_spremitura = inf_prodotti_listino.prima_spremitura
                            .estratto_freddo = inf_prodotti_listino.estratto_a_freddo
                            .biologico = inf_prodotti_listino.biologico
                            .fk_cultivar = inf_prodotti_listino.fk_cultivar
                            .conto_terzi = inf_prodotti_listino.conto_terzi
                            .in_conversione = inf_prodotti_listino.in_conversione
                            .fk_registro = inf_prodotti_listino.fkregistro
                            .carico = Convert.ToDouble(txtqtasansa.Text)
                            ' Because infcarolio took its trace from infscarolio, the sansa load
                            ' ends up with that same trace.
                            .id_traccia_molitura = infcarolio.id_traccia_molitura
                            .fk_linea_lavorazione = idlinea
                        End With
                    Else
                        infcarsansa = Nothing
                    End If
                    If IsNothing(infcaracqua) = False Then
                        If infcaracqua.fk_articolo > 0 And Convert.ToDouble(txtqtaacqua.Text) > 0 Then
                            With infcaracqua
                                .fk_nomeclatore = -17
                                .anno = My.Settings.anno_esercizio_incorso
                                .id_magazzino = gestione_molitura.contatore_record(My.Settings.anno_esercizio_incorso)
                                .numero_operazione = infscarolive.numero_operazione
                                .cod_operazione_causale = infscarolive.cod_operazione_causale
                                .fk_magazzino = info_magazzino.id_magazzino
                                .numero_operazioni_sian = 0
                                .data_operazione = txtdtop.Text & " " & txtora.Text
                                Dim inf_prodotti_listino As New tabella_articoli
                                Dim gestione_prodotti_listino As New manager_tabella_articoli(stringa_di_connesione)
                                inf_prodotti_listino.id_prodotto = .fk_articolo
                                inf_prodotti_listino = gestione_prodotti_listino.dettagli_record(inf_prodotti_listino)
                                .fk_articolo = inf_prodotti_listino.id_prodotto
                                .descrizione_articolo = inf_prodotti_listino.descrizione
                                .um = inf_prodotti_listino.descrizione_um
                                .fk_categoria_sian = inf_prodotti_listino.fk_categoria_sian
                                .fk_origine_sian = inf_prodotti_listino.fk_origine_sian
                                .descrizione_origine_specifica_sian = inf_prodotti_listino.descrizione_origine_specifica_sian
                                .prima_spremitura = inf_prodotti_listino.prima_spremitura
                                .estratto_freddo = inf_prodotti_listino.estratto_a_freddo
                                .biologico = inf_prodotti_listino.biologico
                                .fk_cultivar = inf_prodotti_listino.fk_cultivar
                                .conto_terzi = inf_prodotti_listino.conto_terzi
                                .in_conversione = inf_prodotti_listino.in_conversione
                                .fk_registro = inf_prodotti_listino.fkregistro
                                .carico = Convert.ToDouble(txtqtaacqua.Text)
                                .fk_linea_lavorazione = idlinea
                                ' The water load gets the shared trace too, so every record of a
                                ' -30 milling carries the id of infscarolio and the year.
                                .id_traccia_molitura = infcarolio.id_traccia_molitura
                            End With
                        Else
                            infcaracqua = Nothing
                        End If
                    End If

                    Dim mov As New List(Of tabella_movimenti_magazzino)
                    For i As Integer = 0 To dtgrid.RowCount - 1
                        If dtgrid.Item(1, i).Value = True Then

                            Dim riga As New tabella_movimenti_magazzino
                            With riga
                                .id_magazzino = dtgrid.Item(0, i).Value
                                .anno = dtgrid.Item(12, i).Value
                                .qta_olio = dtgrid.Item(9, i).Value
                                .qta_sansa = dtgrid.Item(10, i).Value
                                .qta_acqua = dtgrid.Item(11, i).Value
                                .molite = True
                                ' No container is required in this branch, so the rows can receive
                                ' 0 as fkrecipiente_per_molitura when infcarolio has none.
                                .fkrecipiente_per_molitura = infcarolio.fk_recipiente
                                .data_molitura = txtdtop.Text & " " & txtora.Text
                                .fk_linea_lavorazione = idlinea
                                .idlottorec = infcarolio.idlottorec
                                .id_traccia_molitura = infcarolio.id_traccia_molitura
                                .riferimento_codice_molitura = infcarolio.cod_operazione_causale
                                .fkarticolo_molitura = infcarolio.fk_articolo
                                .annata_molitura = infcarolio.annata
                            End With
                            mov.Add(riga)
                            riga = Nothing
                        End If
                    Next
                    ' The conto_terzi insert takes infscarolio in addition to the records used in
                    ' the -8 branch. Counters follow the same rule as there.
                    If gestione_molitura.inserimento_molitura_conto_terzi(infscarolive, infcarolio, infscarolio, infcarsansa, infcaracqua, mov) = True Then
                        Dim gestione_contatori As New manager_tabella_nomeclatore_magazzino(stringa_di_connesione)
                        If IsNothing(infcarolio) = False Then
                            ' The counter updated for infcarolio is the one kept under
                            ' idnomeclatore. No counter is updated under -29, the code of the
                            ' olive record.
                            gestione_contatori.aggiorna_numero_operazione(infcarolio.fk_nomeclatore, infcarolio.cod_operazione_causale)
                        End If
                        If IsNothing(infcarsansa) = False Then
                            gestione_contatori.aggiorna_numero_operazione(infcarsansa.fk_nomeclatore, infcarolio.cod_operazione_causale)
                        End If
                        If IsNothing(infcaracqua) = False Then
                            gestione_contatori.aggiorna_numero_operazione(infcaracqua.fk_nomeclatore, infcarolio.cod_operazione_causale)
                        End If
                        gestione_contatori = Nothing
                        MsgBox("Molitura avvenuta con successo", MsgBoxStyle.Information, "DrateZo")
                        ' abilita_campi runs only after a successful insert, as in -8. On failure
                        ' the form keeps every value and no message is shown here.
                        abilita_campi()
                    End If
                Else
                    ' Edit for -30: infscarolive is tagged -29 again and takes its trace and year
                    ' from infscarolio. Unlike the -8 edit, the olive quantity is rewritten too.
                    With infscarolive
                        ' The tag is set again on edit, so the update always receives -29 for the
                        ' olive record whatever it held before.
                        .fk_nomeclatore = -29
                        .id_traccia_molitura = infscarolio.id_traccia_molitura
                        .anno = infscarolio.anno
                        .resa_olio = Convert.ToDouble(txtresa.Text)
                        .resa_acqua = Convert.ToDouble(txtresaacqua.Text)
                        .resa_sansa = Convert.ToDouble(txtresasansa.Text)
                        .data_operazione = txtdtop.Text & " " & txtora.Text
                        .numero_operazione = txtnmanno.Text
                        .cod_operazione_causale = txtnum.Text
                        ' txtqtaolive was set to 0 earlier if it was not numeric, and the zero
                        ' check stopped that case, so this CDbl reads a positive number.
                        .scarico = CDbl(txtqtaolive.Text)
                        If IsNumeric(txtcostomolitura.Text) = True Then
                            .prezzo_netto = txtcostomolitura.Text
                        Else
                            .prezzo_netto = 0
                        End If

                    End With
                    With infcarolio
                        .resa_olio = Convert.ToDouble(txtresa.Text)
                        .resa_acqua = Convert.ToDouble(txtresaacqua.Text)
                        .resa_sansa = Convert.ToDouble(txtresasansa.Text)
                        .carico = Convert.ToDouble(txtqtaolio.Text)
                        .data_operazione = txtdtop.Text & " " & txtora.Text
                        .numero_operazione = txtnmanno.Text
                        .cod_operazione_causale = txtnum.Text
                        .annata = txtannatacar.Text
                        ' The cost is rewritten on every record of the milling that carries it, so
                        ' an edited cost reaches the olive record and both oil records alike.
                        If IsNumeric(txtcostomolitura.Text) = True Then
                            .prezzo_netto = txtcostomolitura.Text
                        Else
                            .prezzo_netto = 0
                        End If

                    End With
                    ' infscarolio gets the same yields, date, numbers and cost as infcarolio, with
                    ' the oil quantity as scarico, so both oil records keep the same quantity.
                    With infscarolio
                        .resa_olio = Convert.ToDouble(txtresa.Text)
                        .resa_acqua = Convert.ToDouble(txtresaacqua.Text)
                        .resa_sansa = Convert.ToDouble(txtresasansa.Text)
                        .scarico = Convert.ToDouble(txtqtaolio.Text)
                        .data_operazione = txtdtop.Text & " " & txtora.Text
                        .numero_operazione = txtnmanno.Text
                        .cod_operazione_causale = txtnum.Text
                        .annata = txtannatacar.Text
                        If IsNumeric(txtcostomolitura.Text) = True Then
                            .prezzo_netto = txtcostomolitura.Text
                        Else
                            .prezzo_netto = 0
                        End If

                    End With

                    ' The same sansa rule as the -8 edit applies: a positive quantity keeps the
                    ' load, and zero sends Nothing.
                    If CDbl(txtqtasansa.Text) > 0 Then
                        With infcarsansa
                            .fk_nomeclatore = -16
                            .id_traccia_molitura = infcarolio.id_traccia_molitura
                            .anno = infcarolio.anno
                            ' The sansa load takes the edited date, numbers and quantity, while
                            ' its article and id stay as loaded.
                            .data_operazione = txtdtop.Text & " " & txtora.Text
                            .numero_operazione = txtnmanno.Text
                            .cod_operazione_causale = txtnum.Text
                            .carico = Convert.ToDouble(txtqtasansa.Text)

                        End With
                    Else
                        infcarsansa = Nothing
                    End If

                    If CDbl(txtqtaacqua.Text) > 0 Then
                        If IsNothing(infcaracqua) = False Then
                            With infcaracqua
                                .fk_nomeclatore = -17
                                .id_traccia_molitura = infcarolio.id_traccia_molitura
                                .anno = infcarolio.anno
                                .data_operazione = txtdtop.Text & " " & txtora.Text
                                .numero_operazione = txtnmanno.Text
                                .cod_operazione_causale = txtnum.Text
                                .carico = Convert.ToDouble(txtacqua.Text)

                            End With
                        End If
                    Else
                        infcaracqua = Nothing
                    End If
                    ' On edit the grid rows are built as in the -8 edit, without molite,
                    ' container, lot or trace.
                    Dim mov As New List(Of tabella_movimenti_magazzino)
                    For i As Integer = 0 To dtgrid.RowCount - 1
                        If dtgrid.Item(1, i).Value = True Then

                            Dim riga As New tabella_movimenti_magazzino
                            With riga
                                .id_magazzino = dtgrid.Item(0, i).Value
                                .anno = dtgrid.Item(12, i).Value
                                .qta_olio = dtgrid.Item(9, i).Value
                                .qta_sansa = dtgrid.Item(10, i).Value
                                .qta_acqua = dtgrid.Item(11, i).Value
                                .data_molitura = txtdtop.Text & " " & txtora.Text
                                .fkarticolo_molitura = infcarolio.fk_articolo
                                .annata_molitura = infcarolio.annata

                            End With
                            mov.Add(riga)
                            riga = Nothing
                        End If
                    Next
                    Dim gestione_molitura As New ixtelio.manager_tabella_movimenti_magazzino(stringa_di_connesione)
                    ' The conto_terzi update receives all five records together with the grid
                    ' rows; the reload below runs only when it returns True.
                    If gestione_molitura.aggiorna_molitura_contoterzi(infscarolive, infcarolio, infscarolio, infcarsansa, infcaracqua, mov) = True Then
                        MsgBox("Molitura aggiornata con successo", MsgBoxStyle.Information, "DrateZo")
                        ' The handler of ToolStripButton5 runs only after a successful update.
                        ' When the update returns False, the form keeps the edited values and
                        ' shows no message.
                        ToolStripButton5.PerformClick()
                    End If

                End If

            ' The -31 case saves the olive record under -29 and a single oil load under
            ' idnomeclatore. It uses no infscarolio.
            Case -31
                Dim infazienda2 As New ixtelio.tabella_azienda
                infazienda2.id_azienda = 1
                Dim gestione_azienda2 As New ixtelio.manager_tabella_azienda(stringa_di_connesione)
                infazienda2 = gestione_azienda2.dettagli_record(infazienda2)
                infcarolio.disattiva_controllo_giacenza_articoli = infazienda2.disattiva_controllo_giacenze
                infazienda2 = Nothing
                If nuovo = True Then
                    If Convert.ToInt32(txtidanaga.Text) = 0 Then
                        MsgBox("Specificare il soggetto prima di eseguire la molitura", MsgBoxStyle.Exclamation, "DrateZo")
                        Exit Sub
                    End If
                    ' In the -31 branch both a subject and a container are required, and the
                    ' subject is checked first.
                    If infcarolio.fk_recipiente = 0 Then
                        ' This refusal comes after the subject check, so a user missing both sees
                        ' the subject message first.
                        MsgBox("Specificare il recipiente su cui caricare l'olio", MsgBoxStyle.Exclamation, "DrateZo")
                        Exit Sub
                    End If
                    Dim qtaolio, dispprec, dispattuale As Double
                    qtaolio = Convert.ToDouble(txtqtaolio.Text)
                    dispprec = Convert.ToDouble(txtdisprec.Text)
                    dispattuale = dispprec - qtaolio
                    Dim portata_turno As Double
                    '*****set paramentri verifica turno *********************
                    Dim lv_lavorazione As New ixtelio.manager_tabella_linea_lavorazione(stringa_di_connesione)
                    Dim dal As Date = txtdtop.Text & " " & "00:00:00"
                    Dim al As Date = txtdtop.Text & " " & "23:59:59"
                    portata_turno = lv_lavorazione.qtamolita_molita_per_giorno(dal, al)
                    lv_lavorazione = Nothing
                    portata_turno += Convert.ToDouble(txtqtaolive.Text)
                    If portata_turno > qtamaxmol Then
                        MsgBox("Attenzione hai superato il plafon massimo di molitura", MsgBoxStyle.Exclamation, "DrateZo")
                        Exit Sub
                    End If
                    Dim gestione_molitura As New ixtelio.manager_tabella_movimenti_magazzino(stringa_di_connesione)

                    Dim scognome As Boolean = False
                    Dim cognome As Boolean = False
                    Dim sruolo As Boolean = True
                    Dim ruolo As Boolean = True


                    With infscarolive
                        .fk_anagrafica = txtidanaga.Text
                        .fk_nomeclatore = -29
                        .anno = My.Settings.anno_esercizio_incorso
                        ' infscarolive takes the first id and infcarolio the second, so a -31
                        ' milling uses one id fewer than a -30 milling before sansa and water are
                        ' added.
                        .id_magazzino = gestione_molitura.contatore_record(My.Settings.anno_esercizio_incorso)
                        .cod_operazione_causale = txtnum.Text
                        .numero_operazione = txtnmanno.Text
                        Dim num_op As Integer = .numero_operazione
                        .fk_magazzino = info_magazzino.id_magazzino
                        .numero_operazioni_sian = gestione_molitura.contatore_numero_operazione_sian(txtdtop.Text, info_magazzino.id_magazzino)
                        .data_operazione = txtdtop.Text & " " & txtora.Text
                        Dim inf_prodotti_listino As New tabella_articoli
                        Dim gestione_prodotti_listino As New manager_tabella_articoli(stringa_di_connesione)
                        inf_prodotti_listino.id_prodotto = .fk_articolo
                        inf_prodotti_listino = gestione_prodotti_listino.dettagli_record(inf_prodotti_listino)
                        .fk_articolo = inf_prodotti_listino.id_prodotto
                        .descrizione_articolo = inf_prodotti_listino.descrizione
                        .um = inf_prodotti_listino.descrizione_um
                        .fk_categoria_sian = inf_prodotti_listino.fk_categoria_sian
                        .fk_origine_sian = inf_prodotti_listino.fk_origine_sian
                        .descrizione_origine_specifica_sian = inf_prodotti_listino.descrizione_origine_specifica_sian
                        .prima_spremitura = inf_prodotti_listino.prima_spremitura
                        .estratto_freddo = inf_prodotti_listino.estratto_a_freddo
                        .biologico = inf_prodotti_listino.biologico
                        .fk_cultivar = inf_prodotti_listino.fk_cultivar
                        .conto_terzi = inf_prodotti_listino.conto_terzi
                        .in_conversione = inf_prodotti_listino.in_conversione
                        .fk_registro = inf_prodotti_listino.fkregistro
                        .scarico = Convert.ToDouble(txtqtaolive.Text)
                        .resa_olio = Convert.ToDouble(txtresa.Text)
                        .resa_acqua = Convert.ToDouble(txtresaacqua.Text)
                        .resa_sansa = Convert.ToDouble(txtresasansa.Text)
                        ' The cost is stored on the olive record here as well as on the oil record
                        ' further down.
                        .fk_linea_lavorazione = idlinea
                        If IsNumeric(txtcostomolitura.Text) = True Then
                            .prezzo_netto = txtcostomolitura.Text
                        Else
                            .prezzo_netto = 0
                        End If

                    End With
                    ' Here infcarolio plays the part that infscarolio plays in -30. Its trace,
                    ' built from its own id_magazzino, becomes the trace of infscarolive. No
                    ' id_operazione_precedente links are set in this branch.
                    With infcarolio
                        .fk_anagrafica = txtidanaga.Text
                        .id_magazzino = gestione_molitura.contatore_record(My.Settings.anno_esercizio_incorso)
                        .anno = My.Settings.anno_esercizio_incorso
                        .numero_operazione = infscarolive.numero_operazione
                        .cod_operazione_causale = infscarolive.cod_operazione_causale
                        ' carico is set to 0 here, then set again to the oil quantity further down
                        ' this block; the second assignment is the one saved.
                        .carico = 0
                        .fk_nomeclatore = idnomeclatore
                        ' The trace comes from infcarolio's own id, the second of the save, as in
                        ' the other branches.
                        .id_traccia_molitura = .id_magazzino & .anno
                        infscarolive.id_traccia_molitura = .id_traccia_molitura
                        .fk_magazzino = info_magazzino.id_magazzino
                        .numero_operazioni_sian = infscarolive.numero_operazioni_sian
                        .data_operazione = txtdtop.Text & " " & txtora.Text
                        Dim inf_prodotti_listino As New tabella_articoli
                        Dim gestione_prodotti_listino As New manager_tabella_articoli(stringa_di_connesione)
                        ' Inside its own With block, infcarolio.fk_articolo is the same field as
                        ' .fk_articolo, so the oil record looks up its own article.
                        inf_prodotti_listino.id_prodotto = infcarolio.fk_articolo
                        inf_prodotti_listino = gestione_prodotti_listino.dettagli_record(inf_prodotti_listino)
                        .fk_articolo = inf_prodotti_listino.id_prodotto
                        .descrizione_articolo = inf_prodotti_listino.descrizione
                        .um = inf_prodotti_listino.descrizione_um
                        .fk_categoria_sian = inf_prodotti_listino.fk_categoria_sian
                        .fk_origine_sian = inf_prodotti_listino.fk_origine_sian
                        .descrizione_origine_specifica_sian = inf_prodotti_listino.descrizione_origine_specifica_sian
                        .prima_spremitura = inf_prodotti_listino.prima_spremitura
                        .estratto_freddo = inf_prodotti_listino.estratto_a_freddo
                        .biologico = inf_prodotti_listino.biologico
                        .fk_cultivar = inf_prodotti_listino.fk_cultivar
                        .conto_terzi = inf_prodotti_listino.conto_terzi
                        .in_conversione = inf_prodotti_listino.in_conversione
                        .fk_registro = inf_prodotti_listino.fkregistro
                        ' This assignment replaces the 0 set earlier in the block, so carico holds
                        ' the oil quantity when the insert is called.
                        .carico = Convert.ToDouble(txtqtaolio.Text)
                        .resa_olio = Convert.ToDouble(txtresa.Text)
                        .resa_acqua = Convert.ToDouble(txtresaacqua.Text)
                        .resa_sansa = Convert.ToDouble(txtresasansa.Text)
                        .fk_linea_lavorazione = idlinea
                        .annata = txtannatacar.Text
                        If IsNumeric(txtcostomolitura.Text) = True Then
                            .prezzo_netto = txtcostomolitura.Text
                        Else
                            .prezzo_netto = 0
                        End If

                    End With


                    If infcarsansa.fk_articolo > 0 And Convert.ToDouble(txtqtasansa.Text) > 0 Then
                        With infcarsansa
                            .fk_nomeclatore = -16
                            .anno = My.Settings.anno_esercizio_incorso
                            .id_magazzino = gestione_molitura.contatore_record(My.Settings.anno_esercizio_incorso)
                            .numero_operazione = infscarolive.numero_operazione
                            .cod_operazione_causale = infscarolive.cod_operazione_causale
                            .fk_magazzino = info_magazzino.id_magazzino
                            .numero_operazioni_sian = 0
                            .data_operazione = txtdtop.Text & " " & txtora.Text
                            Dim inf_prodotti_listino As New tabella_articoli
                            Dim gestione_prodotti_listino As New manager_tabella_articoli(stringa_di_connesione)
                            inf_prodotti_listino.id_prodotto = .fk_articolo
                            inf_prodotti_listino = gestione_prodotti_listino.dettagli_record(inf_prodotti_listino)
                            .fk_articolo = inf_prodotti_listino.id_prodotto
                            .descrizione_articolo = inf_prodotti_listino.descrizione
                            .um = inf_prodotti_listino.descrizione_um
                            .fk_categoria_sian = inf_prodotti_listino.fk_categoria_sian
                            .fk_origine_sian = inf_prodotti_listino.fk_origine_sian
                            .descrizione_origine_specifica_sian = inf_prodotti_listino.descrizione_origine_specifica_sian
                            .prima_spremitura = inf_prodotti_listino.prima_spremitura
                            .estratto_freddo = inf_prodotti_listino.estratto_a_freddo
                            .biologico = inf_prodotti_listino.biologico
                            .fk_cultivar = inf_prodotti_listino.fk_cultivar
                            .conto_terzi = inf_prodotti_listino.conto_terzi
                            .in_conversione = inf_prodotti_listino.in_conversione
                            .fk_registro = inf_prodotti_listino.fkregistro
                            .carico = Convert.ToDouble(txtqtasansa.Text)
                            ' The sansa load takes infcarolio's trace, which has already been
                            ' copied to infscarolive, so all records of this milling share it.
                            .id_traccia_molitura = infcarolio.id_traccia_molitura
                            .fk_linea_lavorazione = idlinea
                        End With
                    Else

                        infcarsansa = Nothing
                    End If

                    If IsNothing(infcaracqua) = False Then
                        If infcaracqua.fk_articolo > 0 And Convert.ToDouble(txtqtaacqua.Text) > 0 Then
                            With infcaracqua
                                .fk_nomeclatore = -17
                                .anno = My.Settings.anno_esercizio_incorso
                                .id_magazzino = gestione_molitura.contatore_record(My.Settings.anno_esercizio_incorso)
                                .numero_operazione = infscarolive.numero_operazione
                                .cod_operazione_causale = infscarolive.cod_operazione_causale
                                .fk_magazzino = info_magazzino.id_magazzino
                                .numero_operazioni_sian = 0
                                .data_operazione = txtdtop.Text & " " & txtora.Text
                                Dim inf_prodotti_listino As New tabella_articoli
                                Dim gestione_prodotti_listino As New manager_tabella_articoli(stringa_di_connesione)
                                inf_prodotti_listino.id_prodotto = .fk_articolo
                                inf_prodotti_listino = gestione_prodotti_listino.dettagli_record(inf_prodotti_listino)
                                .fk_articolo = inf_prodotti_listino.id_prodotto
                                .descrizione_articolo = inf_prodotti_listino.descrizione
                                .um = inf_prodotti_listino.descrizione_um
                                .fk_categoria_sian = inf_prodotti_listino.fk_categoria_sian
                                .fk_origine_sian = inf_prodotti_listino.fk_origine_sian
                                .descrizione_origine_specifica_sian = inf_prodotti_listino.descrizione_origine_specifica_sian
                                .prima_spremitura = inf_prodotti_listino.prima_spremitura
                                .estratto_freddo = inf_prodotti_listino.estratto_a_freddo
                                .biologico = inf_prodotti_listino.biologico
                                .fk_cultivar = inf_prodotti_listino.fk_cultivar
                                .conto_terzi = inf_prodotti_listino.conto_terzi
                                .in_conversione = inf_prodotti_listino.in_conversione
                                .fk_registro = inf_prodotti_listino.fkregistro
                                .carico = Convert.ToDouble(txtqtaacqua.Text)
                                .fk_linea_lavorazione = idlinea
                                ' The water load also takes infcarolio's trace, so it joins the
                                ' same milling as the sansa and olive records.
                                .id_traccia_molitura = infcarolio.id_traccia_molitura
                            End With
                        Else
                            infcaracqua = Nothing
                        End If
                    End If


                    Dim mov As New List(Of tabella_movimenti_magazzino)
                    For i As Integer = 0 To dtgrid.RowCount - 1
                        If dtgrid.Item(1, i).Value = True Then

                            Dim riga As New tabella_movimenti_magazzino
                            With riga
                                .id_magazzino = dtgrid.Item(0, i).Value
                                .anno = dtgrid.Item(12, i).Value
                                .qta_olio = dtgrid.Item(9, i).Value
                                .qta_sansa = dtgrid.Item(10, i).Value
                                .qta_acqua = dtgrid.Item(11, i).Value
                                .molite = True
                                ' A container is required in this branch, so every ticked row
                                ' receives the non-zero container of infcarolio.
                                .fkrecipiente_per_molitura = infcarolio.fk_recipiente
                                .data_molitura = txtdtop.Text & " " & txtora.Text
                                .fk_linea_lavorazione = idlinea
                                ' idlottorec comes from infcarolio as the form left it. Unlike -8,
                                ' this branch asks no question about a missing lot.
                                .idlottorec = infcarolio.idlottorec
                                .id_traccia_molitura = infcarolio.id_traccia_molitura
                                .riferimento_codice_molitura = infcarolio.cod_operazione_causale
                                .fkarticolo_molitura = infcarolio.fk_articolo
                                .annata_molitura = infcarolio.annata
                            End With
                            mov.Add(riga)
                            riga = Nothing
                        End If
                    Next
                    ' The presa_incarico insert takes no infscarolio. Counters follow the same
                    ' rule as in the -8 branch.
                    If gestione_molitura.inserimento_molitura_conto_terzi_presa_incarico(infscarolive, infcarolio, infcarsansa, infcaracqua, mov) = True Then
                        Dim gestione_contatori As New manager_tabella_nomeclatore_magazzino(stringa_di_connesione)
                        If IsNothing(infcarolio) = False Then
                            ' The counter under idnomeclatore, which is -31 here, receives the
                            ' code. As in -30, nothing is updated under -29.
                            gestione_contatori.aggiorna_numero_operazione(infcarolio.fk_nomeclatore, infcarolio.cod_operazione_causale)
                        End If
                        If IsNothing(infcarsansa) = False Then
                            gestione_contatori.aggiorna_numero_operazione(infcarsansa.fk_nomeclatore, infcarolio.cod_operazione_causale)
                        End If
                        If IsNothing(infcaracqua) = False Then
                            gestione_contatori.aggiorna_numero_operazione(infcaracqua.fk_nomeclatore, infcarolio.cod_operazione_causale)
                        End If
                        gestione_contatori = Nothing
                        MsgBox("Molitura avvenuta con successo", MsgBoxStyle.Information, "DrateZo")
                        ' abilita_campi runs only after a successful insert, so a failed -31 save
                        ' leaves the form as filled.
                        abilita_campi()
                    End If
                Else
                    ' Edit for -31: infscarolive takes its trace and year from infcarolio, because
                    ' this branch has no infscarolio.
                    With infscarolive
                        .fk_nomeclatore = -29
                        ' The trace and year come from infcarolio, so the olive record stays tied
                        ' to the oil load it was saved with.
                        .id_traccia_molitura = infcarolio.id_traccia_molitura
                        .anno = infcarolio.anno
                        .resa_olio = Convert.ToDouble(txtresa.Text)
                        .resa_acqua = Convert.ToDouble(txtresaacqua.Text)
                        .resa_sansa = Convert.ToDouble(txtresasansa.Text)
                        .data_operazione = txtdtop.Text & " " & txtora.Text
                        .numero_operazione = txtnmanno.Text
                        .cod_operazione_causale = txtnum.Text
                        ' The olive quantity is rewritten on edit here, as in -30. It was already
                        ' checked to be positive and not below the oil.
                        .scarico = CDbl(txtqtaolive.Text)
                        If IsNumeric(txtcostomolitura.Text) = True Then
                            .prezzo_netto = txtcostomolitura.Text
                        Else
                            .prezzo_netto = 0
                        End If

                    End With
                    With infcarolio
                        .resa_olio = Convert.ToDouble(txtresa.Text)
                        .resa_acqua = Convert.ToDouble(txtresaacqua.Text)
                        .resa_sansa = Convert.ToDouble(txtresasansa.Text)
                        ' carico on infcarolio takes the edited oil quantity. Since this branch
                        ' has no infscarolio, there is no mirror record to keep equal.
                        .carico = Convert.ToDouble(txtqtaolio.Text)
                        .data_operazione = txtdtop.Text & " " & txtora.Text
                        .numero_operazione = txtnmanno.Text
                        .cod_operazione_causale = txtnum.Text
                        .annata = txtannatacar.Text
                        If IsNumeric(txtcostomolitura.Text) = True Then
                            .prezzo_netto = txtcostomolitura.Text
                        Else
                            .prezzo_netto = 0
                        End If

                    End With

                    ' On edit the sansa load follows the quantity only: positive keeps it, and
                    ' zero sends Nothing to the update.
                    If CDbl(txtqtasansa.Text) > 0 Then
                        With infcarsansa
                            .fk_nomeclatore = -16
                            .id_traccia_molitura = infcarolio.id_traccia_molitura
                            .anno = infcarolio.anno
                            .data_operazione = txtdtop.Text & " " & txtora.Text
                            .numero_operazione = txtnmanno.Text
                            .cod_operazione_causale = txtnum.Text
                            .carico = Convert.ToDouble(txtqtasansa.Text)

                        End With
                    Else
                        infcarsansa = Nothing
                    End If

                    If CDbl(txtqtaacqua.Text) > 0 Then
                        ' A positive water quantity with no water record sends Nothing, as in the
                        ' other edits.
                        If IsNothing(infcaracqua) = False Then
                            With infcaracqua
                                .fk_nomeclatore = -17
                                .id_traccia_molitura = infcarolio.id_traccia_molitura
                                .anno = infcarolio.anno
                                .data_operazione = txtdtop.Text & " " & txtora.Text
                                .numero_operazione = txtnmanno.Text
                                .cod_operazione_causale = txtnum.Text
                                .carico = Convert.ToDouble(txtacqua.Text)

                            End With
                        End If
                    Else
                        infcaracqua = Nothing
                    End If
                    ' Rows are rebuilt without molite, container, lot or trace, the same as in the
                    ' other edit paths.
                    Dim mov As New List(Of tabella_movimenti_magazzino)
                    For i As Integer = 0 To dtgrid.RowCount - 1
                        If dtgrid.Item(1, i).Value = True Then

                            Dim riga As New tabella_movimenti_magazzino
                            With riga
                                .id_magazzino = dtgrid.Item(0, i).Value
                                .anno = dtgrid.Item(12, i).Value
                                .qta_olio = dtgrid.Item(9, i).Value
                                .qta_sansa = dtgrid.Item(10, i).Value
                                .qta_acqua = dtgrid.Item(11, i).Value
                                .data_molitura = txtdtop.Text & " " & txtora.Text
                                .fkarticolo_molitura = infcarolio.fk_articolo
                                .annata_molitura = infcarolio.annata

                            End With
                            mov.Add(riga)
                            riga = Nothing
                        End If
                    Next
                    ' As in the other edits, no save call is made before this one, so all records
                    ' are complete when it runs.
                    Dim gestione_molitura As New ixtelio.manager_tabella_movimenti_magazzino(stringa_di_connesione)
                    ' Success is reported, and the handler of ToolStripButton5 triggered, only
                    ' when this update returns True.
                    If gestione_molitura.aggiorna_molitura_contoterzi_con_presa_incarico(infscarolive, infcarolio, infcarsansa, infcaracqua, mov) = True Then
                        MsgBox("Molitura aggiornata con successo", MsgBoxStyle.Information, "DrateZo")
                        ToolStripButton5.PerformClick()
                    End If

                End If
        End Select

    End Sub

End Class
