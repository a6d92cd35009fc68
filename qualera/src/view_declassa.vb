' Records a paired stock movement: an unload (scarico) from a chosen container and a matching load
' (carico) of a different article or annata, saved together through
' manager_tabella_movimenti_magazzino. Two tabella_movimenti_magazzino instances, info_scarico and
' info_carico, hold the working state; pickers fill them, carica_art checks the article pair
' against tabella_regole_olio_sfuso and takes fk_nomeclatore from the first match, and
' btnsalva_Click validates the boxes and inserts or updates both records. The nuovo flag picks
' insert or update; btncerca_Click and carica_ultima_operazione load an existing pair by following
' id_operazione_precedente from the unload row and set nuovo to False. After a successful save or
' delete the form is reset by calling azzera_campi, azzera_variabili, suggerisci_contatore_anno
' and carica_magazzino_predefinito in that order.
Imports ixtelio
''' <summary>
''' classe view_declassa
''' ereditaria da Form
''' </summary>
Partial Public Class view_declassa
    Inherits Form
    ''' <summary>
    ''' istanzia un istanza della classa movimento_magazzino
    ''' e la utilizza come ricevitore dell'operazione di scarico
    ''' </summary>
    Private info_scarico As New tabella_movimenti_magazzino
    ''' <summary>
    ''' istanzia un istanza della classe magaziono
    ''' e la utilizza come ricevitore dell'operazione di carico
    ''' </summary>
    Private info_carico As New tabella_movimenti_magazzino
    ''' <summary>
    ''' questa variabile viene utilizzata come controllo per verificare se il 
    ''' form si trova in stato di inserimento/nuovo o in modifica e determinare le varie operazioni
    ''' che derivano da questa situazione
    ''' </summary>
    Private nuovo As Boolean = True

    ''' <summary>
    ''' Prefill values received by the constructor and applied once in view_declassa_Load; when both
    ''' idmag1 and idrec1 are 0 they are ignored and the default warehouse is loaded instead.
    ''' </summary>
    Private rec1 As String
    Private idrec1 As Integer
    Private idmag1 As Integer
    Private mag1 As String
    Private art1 As String
    Private idart1 As Integer
    Private tipologia1 As String
    Private annata1 As String

    ''' <summary>
    ''' Shown in txtqtascarico as the starting unload quantity.
    ''' </summary>
    Private giac1 As Double
    ''' <summary>
    ''' Copied into lottorecipiente of both records at Load.
    ''' </summary>
    Private lottousc1 As String

    ''' <summary>
    ''' Filled in view_declassa_Load from the tabella_azienda record with id_azienda 1; its
    ''' attiva_orario flag decides whether the time box gets the current time or "00:00".
    ''' btncerca_Click declares a local variable with the same name that hides this field.
    ''' </summary>
    Private iaz As New tabella_azienda
    ''' <summary>
    ''' One list instance kept for the form's lifetime, so the checkbox ticks set in btncerca_Click
    ''' and the grid state carry over between searches.
    ''' </summary>
    Private view_lst_1 As New view_lista_movimenti_magazzino
    ''' <summary>
    ''' azzera tutti i campi del form
    ''' </summary>
    Private Sub azzera_campi()
        ' Both counter boxes go back to read-only; the two AbilitaPerModifica menu items unlock
        ' them again.
        txtnum.ReadOnly = True
        txtnmanno.ReadOnly = True
        txtnmanno.Text = ""
        txtnum.Text = ""
        ' The Date is turned into text by implicit conversion, so its format follows the current
        ' culture; btnsalva_Click later joins this text with txtora and checks it with IsDate.
        txtdtopz.Text = Date.Today
        ' Same time rule as in view_declassa_Load: without attiva_orario the time is fixed at
        ' "00:00", otherwise the current hour and minute are padded to two digits, e.g. 9:05
        ' becomes "09:05".
        If Not iaz.attiva_orario Then
            txtora.Text = "00:00"
        Else
            Dim adesso As Date = Date.Now
            txtora.Text = adesso.Hour.ToString("00") + ":" + adesso.Minute.ToString("00")
        End If
        ' Only the visible boxes are cleared here; info_scarico and info_carico keep their values
        ' until azzera_variabili runs, which is why every reset path calls both. cmbmagazzino is
        ' not cleared; carica_magazzino_predefinito refills it.
        txtrecscarico.Text = ""
        txtarticoloscarico.Text = ""
        txtannatascarico.Text = ""
        txtqtascarico.Text = ""
        txtartcar.Text = ""
        txtannatacarico.Text = ""

    End Sub
    ''' <summary>
    ''' azzera le classi scarico e carico per l'inserimento di nuove informazioni
    ''' </summary>
    Private Sub azzera_variabili()
        ' Sets every listed member of the load record back to an empty, zero or Nothing value.
        ' fk_nomeclatore and disattiva_controllo_giacenza_articoli are not in the list, so they
        ' keep their last values until carica_art or btnsalva_Click assign them again.
        With info_carico
            .annata = ""
            .anno = 0
            .annotazioni = ""
            .autofattura = Nothing
            .bilancia = ""
            .biologico = Nothing
            .blocca = False
            .carico = 0.0
            .causale_documento = ""
            .cod_operazione_causale = 0
            .cod_operazione_causale_A = Nothing
            .codice_anagrafica = ""
            .codice_articolo = ""
            .codice_committente = ""
            .codice_lotto = ""
            .codice_lotto_dest = ""
            .codice_magazzino_dest = ""
            .codice_magazzino_sian = Nothing
            .codice_sian = ""
            .colli_carico = 0.0
            .colli_scarico = 0.0
            .colli_totali = Nothing
            .conto_terzi = Nothing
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
            .emette_ricevuta = Nothing
            .esportasian = Nothing
            .estratto_freddo = Nothing
            .fk_idmagazzino_destinazione = Nothing
            .fattura = Nothing
            .fatturato = Nothing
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
            .fk_lotto_confezionato = Nothing
            .fk_magazzino = 0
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
            .fkimballo = Nothing
            .fkrecipiente_per_molitura = Nothing
            .fktestadoc_ricerca = 0
            .giacenza = 0.0
            .giacenza_dopo = 0.0
            .giacenza_prima = 0.0
            .id_magazzino = Nothing
            .id_operazione_precedente = Nothing
            .id_traccia_molitura = Nothing
            .idlottorec = 0
            .idlottorecdest = 0
            .imballi = Nothing
            .in_conversione = Nothing
            .iva = Nothing
            .lavorazione = Nothing
            .lotto_carico = ""
            .molite = Nothing
            .molitura_tracciata = Nothing
            .numero_bilancia = Nothing
            .numero_bilancia_A = Nothing
            .numero_documento = ""
            .numero_operazione = 0
            .numero_operazioni_sian = Nothing
            .numero_oprazione_A = Nothing
            .pagato = Nothing
            .particella = ""
            .pedane = Nothing
            .posizione = ""
            .prezzo_ivato = Nothing
            .prezzo_netto = Nothing
            .prima_spremitura = Nothing
            .qta_acqua = 0
            .qta_da_molire = 0
            .qta_molita = 0
            .qta_olio = 0
            .qta_sansa = 0
            .registro = ""
            .resa_acqua = 0
            .resa_olio = 0.0
            .resa_sansa = 0.0
            .riferimento_codice_molitura = Nothing
            .riferimento_documento_tracciabilità = ""
            .scarico = 0.0
            .targa = ""
            .um = ""
            .usa_magazzino_da_documenti = Nothing
            .lottorecipiente = ""
        End With
        ' Same reset for the unload record; the two lists name the same members, so a member added
        ' to one should be added to the other.
        With info_scarico
            .annata = ""
            .anno = 0
            .annotazioni = ""
            .autofattura = Nothing
            .bilancia = ""
            .biologico = Nothing
            .blocca = False
            .carico = 0.0
            .causale_documento = ""
            .cod_operazione_causale = 0
            .cod_operazione_causale_A = Nothing
            .codice_anagrafica = ""
            .codice_articolo = ""
            .codice_committente = ""
            .codice_lotto = ""
            .codice_lotto_dest = ""
            .codice_magazzino_dest = ""
            .codice_magazzino_sian = Nothing
            .codice_sian = ""
            .colli_carico = 0.0
            .colli_scarico = 0.0
            .colli_totali = Nothing
            .conto_terzi = Nothing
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
            .emette_ricevuta = Nothing
            .esportasian = Nothing
            .estratto_freddo = Nothing
            .fk_idmagazzino_destinazione = Nothing
            .fattura = Nothing
            .fatturato = Nothing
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
            .fk_lotto_confezionato = Nothing
            .fk_magazzino = 0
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
            .fkimballo = Nothing
            .fkrecipiente_per_molitura = Nothing
            .fktestadoc_ricerca = 0
            .giacenza = 0.0
            .giacenza_dopo = 0.0
            .giacenza_prima = 0.0
            .id_magazzino = Nothing
            .id_operazione_precedente = Nothing
            .id_traccia_molitura = Nothing
            .idlottorec = 0
            .idlottorecdest = 0
            .imballi = Nothing
            .in_conversione = Nothing
            .iva = Nothing
            .lavorazione = Nothing
            .lotto_carico = ""
            .molite = Nothing
            .molitura_tracciata = Nothing
            .numero_bilancia = Nothing
            .numero_bilancia_A = Nothing
            .numero_documento = ""
            .numero_operazione = 0
            .numero_operazioni_sian = Nothing
            .numero_oprazione_A = Nothing
            .pagato = Nothing
            .particella = ""
            .pedane = Nothing
            .posizione = ""
            .prezzo_ivato = Nothing
            .prezzo_netto = Nothing
            .prima_spremitura = Nothing
            .qta_acqua = 0
            .qta_da_molire = 0
            .qta_molita = 0
            .qta_olio = 0
            .qta_sansa = 0
            .registro = ""
            .resa_acqua = 0
            .resa_olio = 0.0
            .resa_sansa = 0.0
            .riferimento_codice_molitura = Nothing
            .riferimento_documento_tracciabilità = ""
            .scarico = 0.0
            .targa = ""
            .um = ""
            .usa_magazzino_da_documenti = Nothing
            .lottorecipiente = ""
        End With
    End Sub
    ''' <summary>
    ''' metodo utilizzato per caricare il magazzino passato attraverso il form di selezione dei magazzini 
    ''' </summary>
    Private Sub carica_magazzini()
        Try
            ' The warehouse picker is modal; the selection is read only when it returns OK.
            Dim view_magazzini_In As New view_lista_magazzini()
            Dim gestore As New manager_tabella_magazzini(Module1.stringa_di_connesione)
            If view_magazzini_In.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim record_magazzino As New tabella_magazzini
                ' Column 0 of the picker's current row holds id_magazzino; dettagli_record then
                ' fills the rest of the record from that id.
                record_magazzino.id_magazzino = view_magazzini_In.dtgrid.Item(0, view_magazzini_In.dtgrid.CurrentCell.RowIndex).Value
                record_magazzino = gestore.dettagli_record(record_magazzino)
                ' A Nothing result leaves the combo text and both fk_magazzino values as they
                ' were.
                If Not IsNothing(record_magazzino) Then
                    cmbmagazzino.Text = record_magazzino.denominazione
                    ' Both records are given the same warehouse.
                    info_scarico.fk_magazzino = record_magazzino.id_magazzino
                    info_carico.fk_magazzino = record_magazzino.id_magazzino
                End If
                record_magazzino = Nothing
                gestore = Nothing
            End If
            view_magazzini_In.Close()
            view_magazzini_In = Nothing
        Catch ex As Exception
            cmbmagazzino.Text = ""
            info_carico.fk_magazzino = 0
            info_scarico.fk_magazzino = 0
        End Try
    End Sub
    ''' <summary>
    ''' carica il magazzino predefinito per l'applicazione ogni qualvolta il form
    ''' carica e il campo fk_magazzino non contiene un valore
    ''' </summary>
    Private Sub carica_magazzino_predefinito()
        Try
            Dim record_magazzini As New tabella_magazzini
            Dim gestore As New manager_tabella_magazzini(Module1.stringa_di_connesione)
            ' record_predefinito supplies the default warehouse; if it returns Nothing, the
            ' fk_magazzino values and combo text are left unchanged.
            record_magazzini = gestore.record_predefinito()
            If Not IsNothing(record_magazzini) Then
                info_carico.fk_magazzino = record_magazzini.id_magazzino
                info_scarico.fk_magazzino = record_magazzini.id_magazzino
                cmbmagazzino.Text = record_magazzini.denominazione
            End If
        Catch ex As Exception
            ' On error both records lose their warehouse and the combo is emptied, matching the
            ' failure handling of carica_magazzini.
            info_carico.fk_magazzino = 0
            info_scarico.fk_magazzino = 0
            cmbmagazzino.Text = ""
        End Try

    End Sub
    ''' <summary>
    ''' suggerisce il contatore dell'anno per le operazioni fatte direttamente dalla gestione magazzino
    ''' </summary>
    Private Sub suggerisci_contatore_anno()
        Dim aziona As New manager_tabella_movimenti_magazzino(Module1.stringa_di_connesione)
        ' The yearly operation number for My.Settings.anno_esercizio_incorso is only suggested in
        ' txtnmanno; btnsalva_Click saves whatever the box holds when Save is pressed.
        txtnmanno.Text = aziona.contatore_numero_operazione(My.Settings.anno_esercizio_incorso)
        aziona = Nothing
    End Sub
    ''' <summary>
    ''' Fills txtnum with the next number of the nomeclatore chosen by carica_art. It runs only when
    ''' fk_nomeclatore is nonzero (the Or of &lt;0 and &gt;0 lets negative ids through, e.g. -2),
    ''' txtnum is empty and the form is in insert mode, so a number typed or loaded earlier is never
    ''' overwritten.
    ''' </summary>
    Private Sub suggerisci_contatore_generale()
        If (info_scarico.fk_nomeclatore < 0 Or info_scarico.fk_nomeclatore > 0) And txtnum.Text = "" And Me.nuovo Then
            Dim aziona As New manager_tabella_nomeclatore_magazzino(Module1.stringa_di_connesione)
            txtnum.Text = aziona.contatore_numero_operazione(info_scarico.fk_nomeclatore)
            aziona = Nothing
        End If

    End Sub
    Private Sub view_declassa_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

    End Sub
    Private Sub view_declassa_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The tabella_azienda record with id_azienda 1 is loaded before anything else, because its
        ' attiva_orario flag is read further down and again in azzera_campi.
        iaz.id_azienda = 1
        Dim gestoreA As New manager_tabella_azienda(Module1.stringa_di_connesione)
        iaz = gestoreA.dettagli_record(iaz)
        ' Constructor values are used only when at least one of idmag1 and idrec1 is nonzero; with
        ' both at 0 the default warehouse fills both records.
        If Me.idmag1 = 0 And Me.idrec1 = 0 Then
            carica_magazzino_predefinito()
        Else
            cmbmagazzino.Text = Me.mag1
            info_carico.fk_magazzino = Me.idmag1
            info_scarico.fk_magazzino = Me.idmag1
            txtrecscarico.Text = Me.rec1
            txtqtascarico.Text = Me.giac1
            txtannatascarico.Text = Me.annata1
            ' The load annata starts equal to the unload annata; since btnsalva_Click rejects a
            ' pair with the same article and the same annata, the user must change at least one of
            ' them.
            txtannatacarico.Text = Me.annata1
            txtarticoloscarico.Text = Me.art1 + " " + Me.tipologia1
            ' The unload record receives the container, its lot and the article id from the
            ' constructor; the load record gets the same container and lot. Only ids are set here,
            ' so descriptive members such as descrizione_articolo stay empty.
            With info_scarico
                .fk_recipiente = Me.idrec1
                .fkrecipiente_per_molitura = .fk_recipiente
                .lottorecipiente = Me.lottousc1
                .fk_articolo = Me.idart1
                info_carico.idlottorec = .idlottorec
                info_carico.fk_recipiente = .fk_recipiente
                info_carico.fkrecipiente_per_molitura = .fkrecipiente_per_molitura
                info_carico.lottorecipiente = .lottorecipiente
            End With

        End If
        ' Date and time are set after the prefill branch and follow the attiva_orario rule of iaz
        ' loaded above.
        txtdtopz.Text = Date.Today
        If Not iaz.attiva_orario Then
            txtora.Text = "00:00"
        Else
            Dim adesso As Date = Date.Now
            txtora.Text = adesso.Hour.ToString("00") + ":" + adesso.Minute.ToString("00")
        End If

        ' Only the yearly counter is suggested at start; txtnum stays empty until carica_art finds
        ' a rule and suggerisci_contatore_generale fills it.
        suggerisci_contatore_anno()
    End Sub
    Private Sub scarica_recipiente()
        ' The container picker is built from the warehouse id and name, so a warehouse has to be
        ' chosen before it can open.
        If info_scarico.fk_magazzino = 0 Then
            MsgBox("Specificare prima il magazzino", MsgBoxStyle.Exclamation, "DrateZo")
            Return
        End If
        Dim view_recipienti As New view_lista_recipienti(info_scarico.fk_magazzino, cmbmagazzino.Text)
        ' The picker receives this form's operation date and time and is flagged as opened from
        ' another form.
        view_recipienti.data_proveniente_da_altri_form = True
        view_recipienti.txtdtop.Text = txtdtopz.Text
        view_recipienti.txtora.Text = txtora.Text

        ' Grid columns read from the chosen row: 0 container id, 1 container text, 2 and 3 article
        ' text, 4 annata (copied to both sides), 8 quantity, 12 article id, 13 lot. Reordering the
        ' columns of view_lista_recipienti would break these indices.
        If view_recipienti.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtrecscarico.Text = view_recipienti.dtgrid.Item(1, view_recipienti.dtgrid.CurrentCell.RowIndex).Value
            txtqtascarico.Text = view_recipienti.dtgrid.Item(8, view_recipienti.dtgrid.CurrentCell.RowIndex).Value
            txtannatascarico.Text = view_recipienti.dtgrid.Item(4, view_recipienti.dtgrid.CurrentCell.RowIndex).Value
            txtannatacarico.Text = view_recipienti.dtgrid.Item(4, view_recipienti.dtgrid.CurrentCell.RowIndex).Value
            txtarticoloscarico.Text = view_recipienti.dtgrid.Item(2, view_recipienti.dtgrid.CurrentCell.RowIndex).Value & " " & view_recipienti.dtgrid.Item(3, view_recipienti.dtgrid.CurrentCell.RowIndex).Value

            With info_scarico
                ' The load record gets the same container and lot as the unload record but not an
                ' article; callers clear info_carico.fk_articolo before this runs, so carica_art
                ' has to be repeated.
                .fk_recipiente = view_recipienti.dtgrid.Item(0, view_recipienti.dtgrid.CurrentCell.RowIndex).Value
                .fk_articolo = view_recipienti.dtgrid.Item(12, view_recipienti.dtgrid.CurrentCell.RowIndex).Value
                .fkrecipiente_per_molitura = .fk_recipiente

                .lottorecipiente = view_recipienti.dtgrid.Item(13, view_recipienti.dtgrid.CurrentCell.RowIndex).Value
                info_carico.fk_recipiente = .fk_recipiente
                info_carico.fkrecipiente_per_molitura = .fkrecipiente_per_molitura
                info_carico.lottorecipiente = .lottorecipiente
            End With

        End If

    End Sub
    ''' <summary>
    ''' Loads an article by id through manager_tabella_articoli and copies its description, unit and
    ''' SIAN classification into info_scarico, mirroring dettaglio_articolo_carico but without the
    ''' registro check; any error is only reported in a message box.
    ''' </summary>
    Private Sub dettaglio_articolo_scarico(ByVal idarticolo As Object)
        Try
            Dim gestore As New manager_tabella_articoli(Module1.stringa_di_connesione)
            Dim record_articoli As New tabella_articoli
            record_articoli.id_prodotto = idarticolo
            record_articoli = gestore.dettagli_record(record_articoli)
            gestore = Nothing
            With info_scarico
                .fk_articolo = record_articoli.id_prodotto
                .descrizione_articolo = record_articoli.descrizione
                .um = record_articoli.descrizione_um
                .fk_categoria_sian = record_articoli.fk_categoria_sian
                .fk_origine_sian = record_articoli.fk_origine_sian
                .descrizione_origine_specifica_sian = record_articoli.descrizione_origine_specifica_sian
                .prima_spremitura = record_articoli.prima_spremitura
                .estratto_freddo = record_articoli.estratto_a_freddo
                .biologico = record_articoli.biologico
                .fk_cultivar = record_articoli.fk_cultivar
                .conto_terzi = record_articoli.conto_terzi
                .in_conversione = record_articoli.in_conversione
                .fk_registro = record_articoli.fkregistro
            End With
            txtarticoloscarico.Text = record_articoli.descrizione
            ' The cultivar is appended with a " - " separator, whereas the load side uses a plain
            ' space.
            If record_articoli.descrizione_cultivar <> "" Then
                txtarticoloscarico.Text = txtarticoloscarico.Text + " - " + record_articoli.descrizione_cultivar
            End If
            record_articoli = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try

    End Sub

    Private Sub btncercarecscar_Click(sender As Object, e As EventArgs) Handles btncercarecscar.Click
        ' A new unload container can change which load articles are allowed, so the load article
        ' is cleared before the picker opens, even if the picker is then cancelled.
        txtartcar.Text = ""
        info_carico.fk_articolo = 0
        scarica_recipiente()
    End Sub

    Private Sub btnaggmag_Click(sender As Object, e As EventArgs) Handles btnaggmag.Click
        ' Changing warehouse clears both containers and the load article text; the picker then
        ' sets fk_magazzino on both records.
        txtrecscarico.Text = ""
        txtartcar.Text = ""
        info_carico.fk_recipiente = 0
        info_scarico.fk_recipiente = 0
        carica_magazzini()
    End Sub

    Private Sub btnnuovo_Click(sender As Object, e As EventArgs) Handles btnnuovo.Click
        ' Returns to insert mode: boxes and records are cleared, then the year counter and default
        ' warehouse are reloaded; no causale number is suggested because no nomeclatore is known
        ' until carica_art runs.
        azzera_campi()
        azzera_variabili()
        suggerisci_contatore_anno()
        carica_magazzino_predefinito()
        Me.nuovo = True
    End Sub

    ''' <summary>
    ''' Picks the load article and checks that a tabella_regole_olio_sfuso rule exists for the pair
    ''' (unload article, load article) with recipiente_destinazione "="; the rule is what gives both
    ''' records their fk_nomeclatore, which btnsalva_Click later uses to advance the causale
    ''' counter.
    ''' </summary>
    Private Sub carica_art()
        carica_articolo()
        ' The check below runs whenever fk_articolo is nonzero, including when the picker was
        ' cancelled and an article chosen earlier is still set.
        If info_carico.fk_articolo = 0 Then Return

        Dim regola As New tabella_regole_olio_sfuso
        Dim regole As New List(Of tabella_regole_olio_sfuso)
        Dim controllo As New manager_regole_olio_sfuso(Module1.stringa_di_connesione)
        With regola
            .recipiente_destinazione = "="
            .fkarticoloscarico = info_scarico.fk_articolo
            .fkarticolocarico = info_carico.fk_articolo
        End With
        regole = controllo.elenco_record(regola)
        regola = Nothing
        controllo = Nothing
        ' A Nothing result and an empty list both mean the pair is not allowed; the load article
        ' is cleared so the "articolo di carico" check in btnsalva_Click blocks saving.
        If IsNothing(regole) OrElse regole.Count = 0 Then
            MsgBox("Attenzione operazione incompatibile", MsgBoxStyle.Critical, "DrateZo")
            txtartcar.Text = ""
            info_carico.fk_articolo = 0
            Return
        End If
        ' Only the first rule is used; when several rules match, the order returned by
        ' elenco_record decides which nomeclatore is taken.
        info_carico.fk_nomeclatore = regole(0).fknomeclatore1
        info_scarico.fk_nomeclatore = regole(0).fknomeclatore1
        ' suggerisci_contatore_generale also skips when txtnum already has text, so picking
        ' another article after a number was suggested keeps the old number; clear the box first
        ' to get a new suggestion.
        If Me.nuovo Then suggerisci_contatore_generale()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Same action as F1 in txtartcar.
        carica_art()
    End Sub

    Private Sub carica_articolo()
        Try
            Dim vista As New view_lista_prodotti_sian

            ' Column 0 of the chosen row is the article id handed to dettaglio_articolo_carico;
            ' the picker is closed only on the OK path.
            If vista.ShowDialog = Windows.Forms.DialogResult.OK Then
                dettaglio_articolo_carico(vista.dtgrid.Item(0, vista.dtgrid.CurrentCell.RowIndex).Value)
                vista.Close()
                vista = Nothing

            End If

        Catch ex As Exception
            ' On error the load article is cleared, so carica_art stops at its fk_articolo test.
            txtartcar.Text = ""
            info_carico.fk_articolo = 0
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")

        End Try
    End Sub
    ''' <summary>
    ''' Aggiorna tutte le informazioni del prodotto selezionato dalla lista
    ''' </summary>
    Private Sub dettaglio_articolo_carico(ByVal idarticolo As Object)
        Try
            Dim gestore As New manager_tabella_articoli(Module1.stringa_di_connesione)
            Dim record_articoli As New tabella_articoli
            record_articoli.id_prodotto = idarticolo
            record_articoli = gestore.dettagli_record(record_articoli)
            gestore = Nothing

            ' Articles with fkregistro 0 skip this check; others are accepted only when the
            ' registro's recipienti flag is True. If the registro record comes back Nothing, the
            ' article is accepted.
            If record_articoli.fkregistro > 0 Then
                Dim gestoreR As New manager_tabella_registro_movimenti(Module1.stringa_di_connesione)
                Dim recordR As New tabella_registro_movimenti
                recordR.id_registro = record_articoli.fkregistro
                recordR = gestoreR.dettagli_record(recordR)
                gestoreR = Nothing
                If Not IsNothing(recordR) Then
                    If Not recordR.recipienti Then
                        MsgBox("Attenzione specificare un articolo con il registro recipiente", MsgBoxStyle.Exclamation, "DrateZo")
                        recordR = Nothing
                        record_articoli = Nothing
                        ' Returning here leaves info_carico and txtartcar unchanged.
                        Return
                    End If
                End If

            End If
            ' Copies description, unit and SIAN classification of the chosen article into the load
            ' record; btnsalva_Click saves them as they are.
            With info_carico
                .fk_articolo = record_articoli.id_prodotto
                .descrizione_articolo = record_articoli.descrizione
                .um = record_articoli.descrizione_um
                .fk_categoria_sian = record_articoli.fk_categoria_sian
                .fk_origine_sian = record_articoli.fk_origine_sian
                .descrizione_origine_specifica_sian = record_articoli.descrizione_origine_specifica_sian
                .prima_spremitura = record_articoli.prima_spremitura
                .estratto_freddo = record_articoli.estratto_a_freddo
                .biologico = record_articoli.biologico
                .fk_cultivar = record_articoli.fk_cultivar
                .conto_terzi = record_articoli.conto_terzi
                .in_conversione = record_articoli.in_conversione
                .fk_registro = record_articoli.fkregistro
            End With
            txtartcar.Text = record_articoli.descrizione
            ' The cultivar, when present, is appended after a space, e.g. description "A" with
            ' cultivar "B" shows "A B".
            If record_articoli.descrizione_cultivar <> "" Then
                txtartcar.Text = txtartcar.Text + " " + record_articoli.descrizione_cultivar
            End If
            record_articoli = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try

    End Sub

    Private Sub btnsalva_Click(sender As Object, e As EventArgs) Handles btnsalva.Click

        ' Date and time boxes are joined with a space and checked together with IsDate, so a bad
        ' time also blocks saving.
        Dim data As String = txtdtopz.Text & " " & txtora.Text
        If Not IsDate(data) Then
            MsgBox("Specificare una data corretta", MsgBoxStyle.Exclamation, "DrateZo")
            Return
        End If

        ' Non-numeric quantity text is replaced by 0, which the zero check below then rejects;
        ' e.g. an empty box ends with the "quantità superiore a zero" message.
        If Not IsNumeric(txtqtascarico.Text) Then
            txtqtascarico.Text = 0
        End If

        ' txtnum is normally filled by suggerisci_contatore_generale after carica_art finds a
        ' rule, or typed after unlocking it from the menu.
        If Not IsNumeric(txtnum.Text) Then
            MsgBox("Specificare numero operazione", MsgBoxStyle.Exclamation, "DrateZo")
            Return
        End If

        If info_carico.fk_articolo = 0 Then
            MsgBox("Specificare l'articolo di carico", MsgBoxStyle.Exclamation, "DrateZo")
            Return
        End If

        ' The text is compared with 0 through VB's implicit conversion, so any numeric text equal
        ' to zero is refused.
        If txtqtascarico.Text = 0 Then
            MsgBox("Specificare una quantità superiore a zero", MsgBoxStyle.Exclamation, "DrateZo")
            Return
        End If

        ' Both annate are read from the boxes before the comparison below.
        info_scarico.annata = txtannatascarico.Text

        info_carico.annata = txtannatacarico.Text

        ' Same article and same annata on both sides is refused; e.g. article 7 with annata "X" on
        ' both sides is rejected, while article 7 with a different load annata passes.
        If info_scarico.fk_articolo = info_carico.fk_articolo And info_scarico.annata = info_carico.annata Then
            MsgBox("Attenzione operazione incompatibile", MsgBoxStyle.Critical, "DrateZo")
            Return
        End If

        Dim aziona As New manager_tabella_movimenti_magazzino(Module1.stringa_di_connesione)
        ' The company record is read again at save time, so the lot and stock-check flags come
        ' from their current stored values rather than from iaz read in Load.
        Dim azienda As New tabella_azienda
        With azienda
            .id_azienda = 1
            Dim gestoreA As New manager_tabella_azienda(Module1.stringa_di_connesione)
            azienda = gestoreA.dettagli_record(azienda)
        End With

        ' With lavora_lotti_recipiente set, a nonzero container without a lot asks for
        ' confirmation; the load side is asked first, then the unload side, and No on either stops
        ' before anything is written.
        If azienda.lavora_lotti_recipiente And info_carico.fk_recipiente <> 0 And info_carico.lottorecipiente = "" Then
            Dim risposta As Integer = MsgBox("Attenzione non hai assegnato il lotto al recipiente.Vuoi proseguire?", MsgBoxStyle.YesNo, "DrateZo")
            If risposta = vbNo Then
                Return
            End If
        End If
        If azienda.lavora_lotti_recipiente And info_scarico.fk_recipiente <> 0 And info_scarico.lottorecipiente = "" Then
            Dim risposta As Integer = MsgBox("Attenzione il recipiente di scarico non ha un lotto.Vuoi proseguire?", MsgBoxStyle.YesNo, "DrateZo")
            If risposta = vbNo Then
                Return
            End If
        End If
        ' The stock-check setting is given to the unload record only.
        info_scarico.disattiva_controllo_giacenza_articoli = azienda.disattiva_controllo_giacenze
        azienda = Nothing

        With info_scarico

            ' In insert mode each record gets its id_magazzino from its own contatore_record call
            ' and the year from My.Settings; in edit mode the ids and year loaded by
            ' btncerca_Click or carica_ultima_operazione are kept.
            If Me.nuovo Then
                .id_magazzino = aziona.contatore_record(My.Settings.anno_esercizio_incorso)
                .anno = My.Settings.anno_esercizio_incorso
                ' The SIAN operation number is computed once from the date text and the unload
                ' warehouse and copied to the load record below.
                .numero_operazioni_sian = aziona.contatore_numero_operazione_sian(txtdtopz.Text, .fk_magazzino)
            End If

            ' Both records receive the same yearly number, causale number and timestamp; the
            ' unload record carries the quantity in scarico and the load record the same quantity
            ' in carico, each with the other column set to 0.
            .numero_operazione = txtnmanno.Text
            .cod_operazione_causale = txtnum.Text
            .data_operazione = txtdtopz.Text & " " & txtora.Text
            .scarico = txtqtascarico.Text
            .carico = 0
            .annata = txtannatascarico.Text
        End With
        With info_carico
            If Me.nuovo Then
                .id_magazzino = aziona.contatore_record(My.Settings.anno_esercizio_incorso)
                .anno = My.Settings.anno_esercizio_incorso
                .numero_operazioni_sian = info_scarico.numero_operazioni_sian
            End If

            .numero_operazione = txtnmanno.Text
            .cod_operazione_causale = txtnum.Text
            .data_operazione = txtdtopz.Text & " " & txtora.Text
            .carico = txtqtascarico.Text
            .scarico = 0
            .annata = txtannatacarico.Text
        End With

        ' Each record names the other's container as its destination.
        info_scarico.fk_rec_destinazione = info_carico.fk_recipiente
        info_carico.fk_rec_destinazione = info_scarico.fk_recipiente

        ' id_operazione_precedente cross-links the pair; btncerca_Click and
        ' carica_ultima_operazione follow it from the unload record to find the load record.
        If Me.nuovo Then
            info_scarico.id_operazione_precedente = info_carico.id_magazzino
            info_carico.id_operazione_precedente = info_scarico.id_magazzino
            ' Both records go to inserimento_record in one call; if it returns False nothing is
            ' reset and no message is shown here, so the form keeps its data.
            If aziona.inserimento_record(info_scarico, info_carico) Then
                MsgBox("Inserimento avvenuto con successo", MsgBoxStyle.Information, "DrateZo")
                Dim gestore As New manager_tabella_nomeclatore_magazzino(Module1.stringa_di_connesione)
                ' After a successful insert the nomeclatore's counter is advanced to the number
                ' just used; if that fails the movement stays saved and only a warning is shown.
                If Not gestore.aggiorna_numero_operazione(info_scarico.fk_nomeclatore, info_scarico.cod_operazione_causale) Then
                    MsgBox("Attenzione l'operazione è stata inserita" & vbCrLf & _
                           "ma il progressivo di operazione non è stato aggiornato" & vbCrLf & _
                           "controllare il contatore delle operazioni e contattare l'assistenza ", MsgBoxStyle.Exclamation, "DrateZo")

                End If
                ' Reset order matters: azzera_variabili clears fk_magazzino, which
                ' carica_magazzino_predefinito then sets again, and nuovo is restored to True
                ' last.
                azzera_campi()
                azzera_variabili()
                suggerisci_contatore_anno()
                carica_magazzino_predefinito()
                Me.nuovo = True
            End If
        Else
            ' In edit mode both records, including every member loaded from the database, are
            ' passed to aggiornamento_record.
            If aziona.aggiornamento_record(info_scarico, info_carico) Then
                MsgBox("Aggiornamento avvenuto con successo", MsgBoxStyle.Information, "DrateZo")
                azzera_campi()
                azzera_variabili()
                suggerisci_contatore_anno()
                carica_magazzino_predefinito()
                Me.nuovo = True
            End If
        End If

    End Sub

    Private Sub btnelimina_Click(sender As Object, e As EventArgs) Handles btnelimina.Click
        Dim msg As Integer
        msg = MsgBox("Sei sicuro di voler eliminare il record selezionato", _
                     MsgBoxStyle.YesNo, "Elimina")
        ' The confirmation is asked even in insert mode, where answering Yes then does nothing.
        If msg = vbNo Then
            Return
        End If

        ' Deletion needs edit mode and a loaded id; only info_scarico is passed to elimina_record.
        If info_scarico.id_magazzino > 0 And Me.nuovo = False Then
            Dim gestore As New manager_tabella_movimenti_magazzino(Module1.stringa_di_connesione)
            If gestore.elimina_record(info_scarico) Then
                Me.nuovo = True
                azzera_campi()
                azzera_variabili()
                suggerisci_contatore_anno()
                carica_magazzino_predefinito()
            End If
        End If
    End Sub

    Private Sub btncerca_Click(sender As Object, e As EventArgs) Handles btncerca.Click
        ' This local iaz hides the field of the same name and is used only for its frantoiano
        ' flag.
        Dim iaz As New tabella_azienda
        iaz.id_azienda = 1
        Dim gestore As New manager_tabella_azienda(Module1.stringa_di_connesione)
        iaz = gestore.dettagli_record(iaz)
        ' When frantoiano is set both checkboxes of the list are ticked before it opens;
        ' view_lst_1 is a field, so the ticks remain for later searches.
        If iaz.frantoiano Then
            Me.view_lst_1.chksolocambicateg.Checked = True
            Me.view_lst_1.chksolodeclass.Checked = True
        End If
        iaz = Nothing
        gestore = Nothing
        If Me.view_lst_1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' A row whose column 0 is 0 is refused with the document message.
            If Me.view_lst_1.dtgrid.Item(0, view_lst_1.dtgrid.CurrentCell.RowIndex).Value = 0 Then
                MsgBox("Attenzione non puoi modificare i dati di un documento da questa videata", MsgBoxStyle.Exclamation, "Errore")
                Return
            End If
            ' A row with an empty column 5 is refused as a movement type that can't be changed
            ' here.
            If Me.view_lst_1.dtgrid.Item(5, view_lst_1.dtgrid.CurrentCell.RowIndex).Value = "" Then
                MsgBox("Attenzione non puoi modificare questo tipo di movimento da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                Return
            End If
            ' Boxes and records are cleared and edit mode is set before loading; if loading then
            ' fails at the first record, the form stays cleared with nuovo False.
            azzera_campi()
            azzera_variabili()
            Me.nuovo = False
            Dim aziona As New manager_tabella_movimenti_magazzino(Module1.stringa_di_connesione)
            Dim rs As New tabella_movimenti_magazzino
            ' The movement id is taken from column 0 and its year from column 23.
            rs.id_magazzino = Me.view_lst_1.dtgrid.Item(0, view_lst_1.dtgrid.CurrentCell.RowIndex).Value
            rs.anno = Me.view_lst_1.dtgrid.Item(23, view_lst_1.dtgrid.CurrentCell.RowIndex).Value
            rs = aziona.dettagli_record(rs)
            If Not IsNothing(rs) Then
                txtora.Text = rs.data_operazione.ToString("HH:mm")

                ' The loaded record replaces info_scarico as a whole, so all its stored members,
                ' fk_nomeclatore and id_operazione_precedente included, reach the update in
                ' btnsalva_Click. The selected row is treated as the unload side;
                ' carica_ultima_operazione additionally checks carico and fk_nomeclatore.
                info_scarico = rs
                With info_scarico
                    txtdtopz.Text = .data_operazione.ToString("dd/MM/yyyy")
                    txtnmanno.Text = .numero_operazione
                    txtnum.Text = .cod_operazione_causale
                    cmbmagazzino.Text = .descrizione_magazzino
                    txtrecscarico.Text = .descrizione_recipiente
                    txtarticoloscarico.Text = .descrizione_articolo
                    If .descrizione_cultivar <> "" Then txtarticoloscarico.Text = txtarticoloscarico.Text + " " + .descrizione_cultivar
                    txtannatascarico.Text = .annata
                    txtqtascarico.Text = .scarico
                End With
            Else
                MsgBox("Attenzione impossibile modificare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                Return
            End If

            ' The load record is found through id_operazione_precedente in the same year; if it is
            ' missing, btnnuovo_Click puts the form back into insert mode.
            Dim rc As New tabella_movimenti_magazzino
            rc.id_magazzino = rs.id_operazione_precedente
            rc.anno = rs.anno
            rc = aziona.dettagli_record(rc)
            If IsNothing(rc) Then
                MsgBox("Attenzione impossibile modificare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                btnnuovo_Click(Nothing, EventArgs.Empty)
                Return
            End If
            info_carico = rc
            With info_carico
                txtartcar.Text = .descrizione_articolo
                If .descrizione_cultivar <> "" Then txtartcar.Text = txtartcar.Text + " " + .descrizione_cultivar
                txtannatacarico.Text = info_carico.annata
            End With

        End If

    End Sub

    ''' <summary>
    ''' Stores the prefill values for view_declassa_Load before InitializeComponent builds the
    ''' controls; passing 0 for both idmag and idrec opens the form empty with the default
    ''' warehouse.
    ''' </summary>
    Public Sub New(ByVal rec As String, ByVal idrec As Integer, ByVal idmag As Integer, ByVal mag As String, ByVal art As String, ByVal tipologia As String, ByVal annata As String, ByVal giac As Double, ByVal idart As Integer, ByVal lottousc As String)
        Me.rec1 = rec
        Me.idrec1 = idrec
        Me.idmag1 = idmag
        Me.mag1 = mag
        Me.art1 = art
        Me.tipologia1 = tipologia
        Me.annata1 = annata
        Me.giac1 = giac
        Me.idart1 = idart
        Me.lottousc1 = lottousc
        InitializeComponent()
    End Sub

    Private Sub txtnmanno_GotFocus(sender As Object, e As EventArgs) Handles txtnmanno.GotFocus
        ' Focus colours used throughout: Bisque while a box has focus, WhiteSmoke after it loses
        ' it (txtdtopz goes back to White).
        txtnmanno.BackColor = Color.Bisque
    End Sub

    Private Sub txtnmanno_KeyDown(sender As Object, e As KeyEventArgs) Handles txtnmanno.KeyDown
        ' Enter moves focus along the chain txtnmanno, txtnum, txtdtopz, txtora, cmbmagazzino,
        ' txtrecscarico, txtarticoloscarico, txtannatascarico, txtqtascarico, txtartcar,
        ' txtannatacarico.
        If e.KeyCode = Keys.Enter Then
            txtnum.Focus()
        End If
    End Sub

    Private Sub txtnmanno_LostFocus(sender As Object, e As EventArgs) Handles txtnmanno.LostFocus
        txtnmanno.BackColor = Color.WhiteSmoke
    End Sub

    Private Sub txtnmanno_TextChanged(sender As Object, e As EventArgs) Handles txtnmanno.TextChanged

    End Sub

    Private Sub txtnum_GotFocus(sender As Object, e As EventArgs) Handles txtnum.GotFocus
        txtnum.BackColor = Color.Bisque
    End Sub

    Private Sub txtnum_KeyDown(sender As Object, e As KeyEventArgs) Handles txtnum.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtdtopz.Focus()
        End If
    End Sub

    Private Sub txtnum_LostFocus(sender As Object, e As EventArgs) Handles txtnum.LostFocus
        txtnum.BackColor = Color.WhiteSmoke
    End Sub

    Private Sub txtnum_TextChanged(sender As Object, e As EventArgs) Handles txtnum.TextChanged

    End Sub

    Private Sub txtora_GotFocus(sender As Object, e As EventArgs) Handles txtora.GotFocus
        ' The whole masked time is selected on focus so typing replaces it.
        txtora.SelectionStart = 0
        txtora.SelectionLength = txtora.TextLength
        txtora.BackColor = Color.Bisque
    End Sub

    Private Sub txtora_KeyDown(sender As Object, e As KeyEventArgs) Handles txtora.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmbmagazzino.Focus()
        End If
    End Sub

    Private Sub txtora_LostFocus(sender As Object, e As EventArgs) Handles txtora.LostFocus
        txtora.BackColor = Color.WhiteSmoke
    End Sub

    Private Sub txtora_MaskInputRejected(sender As Object, e As MaskInputRejectedEventArgs) Handles txtora.MaskInputRejected

    End Sub

    Private Sub cmbmagazzino_GotFocus(sender As Object, e As EventArgs) Handles cmbmagazzino.GotFocus
        cmbmagazzino.BackColor = Color.Bisque
    End Sub

    Private Sub cmbmagazzino_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbmagazzino.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtrecscarico.Focus()
        End If
        ' F1 opens the warehouse picker through carica_magazzini directly; unlike btnaggmag_Click,
        ' the containers are not cleared first.
        If e.KeyCode = Keys.F1 Then
            carica_magazzini()
        End If
    End Sub

    Private Sub cmbmagazzino_LostFocus(sender As Object, e As EventArgs) Handles cmbmagazzino.LostFocus
        cmbmagazzino.BackColor = Color.WhiteSmoke
    End Sub

    Private Sub cmbmagazzino_TextChanged(sender As Object, e As EventArgs) Handles cmbmagazzino.TextChanged
    End Sub

    Private Sub txtrecscarico_GotFocus(sender As Object, e As EventArgs) Handles txtrecscarico.GotFocus
        txtrecscarico.BackColor = Color.Bisque
    End Sub

    Private Sub txtrecscarico_KeyDown(sender As Object, e As KeyEventArgs) Handles txtrecscarico.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtarticoloscarico.Focus()
        End If
        ' F1 does the same as btncercarecscar_Click: clears the load article, then opens the
        ' container picker.
        If e.KeyCode = Keys.F1 Then
            txtartcar.Text = ""
            info_carico.fk_articolo = 0
            scarica_recipiente()
        End If
    End Sub

    Private Sub txtrecscarico_LostFocus(sender As Object, e As EventArgs) Handles txtrecscarico.LostFocus
        txtrecscarico.BackColor = Color.WhiteSmoke
    End Sub

    Private Sub txtrecscarico_TextChanged(sender As Object, e As EventArgs) Handles txtrecscarico.TextChanged
    End Sub

    Private Sub txtarticoloscarico_GotFocus(sender As Object, e As EventArgs) Handles txtarticoloscarico.GotFocus
        txtarticoloscarico.BackColor = Color.Bisque
    End Sub

    Private Sub txtarticoloscarico_KeyDown(sender As Object, e As KeyEventArgs) Handles txtarticoloscarico.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtannatascarico.Focus()
        End If
    End Sub

    Private Sub txtarticoloscarico_LostFocus(sender As Object, e As EventArgs) Handles txtarticoloscarico.LostFocus
        txtarticoloscarico.BackColor = Color.WhiteSmoke
    End Sub

    Private Sub txtarticoloscarico_TextChanged(sender As Object, e As EventArgs) Handles txtarticoloscarico.TextChanged
    End Sub

    Private Sub txtannatascarico_GotFocus(sender As Object, e As EventArgs) Handles txtannatascarico.GotFocus
        txtannatascarico.BackColor = Color.Bisque
    End Sub

    Private Sub txtannatascarico_KeyDown(sender As Object, e As KeyEventArgs) Handles txtannatascarico.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtqtascarico.Focus()
        End If
    End Sub

    Private Sub txtannatascarico_LostFocus(sender As Object, e As EventArgs) Handles txtannatascarico.LostFocus
        txtannatascarico.BackColor = Color.WhiteSmoke
    End Sub

    Private Sub txtannatascarico_TextChanged(sender As Object, e As EventArgs) Handles txtannatascarico.TextChanged
    End Sub

    Private Sub txtqtascarico_GotFocus(sender As Object, e As EventArgs) Handles txtqtascarico.GotFocus
        txtqtascarico.BackColor = Color.Bisque
    End Sub

    Private Sub txtqtascarico_KeyDown(sender As Object, e As KeyEventArgs) Handles txtqtascarico.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtartcar.Focus()
        End If
    End Sub

    Private Sub txtqtascarico_LostFocus(sender As Object, e As EventArgs) Handles txtqtascarico.LostFocus
        txtqtascarico.BackColor = Color.WhiteSmoke
    End Sub

    Private Sub txtqtascarico_TextChanged(sender As Object, e As EventArgs) Handles txtqtascarico.TextChanged
    End Sub

    Private Sub txtartcar_GotFocus(sender As Object, e As EventArgs) Handles txtartcar.GotFocus
        txtartcar.BackColor = Color.Bisque
    End Sub

    Private Sub txtartcar_KeyDown(sender As Object, e As KeyEventArgs) Handles txtartcar.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtannatacarico.Focus()
        End If
        ' F1 runs the same article pick and rule check as Button1_Click.
        If e.KeyCode = Keys.F1 Then
            carica_art()
        End If

    End Sub

    Private Sub txtartcar_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtartcar.KeyPress

    End Sub

    Private Sub txtartcar_LostFocus(sender As Object, e As EventArgs) Handles txtartcar.LostFocus
        txtartcar.BackColor = Color.WhiteSmoke
    End Sub

    Private Sub txtartcar_TextChanged(sender As Object, e As EventArgs) Handles txtartcar.TextChanged
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click


    End Sub

    ''' <summary>
    ''' Opens movement id of the current year in edit mode. Only a row whose fk_nomeclatore is -13
    ''' or -15 and whose carico is not above 0 is accepted; the load record is then fetched through
    ''' id_operazione_precedente.
    ''' </summary>
    Private Sub carica_ultima_operazione(ByVal id As Integer)
        Try
            ' Clearing and setting nuovo to False come first, so a refused row leaves the form
            ' empty in edit mode.
            azzera_campi()
            azzera_variabili()
            Me.nuovo = False
            Dim azienda As New manager_tabella_movimenti_magazzino(Module1.stringa_di_connesione)
            Dim rs As New tabella_movimenti_magazzino
            rs.id_magazzino = id
            rs.anno = My.Settings.anno_esercizio_incorso
            rs = azienda.dettagli_record(rs)
            If Not IsNothing(rs) Then
                If rs.fk_nomeclatore = -13 Or rs.fk_nomeclatore = -15 Then
                    ' A row with carico above 0 is a load record; the pair must be opened from its
                    ' unload row.
                    If rs.carico > 0 Then
                        MsgBox("Specificare il rigo di scarico", MsgBoxStyle.Exclamation, "DrateZo")
                        Return
                    End If
                    ' The time is read before the record is assigned, and the date is shown as
                    ' day/month/year.
                    txtora.Text = rs.data_operazione.ToString("HH:mm")
                    info_scarico = rs

                    With info_scarico
                        txtdtopz.Text = .data_operazione.ToString("dd/MM/yyyy")
                        txtnmanno.Text = .numero_operazione
                        txtnum.Text = .cod_operazione_causale
                        cmbmagazzino.Text = .descrizione_magazzino
                        txtrecscarico.Text = .descrizione_recipiente
                        txtarticoloscarico.Text = .descrizione_articolo
                        If .descrizione_cultivar <> "" Then txtarticoloscarico.Text = txtarticoloscarico.Text + " " + .descrizione_cultivar
                        txtannatascarico.Text = .annata
                        txtqtascarico.Text = .scarico
                    End With
                Else
                    MsgBox("Attenzione impossibile modificare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                    Return
                End If

                ' The load record is fetched by id_operazione_precedente in the same year as the
                ' unload record.
                Dim rc As New tabella_movimenti_magazzino
                rc.id_magazzino = rs.id_operazione_precedente
                rc.anno = rs.anno
                rc = azienda.dettagli_record(rc)
                info_carico = rc
                With info_carico
                    txtartcar.Text = .descrizione_articolo
                    If .descrizione_cultivar <> "" Then txtartcar.Text = txtartcar.Text + " " + .descrizione_cultivar
                    txtannatacarico.Text = .annata
                End With
            End If
        Catch ex As Exception
            ' Any error shows the message and disposes the whole form.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    Private Sub CambioCategoriaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CambioCategoriaToolStripMenuItem.Click
        Try
            Dim rs As Integer

            Dim aziona As New manager_tabella_movimenti_magazzino(Module1.stringa_di_connesione)

            ' Asks ultimo_numero_id_da_magazzino1_e_nomeclatore for the id with nomeclatore -15 in
            ' the current year and opens it; a result of 0 or less leaves the form as it is.
            rs = aziona.ultimo_numero_id_da_magazzino1_e_nomeclatore(My.Settings.anno_esercizio_incorso, -15)

            If rs > 0 Then carica_ultima_operazione(rs)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")

        End Try

    End Sub

    Private Sub CambioOrigineToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CambioOrigineToolStripMenuItem.Click
        Try
            Dim rs As Integer

            Dim aziona As New manager_tabella_movimenti_magazzino(Module1.stringa_di_connesione)

            ' Same as the menu item above but with nomeclatore -13.
            rs = aziona.ultimo_numero_id_da_magazzino1_e_nomeclatore(My.Settings.anno_esercizio_incorso, -13)

            If rs > 0 Then carica_ultima_operazione(rs)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")

        End Try

    End Sub

    Private Sub btnannatt_Click(sender As Object, e As EventArgs) Handles btnannatt.Click
        Try
            Dim view_annate As New view_lista_annate
            ' Only the load annata text is set, from descrizione_annata of the chosen
            ' tabella_annata; errors are ignored.
            If view_annate.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim record_annata As New tabella_annata
                Dim gestore_annata As New manager_tabella_annata(Module1.stringa_di_connesione)
                record_annata.id_annata = view_annate.dtgrid.Item(0, view_annate.dtgrid.CurrentCell.RowIndex).Value
                record_annata = gestore_annata.dettagli_record(record_annata)
                txtannatacarico.Text = record_annata.descrizione_annata
            End If
            view_annate.Close()
            view_annate = Nothing
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnannullannata_Click(sender As Object, e As EventArgs) Handles btnannullannata.Click
        ' An empty load annata is allowed; btnsalva_Click only compares it with the unload annata.
        txtannatacarico.Text = ""
    End Sub

    Private Sub txtannatacarico_GotFocus(sender As Object, e As EventArgs) Handles txtannatacarico.GotFocus
        txtannatacarico.BackColor = Color.Bisque
    End Sub

    Private Sub txtannatacarico_LostFocus(sender As Object, e As EventArgs) Handles txtannatacarico.LostFocus
        txtannatacarico.BackColor = Color.WhiteSmoke
    End Sub

    Private Sub txtannatacarico_TextChanged(sender As Object, e As EventArgs) Handles txtannatacarico.TextChanged

    End Sub

    Private Sub txtdtopz_GotFocus(sender As Object, e As EventArgs) Handles txtdtopz.GotFocus
        txtdtopz.BackColor = Color.Bisque
        txtdtopz.SelectionStart = 0
        txtdtopz.SelectionLength = txtdtopz.TextLength
    End Sub

    Private Sub txtdtopz_KeyDown(sender As Object, e As KeyEventArgs) Handles txtdtopz.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtora.Focus()
        End If
    End Sub

    Private Sub txtdtopz_LostFocus(sender As Object, e As EventArgs) Handles txtdtopz.LostFocus
        txtdtopz.BackColor = Color.White
    End Sub

    Private Sub txtdtopz_MaskInputRejected(sender As Object, e As MaskInputRejectedEventArgs) Handles txtdtopz.MaskInputRejected

    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Try
            Dim view_annate As New view_lista_annate
            ' Same picker as btnannatt_Click, but it sets the unload annata.
            If view_annate.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim record_annata As New tabella_annata
                Dim gestore_annata As New manager_tabella_annata(Module1.stringa_di_connesione)
                record_annata.id_annata = view_annate.dtgrid.Item(0, view_annate.dtgrid.CurrentCell.RowIndex).Value
                record_annata = gestore_annata.dettagli_record(record_annata)
                txtannatascarico.Text = record_annata.descrizione_annata
            End If
            view_annate.Close()
            view_annate = Nothing
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Clears the unload annata text only.
        txtannatascarico.Text = ""
    End Sub

    Private Sub AbilitaPerModificaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AbilitaPerModificaToolStripMenuItem.Click
        ' Unlocks the yearly counter for manual edits; azzera_campi locks it again.
        txtnmanno.ReadOnly = False
    End Sub

    ''' <summary>
    ''' Adds a tabella_regole_olio_sfuso rule for the current unload article, load article and a
    ''' nomeclatore chosen from the list, so carica_art accepts that pair afterwards; both articles
    ''' and the nomeclatore must be nonzero.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Try
            Dim msg As Integer = MsgBox("Sei sicuro di voler procedere?", MsgBoxStyle.YesNo, "DrateZo")
            If msg = vbYes Then
                Dim vista As New view_lista_nomeclatore_sian
                If vista.ShowDialog = Windows.Forms.DialogResult.OK Then

                    Dim fk_nomeclatore As Integer = vista.dtgrid.Item(0, vista.dtgrid.CurrentCell.RowIndex).Value

                    Dim regola As New tabella_regole_olio_sfuso
                    regola.recipiente_destinazione = "="
                    regola.fkarticoloscarico = info_scarico.fk_articolo
                    regola.fkarticolocarico = info_carico.fk_articolo
                    regola.fknomeclatore1 = fk_nomeclatore
                    If regola.fkarticoloscarico = 0 Then
                        MsgBox("Attenzione l'articolo di scarico obbligatorio", MsgBoxStyle.Exclamation, "DrateZo")
                        Return
                    End If
                    If regola.fkarticolocarico = 0 Then
                        MsgBox("Attenzione l'articolo di carico obbligatorio", MsgBoxStyle.Exclamation, "DrateZo")
                        Return
                    End If
                    If regola.fknomeclatore1 = 0 Then
                        MsgBox("Attenzione causale operazione obbligatoria", MsgBoxStyle.Exclamation, "DrateZo")
                        Return
                    End If

                    Dim regole As New manager_regole_olio_sfuso(Module1.stringa_di_connesione)
                    ' The new rule's id comes from contatore_record before insertion.
                    regola.idregola = regole.contatore_record()
                    ' Whether or not the insert succeeds, the load article is cleared so the user
                    ' picks it again and carica_art repeats the rule check.
                    If Not regole.inserimento_record(regola) Then
                        txtartcar.Text = ""
                        txtannatacarico.Text = ""
                        info_carico.fk_articolo = 0
                        MsgBox("Errore inserimento", MsgBoxStyle.Information, "DrateZo")
                    Else
                        txtartcar.Text = ""
                        info_carico.fk_articolo = 0
                    End If

                End If
                vista = Nothing
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    Private Sub AbilitaPerModificaToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles AbilitaPerModificaToolStripMenuItem1.Click
        ' Unlocks the causale number for manual edits; azzera_campi locks it again.
        txtnum.ReadOnly = False
    End Sub


    Private Sub LinkLabel3_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Try
            Dim calendario_1 As New view_calendario
            ' The calendar's selected date replaces the date text; errors are ignored.
            If calendario_1.ShowDialog = Windows.Forms.DialogResult.OK Then
                txtdtopz.Text = calendario_1.dataselezionata
            End If
            calendario_1.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Creates a lot code for the load container: "L" followed by contatore_lottorecipiente padded
    ''' to five digits, e.g. 42 gives "L00042", and a value above 99999 keeps all its digits.
    ''' Nothing happens when no load container is set.
    ''' </summary>
    Private Sub tlsgeneralottorec_Click(sender As Object, e As EventArgs) Handles tlsgeneralottorec.Click
        If info_carico.fk_recipiente = 0 Then
            Return
        End If

        Dim ri As New tabella_recipienti
        ri.id_recipiente = info_carico.fk_recipiente

        Dim gestored As New manager_tabella_recipienti(Module1.stringa_di_connesione)

        ri = gestored.dettagli_record(ri)
        gestored = Nothing
        Dim gestore As New manager_tabella_movimenti_magazzino(Module1.stringa_di_connesione)
        Dim codice_lottograndine As Integer = gestore.contatore_lottorecipiente()
        gestore = Nothing
        ' Only the load record's lot changes; the unload lot stays as loaded.
        info_carico.lottorecipiente = "L" & codice_lottograndine.ToString("00000")
        ' txtrecscarico then shows the container code and the new lot, joined by " : ".
        txtrecscarico.Text = ri.codice_recipiente & " : " & info_carico.lottorecipiente


        ri = Nothing

    End Sub

    Private Sub AssegnaLottoManualeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AssegnaLottoManualeToolStripMenuItem.Click
        If info_carico.fk_recipiente = 0 Then
            Return
        End If

        ' InputBox returns an empty string both for an empty entry and for Cancel, and either one
        ' stops here.
        Dim lotto_rec As String = InputBox("Scrivi lotto", "Lotto")
        If lotto_rec = "" Then
            Return
        End If

        Dim ri As New tabella_recipienti
        ri.id_recipiente = info_carico.fk_recipiente

        Dim gestored As New manager_tabella_recipienti(Module1.stringa_di_connesione)

        ri = gestored.dettagli_record(ri)
        gestored = Nothing


        ' The typed text is used as the load lot as is; the unload lot is not changed.
        info_carico.lottorecipiente = lotto_rec
        txtrecscarico.Text = ri.codice_recipiente & " : " & info_carico.lottorecipiente


        ri = Nothing
    End Sub
End Class
