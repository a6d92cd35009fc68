' Records the transfer of a quantity from an unload container to a load container in one
' warehouse, as a linked pair of stock movements. Pickers, article rules and text boxes fill two
' tabella_movimenti_magazzino objects, info_scarico and info_carico, and btnsalva_Click writes
' them together; each record points at the other through id_operazione_precedente and
' fk_rec_destinazione. When the two articles differ, a row from manager_regole_olio_sfuso supplies
' the causal (fk_nomeclatore) and can trigger a preliminary internal pair that converts the load
' container's stock to another article. The nuovo flag decides between insert and update. After a
' successful save or delete, the form resets by calling azzera_campi, azzera_variabili,
' suggerisci_contatore_anno and carica_magazzino_predefinito in that order.
Imports ixtelio
Public Class view_sposta
    ''' <summary>
    ''' Unload side of the transfer. azzera_variabili resets its properties in place, while
    ''' btncerca_Click and carica_ultima_operazione replace the whole object with a record read from
    ''' the store.
    ''' </summary>
    Private info_scarico As New tabella_movimenti_magazzino
    ''' <summary>
    ''' Load side of the transfer. It receives the same warehouse as info_scarico, and
    ''' btnsalva_Click gives it the same quantity as carico that info_scarico gets as scarico.
    ''' </summary>
    Private info_carico As New tabella_movimenti_magazzino
    ''' <summary>
    ''' True makes btnsalva_Click allocate new ids, year and SIAN numbers and call
    ''' inserimento_record. It also allows the article-conversion step. False is set after an
    ''' existing pair is loaded and routes the save to aggiornamento_record.
    ''' </summary>
    Private nuovo As Boolean = True
    ''' <summary>
    ''' Values from the constructor, kept until view_sposta_Load. They are used there only when
    ''' idmag1 or idrec1 is nonzero, to prefill the unload side and the warehouse.
    ''' </summary>
    Private rec1 As String
    Private idrec1 As Integer
    Private idmag1 As Integer
    Private mag1 As String
    Private art1 As String
    Private tipologia1 As String
    Private annata1 As String
    Private giac1 As Double
    Private idart1 As Integer
    Private lottousc1 As String

    ''' <summary>
    ''' Company row with id 1, read in view_sposta_Load. Its attiva_orario decides whether the time
    ''' box gets the current time or "00:00". btnsalva_Click and btncerca_Click declare their own
    ''' local iaz, which hides this field inside those methods.
    ''' </summary>
    Private iaz As New tabella_azienda
    ''' <summary>
    ''' Held for the life of the form, so btncerca_Click reopens the same list dialog each time. The
    ''' FormClosed handler drops the reference.
    ''' </summary>
    Private view_lst_1 As New view_lista_movimenti_magazzino
    ''' <summary>
    ''' Clears the entry boxes. It does not touch cmbmagazzino or the two records, so it is paired
    ''' with azzera_variabili and carica_magazzino_predefinito wherever the form is reset.
    ''' </summary>
    Private Sub azzera_campi()
        ' Making both counter boxes read-only again matters because suggerisci_contatore_generale
        ' only writes txtnum while it is read-only. The menu items that unlock them are undone
        ' here.
        txtnum.ReadOnly = True
        txtnmanno.ReadOnly = True
        txtnmanno.Text = ""
        txtnum.Text = ""
        txtgiacenza.Text = ""
        txtdisp.Text = ""
        txtgiaccarico.Text = ""
        ' Assigning a Date to Text formats it with the current culture's short date pattern.
        ' btnsalva_Click later joins this text with the time and checks the result with IsDate.
        txtdtopz.Text = Date.Today
        txtnote.Text = ""
        ' With the company time switch off, every movement gets midnight. Otherwise the time is
        ' padded to two digits per part, so 9 hours and 5 minutes give "09:05".
        If iaz.attiva_orario = False Then
            txtora.Text = "00:00"
        Else
            Dim o = DateTime.Now()
            txtora.Text = o.Hour.ToString("00") & ":" & o.Minute.ToString("00")
        End If
        txtrecscarico.Text = ""
        txtarticoloscarico.Text = ""
        txtqtascarico.Text = ""
        txtreccarico.Text = ""
        txtartcarico.Text = ""
        txtannatacarico.Text = ""
        txtannatascarico.Text = ""
    End Sub

    ''' <summary>
    ''' Resets every listed property of both records to empty, zero, False or Nothing.
    ''' fk_nomeclatore, disattiva_controllo_giacenza_articoli and aggiorna_stato_lotto_recipiente
    ''' are not in the list. They keep their last values until carica_art or btnsalva_Click sets
    ''' them again.
    ''' </summary>
    Private Sub azzera_variabili()
        With info_carico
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
            ' The lot ids are strings. CStr(0) makes them "0", not empty. btnsalva_Click copies
            ' the unload side's value into the load side's idlottorecdest, so a new pair carries
            ' "0" there.
            .idlottorec = CStr(0)
            .idlottorecdest = CStr(0)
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
            .lottorecipiente = ""

        End With
        ' Same reset as for info_carico, property for property, so both sides start from identical
        ' defaults.
        With info_scarico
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
            .idlottorec = CStr(0)
            .idlottorecdest = CStr(0)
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
            .lottorecipiente = ""
        End With

    End Sub
    ''' <summary>
    ''' Opens the warehouse list. On OK it loads the chosen row's details and gives the same
    ''' warehouse id to both records, which keeps the two sides of the transfer in one warehouse.
    ''' Any exception clears the name and sets both fk_magazzino to 0. The container pickers then
    ''' refuse to open until a warehouse is chosen.
    ''' </summary>
    Private Sub carica_magazzini()
        Dim mag_1 As tabella_magazzini
        Dim v_m As view_lista_magazzini
        Dim con_mag_1 As manager_tabella_magazzini
        Try
            v_m = New view_lista_magazzini
            con_mag_1 = New manager_tabella_magazzini(stringa_di_connesione)
            If v_m.ShowDialog = Windows.Forms.DialogResult.OK Then
                mag_1 = New tabella_magazzini
                ' Column 0 of the list grid holds the warehouse id. The full record, including
                ' denominazione, comes from dettagli_record.
                mag_1.id_magazzino = v_m.dtgrid.Item(0, v_m.dtgrid.CurrentCell.RowIndex).Value
                mag_1 = con_mag_1.dettagli_record(mag_1)
                ' A Nothing result leaves the previous warehouse in place on both records.
                If Not IsNothing(mag_1) Then
                    cmbmagazzino.Text = mag_1.denominazione
                    info_scarico.fk_magazzino = mag_1.id_magazzino
                    info_carico.fk_magazzino = mag_1.id_magazzino
                End If
                mag_1 = Nothing
                con_mag_1 = Nothing
            End If
            v_m.Close()
            v_m = Nothing
        Catch ex As Exception
            cmbmagazzino.Text = ""
            info_carico.fk_magazzino = 0
            info_scarico.fk_magazzino = 0
        End Try
    End Sub
    ''' <summary>
    ''' Sets the warehouse returned by record_predefinito on both records and in the combo box. A
    ''' Nothing result changes nothing, and an exception clears all three. It must run after
    ''' azzera_variabili in every reset, or the zeroing would wipe fk_magazzino.
    ''' </summary>
    Private Sub carica_magazzino_predefinito()
        Dim mag_1 As tabella_magazzini
        Dim con_mag_1 As manager_tabella_magazzini
        Try
            ' This empty object is replaced on the next step by the result of record_predefinito.
            mag_1 = New tabella_magazzini
            con_mag_1 = New manager_tabella_magazzini(stringa_di_connesione)
            mag_1 = con_mag_1.record_predefinito
            If Not IsNothing(mag_1) Then
                info_carico.fk_magazzino = mag_1.id_magazzino
                info_scarico.fk_magazzino = mag_1.id_magazzino
                cmbmagazzino.Text = mag_1.denominazione
            End If
        Catch ex As Exception
            info_carico.fk_magazzino = 0
            info_scarico.fk_magazzino = 0
            cmbmagazzino.Text = ""
        End Try
    End Sub
    ''' <summary>
    ''' Proposes the next per-year operation number for My.Settings.anno_esercizio_incorso.
    ''' btnsalva_Click copies txtnmanno into numero_operazione on both records.
    ''' </summary>
    Private Sub suggerisci_contatore_anno()
        Dim con_1 As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
        txtnmanno.Text = con_1.contatore_numero_operazione(My.Settings.anno_esercizio_incorso)
        con_1 = Nothing

    End Sub
    ''' <summary>
    ''' Proposes the next causal number for info_scarico.fk_nomeclatore. carica_art sets that field
    ''' first, so this is meaningful only after a load container has been chosen.
    ''' </summary>
    Private Sub suggerisci_contatore_generale()
        If txtnum.ReadOnly = True Then
            ' And binds tighter than Or, so the test reads fk<0 Or (fk>0 And txtnum empty And
            ' nuovo). With fk_nomeclatore -12 and txtnum "5", the first operand is True and txtnum
            ' is overwritten. With fk 7 and txtnum "5", the box is kept. With 0 nothing happens.
            If info_scarico.fk_nomeclatore < 0 Or info_scarico.fk_nomeclatore > 0 And txtnum.Text = "" And nuovo = True Then
                Dim con_1 As New manager_tabella_nomeclatore_magazzino(stringa_di_connesione)
                txtnum.Text = con_1.contatore_numero_operazione(info_scarico.fk_nomeclatore)
                con_1 = Nothing
            End If
        End If
    End Sub
    Private Sub view_sposta_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        view_lst_1 = Nothing
    End Sub

    Private Sub view_sposta_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    ''' <summary>
    ''' Reads the company settings, then chooses between the default warehouse and the constructor's
    ''' values. If both idmag1 and idrec1 are 0, the form opens empty with the default warehouse.
    ''' Otherwise the unload container, its article, vintage, lot and stock come prefilled.
    ''' </summary>
    Private Sub view_sposta_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        iaz.id_azienda = 1
        Dim con_az As New manager_tabella_azienda(stringa_di_connesione)
        iaz = con_az.dettagli_record(iaz)
        If idmag1 = 0 And idrec1 = 0 Then
            carica_magazzino_predefinito()
        Else
            cmbmagazzino.Text = mag1
            info_carico.fk_magazzino = idmag1
            info_scarico.fk_magazzino = idmag1
            txtrecscarico.Text = rec1
            ' The whole stock giac1 is proposed as the quantity to move and also shown as stock.
            ' The Double is converted to text in the current culture.
            txtqtascarico.Text = giac1
            txtgiacenza.Text = giac1
            txtannatascarico.Text = annata1
            txtarticoloscarico.Text = art1 & " " & tipologia1
            txtgiacenza.Text = giac1
            With info_scarico
                .fk_recipiente = idrec1
                .lottorecipiente = lottousc1
                .fkrecipiente_per_molitura = .fk_recipiente
                .fk_articolo = idart1
                ' The load side starts with the unload container's id. carica_recipiente
                ' overwrites it when the user picks the real load container.
                info_carico.fk_recipiente = .fk_recipiente
                info_carico.fkrecipiente_per_molitura = .fkrecipiente_per_molitura
            End With
        End If
        Dim l As New tabella_azienda
        With l
            .id_azienda = 1
            Dim ml As New manager_tabella_azienda(stringa_di_connesione)
            l = ml.dettagli_record(l)
        End With
        txtdtopz.Text = Date.Today
        If iaz.attiva_orario = False Then
            txtora.Text = "00:00"
        Else
            Dim o = DateTime.Now()
            txtora.Text = o.Hour.ToString("00") & ":" & o.Minute.ToString("00")
        End If
        ' Run last, after the settings are read, so txtnmanno holds a number on first display.
        suggerisci_contatore_anno()
    End Sub

    ''' <summary>
    ''' Picking a new unload container invalidates the load choice. The causal was derived from the
    ''' article pair, so the load article, container and grinding container are cleared along with
    ''' their boxes and txtnum. The user must then run carica_art again.
    ''' </summary>
    Private Sub btncercarecscar_Click(sender As Object, e As EventArgs) Handles btncercarecscar.Click

        info_carico.fk_articolo = 0
        info_carico.fk_recipiente = 0
        info_carico.fkrecipiente_per_molitura = 0

        txtreccarico.Text = ""
        txtdisp.Text = ""
        txtnum.Text = ""
        scarica_recipiente()


    End Sub
    ''' <summary>
    ''' Opens the container list for the unload warehouse and copies the chosen row into the unload
    ''' boxes and info_scarico. A warehouse id of 0 stops with a warning before the dialog opens. A
    ''' cancelled dialog changes nothing.
    ''' </summary>
    Private Sub scarica_recipiente()
        Dim vlr As view_lista_recipienti

        If info_scarico.fk_magazzino = 0 Then
            MsgBox("Specificare prima il magazzino", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub

        End If
        vlr = New view_lista_recipienti(info_scarico.fk_magazzino, cmbmagazzino.Text)
        vlr.data_proveniente_da_altri_form = True
        ' The form's date and time are passed to the list along with
        ' data_proveniente_da_altri_form, so the list works on the moment of the movement.
        vlr.txtdtop.Text = txtdtopz.Text
        vlr.txtora.Text = txtora.Text
        If vlr.ShowDialog = Windows.Forms.DialogResult.OK Then

            ' Column 8 fills both the stock box and the quantity box, so by default the whole
            ' content of the container is moved. The other columns used are: 1 container, 2 and 3
            ' article text, 4 vintage, 0 container id, 12 article id and 13 lot.
            txtgiacenza.Text = vlr.dtgrid.Item(8, vlr.dtgrid.CurrentCell.RowIndex).Value
            txtrecscarico.Text = vlr.dtgrid.Item(1, vlr.dtgrid.CurrentCell.RowIndex).Value
            txtarticoloscarico.Text = vlr.dtgrid.Item(2, vlr.dtgrid.CurrentCell.RowIndex).Value & " " & vlr.dtgrid.Item(3, vlr.dtgrid.CurrentCell.RowIndex).Value
            txtannatascarico.Text = vlr.dtgrid.Item(4, vlr.dtgrid.CurrentCell.RowIndex).Value
            txtqtascarico.Text = vlr.dtgrid.Item(8, vlr.dtgrid.CurrentCell.RowIndex).Value

            With info_scarico
                .fk_recipiente = vlr.dtgrid.Item(0, vlr.dtgrid.CurrentCell.RowIndex).Value
                ' The grinding container follows the chosen container. The same pairing is kept by
                ' Load and carica_recipiente.
                .fkrecipiente_per_molitura = .fk_recipiente
                .lottorecipiente = vlr.dtgrid.Item(13, vlr.dtgrid.CurrentCell.RowIndex).Value
                .fk_articolo = vlr.dtgrid.Item(12, vlr.dtgrid.CurrentCell.RowIndex).Value
            End With
        End If
        ' Disposed whatever the result, after the grid values have been read.
        vlr.Dispose()

    End Sub
    Private Sub dettaglio_articolo_scarico(ByVal idarticolo)
        Try
            Dim con_1 As New manager_tabella_articoli(stringa_di_connesione)
            Dim ar1 As New tabella_articoli
            ar1.id_prodotto = idarticolo
            ar1 = con_1.dettagli_record(ar1)
            con_1 = Nothing
            With info_scarico
                .fk_articolo = ar1.id_prodotto
                .descrizione_articolo = ar1.descrizione
                .um = ar1.descrizione_um
                .fk_categoria_sian = ar1.fk_categoria_sian
                .fk_origine_sian = ar1.fk_origine_sian
                .descrizione_origine_specifica_sian = ar1.descrizione_origine_specifica_sian
                .prima_spremitura = ar1.prima_spremitura
                .estratto_freddo = ar1.estratto_a_freddo
                .biologico = ar1.biologico
                .fk_cultivar = ar1.fk_cultivar
                .conto_terzi = ar1.conto_terzi
                .in_conversione = ar1.in_conversione
                .fk_registro = ar1.fkregistro
            End With

            txtarticoloscarico.Text = ar1.descrizione
            If ar1.descrizione_cultivar <> "" Then
                txtarticoloscarico.Text = txtarticoloscarico.Text & " - " & ar1.descrizione_cultivar
            End If
            ar1 = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub
    ''' <summary>
    ''' Same picker as scarica_recipiente, but it fills the load side. Column 6 goes to txtdisp and
    ''' column 8 to txtgiaccarico. That stock is what the conversion step in btnsalva_Click moves
    ''' when a rule asks for it.
    ''' </summary>
    Private Sub carica_recipiente()

        Dim vlr As view_lista_recipienti
        If info_carico.fk_magazzino = 0 Then
            MsgBox("Specificare prima il magazzino", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub

        End If
        vlr = New view_lista_recipienti(info_carico.fk_magazzino, cmbmagazzino.Text)
        vlr.data_proveniente_da_altri_form = True
        vlr.txtdtop.Text = txtdtopz.Text
        vlr.txtora.Text = txtora.Text
        If vlr.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtdisp.Text = vlr.dtgrid.Item(6, vlr.dtgrid.CurrentCell.RowIndex).Value
            txtreccarico.Text = vlr.dtgrid.Item(1, vlr.dtgrid.CurrentCell.RowIndex).Value
            txtgiaccarico.Text = vlr.dtgrid.Item(8, vlr.dtgrid.CurrentCell.RowIndex).Value

            txtartcarico.Text = vlr.dtgrid.Item(2, vlr.dtgrid.CurrentCell.RowIndex).Value & " " & vlr.dtgrid.Item(3, vlr.dtgrid.CurrentCell.RowIndex).Value
            txtannatacarico.Text = vlr.dtgrid.Item(4, vlr.dtgrid.CurrentCell.RowIndex).Value
            With info_carico
                .fk_recipiente = vlr.dtgrid.Item(0, vlr.dtgrid.CurrentCell.RowIndex).Value
                .fk_articolo = vlr.dtgrid.Item(12, vlr.dtgrid.CurrentCell.RowIndex).Value
                .fkrecipiente_per_molitura = .fk_recipiente
                .lottorecipiente = vlr.dtgrid.Item(13, vlr.dtgrid.CurrentCell.RowIndex).Value
                ' A container whose row has article id 0 inherits the unload article, vintage and
                ' article text. carica_art then sees equal articles and uses the causal with SIAN
                ' code "M1".
                If .fk_articolo = 0 Then
                    .fk_articolo = info_scarico.fk_articolo
                    txtartcarico.Text = txtarticoloscarico.Text
                    txtannatacarico.Text = txtannatascarico.Text
                End If
            End With
        End If
        ' Disposed on both OK and cancel, after the grid has been read.
        vlr.Dispose()
    End Sub

    ''' <summary>
    ''' Full reset. The fields and records are cleared first, then the year counter is proposed and
    ''' the default warehouse is set on the freshly zeroed records, and finally nuovo returns to
    ''' True.
    ''' </summary>
    Private Sub btnnuovo_Click(sender As Object, e As EventArgs) Handles btnnuovo.Click
        azzera_campi()
        azzera_variabili()
        suggerisci_contatore_anno()
        carica_magazzino_predefinito()
        nuovo = True
    End Sub

    ''' <summary>
    ''' A different warehouse makes both chosen containers invalid, so their boxes and ids are
    ''' cleared before the warehouse picker opens. F1 on cmbmagazzino does the same.
    ''' </summary>
    Private Sub btnaggmag_Click(sender As Object, e As EventArgs) Handles btnaggmag.Click
        txtrecscarico.Text = ""
        txtreccarico.Text = ""

        info_carico.fk_recipiente = 0
        info_scarico.fk_recipiente = 0

        carica_magazzini()
    End Sub

    ''' <summary>
    ''' Lets the user type an operation number instead of the proposed one. azzera_campi makes the
    ''' box read-only again.
    ''' </summary>
    Private Sub AbilitaPerModificaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AbilitaPerModificaToolStripMenuItem.Click
        txtnmanno.ReadOnly = False
    End Sub

    ''' <summary>
    ''' Once txtnum is editable, suggerisci_contatore_generale no longer overwrites it, so a typed
    ''' causal number survives a new container choice.
    ''' </summary>
    Private Sub AbilitaPerModificaToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles AbilitaPerModificaToolStripMenuItem1.Click
        txtnum.ReadOnly = False
    End Sub

    ''' <summary>
    ''' Validates the form, optionally writes a conversion pair on the load container, then fills
    ''' and writes the transfer pair. Every check that fails exits before anything is written. The
    ''' conversion step is the only write that can happen before the main pair.
    ''' </summary>
    Private Sub btnsalva_Click(sender As System.Object, e As System.EventArgs) Handles btnsalva.Click
        ' The date text, a space and the time text form one string. IsDate must accept it, because
        ' the same concatenation is assigned to data_operazione below.
        Dim data_1 As String = txtdtopz.Text & " " & txtora.Text

        If IsDate(data_1) = False Then
            MsgBox("Specificare una data corretta", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
        ' A non-numeric quantity becomes 0. The zero check further down then stops the save, so an
        ' empty quantity ends with "Specificare una quantità superiore a zero".
        If IsNumeric(txtqtascarico.Text) = False Then
            txtqtascarico.Text = 0
        End If
        ' The stock and availability boxes are only normalised to 0 here. Their values are not
        ' copied into the records in this method.
        If IsNumeric(txtgiacenza.Text) = False Then
            txtgiacenza.Text = 0
        End If
        If IsNumeric(txtdisp.Text) = False Then
            txtdisp.Text = 0
        End If
        ' txtnum must be numeric because it is assigned to cod_operazione_causale on both records
        ' and passed to aggiorna_numero_operazione after an insert.
        If IsNumeric(txtnum.Text) = False Then
            MsgBox("Specificare il numero operazione", MsgBoxStyle.Critical, "DrateZo")

            Exit Sub
        End If
        If txtrecscarico.Text = "" Then
            MsgBox("Specificare il recipiente di scarico", MsgBoxStyle.Critical, "DrateZo")
            Exit Sub
        End If
        If txtreccarico.Text = "" Then
            MsgBox("Specificare il recipiente di carico", MsgBoxStyle.Critical, "DrateZo")
            Exit Sub
        End If
        ' The text is compared with the number 0 through VB's implicit conversion, so any text
        ' whose value is zero, such as "00", stops the save.
        If txtqtascarico.Text = 0 Then
            MsgBox("Specificare una quantità superiore a zero", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
        ' The vintages are compared only when both are filled. Clearing either with
        ' btnannullannata or Button2 skips the check.
        If txtannatascarico.Text <> "" And txtannatacarico.Text <> "" Then
            If txtannatascarico.Text <> txtannatacarico.Text Then
                MsgBox("Attenzione le campagne olearie sono diverse", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub
            End If
        End If
        ''''''controllo se l'articolo in carico o scarico sia oil e nel caso 
        ''''''che ci sia un recipiente di stoccaggio visualizzo l'id del records
        ''''''relativo e predispongo sia lo scarico che il carico della merce
        ''''''per l'articolo di stoccaggio e idconllegato ai due records
        Dim rispsca As Integer
        Dim risp1 As Integer
        ' Fresh company settings are read on every save. This local copy hides the field of the
        ' same name.
        Dim iaz As New tabella_azienda

        With iaz
            .id_azienda = 1
            Dim ml As New manager_tabella_azienda(stringa_di_connesione)
            iaz = ml.dettagli_record(iaz)
            ' Each side is asked about a missing lot separately, and a No on either one cancels
            ' before any write. Lots can be set with tlsgeneralottorec,
            ' AssegnaLottoManualeToolStripMenuItem or tlsassegnalottomanuale.
            If iaz.lavora_lotti_recipiente = True And info_carico.lottorecipiente = "" Then
                risp1 = MsgBox("Attenzione non hai assegnato il lotto al recipiente.Vuoi proseguire?", MsgBoxStyle.YesNo, "DrateZo")
                If risp1 = vbNo Then
                    Exit Sub
                End If
            End If
            If iaz.lavora_lotti_recipiente = True And info_scarico.lottorecipiente = "" Then
                rispsca = MsgBox("Attenzione non hai assegnato il lotto al recipiente.Vuoi proseguire?", MsgBoxStyle.YesNo, "DrateZo")
                If rispsca = vbNo Then
                    Exit Sub
                End If
            End If
            ' The company's stock-check switch is copied to both records of the main pair. The
            ' conversion pair below forces the check off instead.
            info_carico.disattiva_controllo_giacenza_articoli = iaz.disattiva_controllo_giacenze
            info_scarico.disattiva_controllo_giacenza_articoli = iaz.disattiva_controllo_giacenze
        End With
        ' Conversion step, for new pairs only. It runs when the load article is known and differs
        ' from the unload article, exactly one rule matches the pair with recipiente_destinazione
        ' "<>", and that rule has cambiagiacenzaprima True. It then rewrites the load container's
        ' existing stock as the rule's obtained article before the transfer.
        If nuovo = True Then
            If info_carico.fk_articolo > 0 Then
                If info_scarico.fk_articolo <> info_carico.fk_articolo Then
                    Dim rol As New tabella_regole_olio_sfuso
                    Dim dirol As New List(Of tabella_regole_olio_sfuso)
                    Dim conrol As New manager_regole_olio_sfuso(stringa_di_connesione)
                    With rol
                        .recipiente_destinazione = "<>"
                        .fkarticoloscarico = info_scarico.fk_articolo
                        .fkarticolocarico = info_carico.fk_articolo
                    End With
                    ' The same filter is used by carica_art and by the rule created in
                    ' ToolStripButton2_Click. A rule added there is therefore found here.
                    dirol = conrol.elenco_record(rol)
                    rol = Nothing
                    conrol = Nothing
                    If IsNothing(dirol) = False Then
                        ' Unlike carica_art, which takes the first of any number of rules, this
                        ' step needs exactly one match. Zero or several rules skip the conversion
                        ' silently.
                        If dirol.Count = 1 Then
                            If dirol(0).cambiagiacenzaprima = True Then
                                ' First record of the internal pair. It removes the load
                                ' container's whole current stock (txtgiaccarico, column 8 of the
                                ' container list) under the current load article, with the rule's
                                ' fknomeclatore2 as causal.
                                Dim info_carico_A As New tabella_movimenti_magazzino
                                With info_carico_A
                                    Dim man_mag_x As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
                                    .id_magazzino = man_mag_x.contatore_record(My.Settings.anno_esercizio_incorso)
                                    man_mag_x = Nothing
                                    .anno = My.Settings.anno_esercizio_incorso
                                    ' Uses the year number currently in txtnmanno. The main
                                    ' transfer then takes the next number, after the increment on
                                    ' success.
                                    .numero_operazione = txtnmanno.Text
                                    .fk_nomeclatore = dirol(0).fknomeclatore2
                                    .fk_articolo = info_carico.fk_articolo
                                    .carico = 0
                                    .scarico = Convert.ToDouble(txtgiaccarico.Text)
                                    .data_operazione = CDate(txtdtopz.Text & " " & txtora.Text)
                                    Dim man_nom As New manager_tabella_nomeclatore_magazzino(stringa_di_connesione)
                                    ' The causal number for fknomeclatore2 is read here, and the
                                    ' second record reuses it, so both internal records share one
                                    ' causal number.
                                    .cod_operazione_causale = man_nom.contatore_numero_operazione(info_carico_A.fk_nomeclatore)
                                    man_nom = Nothing
                                    .fk_magazzino = info_carico.fk_magazzino

                                    .fk_recipiente = info_carico.fk_recipiente
                                End With
                                ' Second record of the internal pair. It adds the same quantity
                                ' back to the same container under the rule's fkarticoloottenuto,
                                ' with the same number, date and causal as the first.
                                Dim info_scarico_A As New tabella_movimenti_magazzino
                                With info_scarico_A
                                    Dim con_mag_a As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
                                    .id_magazzino = con_mag_a.contatore_record(My.Settings.anno_esercizio_incorso)
                                    con_mag_a = Nothing
                                    .anno = My.Settings.anno_esercizio_incorso
                                    .fk_nomeclatore = dirol(0).fknomeclatore2
                                    .fk_articolo = dirol(0).fkarticoloottenuto
                                    .carico = Convert.ToDouble(txtgiaccarico.Text)
                                    .scarico = 0
                                    .numero_operazione = info_carico_A.numero_operazione
                                    .data_operazione = info_carico_A.data_operazione
                                    .cod_operazione_causale = info_carico_A.cod_operazione_causale
                                    .fk_magazzino = info_carico.fk_magazzino
                                    .fk_recipiente = info_carico.fk_recipiente
                                End With
                                ' Both records sit on the load container, so each one's
                                ' destination is that same container.
                                info_carico_A.fk_rec_destinazione = info_scarico_A.fk_recipiente
                                info_scarico_A.fk_rec_destinazione = info_carico_A.fk_recipiente
                                Dim con_mag_a_B As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
                                ' The internal pair skips the stock check whatever the company
                                ' setting is. Both records are also cross-linked by id, as in the
                                ' main pair.
                                info_carico_A.disattiva_controllo_giacenza_articoli = True
                                info_scarico_A.disattiva_controllo_giacenza_articoli = True
                                info_carico_A.id_operazione_precedente = info_scarico_A.id_magazzino
                                info_scarico_A.id_operazione_precedente = info_carico_A.id_magazzino
                                ' The removal record is passed first, matching the main call
                                ' below, where the unload record also comes first.
                                If con_mag_a_B.inserimento_record(info_carico_A, info_scarico_A) = True Then
                                    ' The transfer now loads the obtained article. The year number
                                    ' moves up by one, so "41" used by the internal pair gives 42
                                    ' for the transfer; VB adds the string and the number
                                    ' numerically.
                                    info_carico.fk_articolo = dirol(0).fkarticoloottenuto
                                    txtnmanno.Text = txtnmanno.Text + 1
                                Else
                                    ' A failed internal insert stops the save before the main pair
                                    ' is built, so no transfer is written.
                                    MsgBox("Attenzione l'operazione interna non è andata a buon fine. Riprovare", MsgBoxStyle.Critical, "DrateZo")
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
        Dim conmag As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
        ' For a new pair, the unload record gets a fresh id, the current year and a SIAN operation
        ' number computed from the date text and the warehouse. An update keeps the values loaded
        ' by btncerca_Click or carica_ultima_operazione.
        With info_scarico
            .annotazioni = txtnote.Text
            If nuovo = True Then
                .id_magazzino = conmag.contatore_record(My.Settings.anno_esercizio_incorso)
                .anno = My.Settings.anno_esercizio_incorso
                .numero_operazioni_sian = conmag.contatore_numero_operazione_sian(txtdtopz.Text, .fk_magazzino)
            End If
            .numero_operazione = txtnmanno.Text
            .cod_operazione_causale = txtnum.Text
            ' The string is converted to a date implicitly. The IsDate check above guarantees it
            ' parses.
            .data_operazione = txtdtopz.Text & " " & txtora.Text
            ' The same quantity text goes to scarico here and to carico on the load side, so the
            ' two records balance.
            .scarico = txtqtascarico.Text
            .annata = txtannatascarico.Text
        End With
        With info_carico
            .annotazioni = txtnote.Text
            If nuovo = True Then
                .id_magazzino = conmag.contatore_record(My.Settings.anno_esercizio_incorso)
                .anno = My.Settings.anno_esercizio_incorso
                ' The load record reuses the unload record's SIAN number, so the pair shares one
                ' SIAN operation.
                .numero_operazioni_sian = info_scarico.numero_operazioni_sian
            End If
            .numero_operazione = txtnmanno.Text
            .cod_operazione_causale = txtnum.Text
            .data_operazione = txtdtopz.Text & " " & txtora.Text
            .carico = txtqtascarico.Text
            .annata = txtannatacarico.Text
        End With

        ' The lot-state update is requested only when a load container is set. Its lot id is the
        ' record id's digits followed by the year's digits, so id 153 gives "153" followed by the
        ' year.
        info_carico.aggiorna_stato_lotto_recipiente = False
        If info_carico.fk_recipiente > 0 Then
            info_carico.idlottorec = info_carico.id_magazzino & info_carico.anno
            info_carico.aggiorna_stato_lotto_recipiente = True
        End If
        ' Each record names the other's container as destination, and the load record takes the
        ' unload record's lot id, which for a new pair is still "0".
        info_scarico.fk_rec_destinazione = info_carico.fk_recipiente
        info_carico.fk_rec_destinazione = info_scarico.fk_recipiente
        info_carico.idlottorecdest = info_scarico.idlottorec
        info_scarico.idlottorecdest = info_carico.idlottorec

        ' Each record stores the other's id, which is how btncerca_Click finds the load record
        ' from the unload one.
        If nuovo = True Then
            info_scarico.id_operazione_precedente = info_carico.id_magazzino
            info_carico.id_operazione_precedente = info_scarico.id_magazzino

            ' The unload record is passed first. If the insert returns False, no message is shown
            ' and the form keeps its contents.
            If conmag.inserimento_record(info_scarico, info_carico) = True Then
                MsgBox("Inserimento avvenuto con successo", MsgBoxStyle.Information, "DrateZo")
                Dim mnomope As New manager_tabella_nomeclatore_magazzino(stringa_di_connesione)

                ' The causal counter is advanced only after a successful insert, with the number
                ' actually used. If that update fails, the pair stays saved and the user is only
                ' warned.
                If mnomope.aggiorna_numero_operazione(info_scarico.fk_nomeclatore, info_scarico.cod_operazione_causale) = False Then
                    MsgBox("Attenzione l'operazione è stata inserita" & vbCrLf & "ma il progressivo di operazione non è stato aggiornato" & vbCrLf & "controllare il contatore delle operazioni e contattare l'assistenza ", MsgBoxStyle.Exclamation, "DrateZo")
                End If
                ' Same reset sequence as btnnuovo_Click, so the next transfer starts with new
                ' counters and the default warehouse.
                azzera_campi()
                azzera_variabili()
                suggerisci_contatore_anno()
                carica_magazzino_predefinito()
                nuovo = True

            End If
        Else
            ' The update path leaves the causal counter untouched. The form is reset before the
            ' confirmation message appears.
            If conmag.aggiornamento_record(info_scarico, info_carico) = True Then
                azzera_campi()
                azzera_variabili()
                suggerisci_contatore_anno()
                carica_magazzino_predefinito()
                nuovo = True
                MsgBox("Aggiornamento avvenuto con successo", MsgBoxStyle.Information, "DrateZo")
            End If
        End If
        txtnmanno.Focus()
    End Sub
    ''' <summary>
    ''' Lets the user pick the load container, then chooses the causal for the pair. Equal articles
    ''' take the nomenclature with SIAN code "M1". Different articles take the first matching rule's
    ''' fknomeclatore1, and a missing rule clears the load choice. It continues even if the
    ''' container dialog was cancelled, using whatever load article is already set.
    ''' </summary>
    Private Sub carica_art()
        carica_recipiente()
        Dim l As Boolean

        ' With no load article yet, the pair is treated as same-article. For example, unload
        ' article 5 and load article 0 become 5 and 5, and the "M1" branch runs.
        If info_carico.fk_articolo = 0 Then
            info_carico.fk_articolo = info_scarico.fk_articolo
        End If
        If info_scarico.fk_articolo <> info_carico.fk_articolo Then
            Dim rol As New tabella_regole_olio_sfuso
            Dim dirol As New List(Of tabella_regole_olio_sfuso)
            Dim conrol As New manager_regole_olio_sfuso(stringa_di_connesione)
            With rol
                .recipiente_destinazione = "<>"
                .fkarticoloscarico = info_scarico.fk_articolo
                .fkarticolocarico = info_carico.fk_articolo
            End With
            dirol = conrol.elenco_record(rol)
            rol = Nothing
            conrol = Nothing

            If IsNothing(dirol) = False Then
                ' Any number of matching rules is accepted here, and the first one's
                ' fknomeclatore1 is used for both sides.
                l = dirol.Count > 0
                If l Then
                    info_carico.fk_nomeclatore = dirol(0).fknomeclatore1
                    info_scarico.fk_nomeclatore = dirol(0).fknomeclatore1

                    dirol = Nothing
                Else
                    ' elenco_record gives Nothing, not an empty list, when no rule matches: see
                    ' below.
                    Exit Sub


                End If

            Else
                ' With no matching rule, the chosen load container and the causal number are
                ' cleared. The load article stays, for a new rule (ToolStripButton2).
                info_carico.fk_recipiente = 0
                info_carico.fkrecipiente_per_molitura = 0
                txtreccarico.Text = ""
                txtdisp.Text = ""
                txtgiaccarico.Text = ""
                txtnum.Text = ""
                ' The message comes after the boxes are cleared, so the form already shows the
                ' cleared load side.
                MsgBox("Attenzione operazione incompatibile", MsgBoxStyle.Critical, "DrateZo")
                dirol = Nothing
                Exit Sub


            End If
        Else
            ' The causal for a same-article move is looked up by SIAN code "M1" through
            ' dettagli_record_per_codice_sian.
            Dim nom_c As New tabella_nomeclatore_magazzino
            nom_c.codice_sian = "M1"
            Dim man_nom As New manager_tabella_nomeclatore_magazzino(stringa_di_connesione)
            nom_c = man_nom.dettagli_record_per_codice_sian(nom_c)
            man_nom = Nothing
            l = IsNothing(nom_c) = False
            If l Then
                info_carico.fk_nomeclatore = nom_c.id_nomeclatore
                info_scarico.fk_nomeclatore = nom_c.id_nomeclatore
                nom_c = Nothing
            Else
                ' Without an "M1" nomenclature, the whole load side is cleared, including the
                ' article and vintage, and no causal is set.
                info_carico.fk_articolo = 0
                info_carico.fk_recipiente = 0
                info_carico.fkrecipiente_per_molitura = 0
                txtreccarico.Text = ""

                txtdisp.Text = ""
                txtgiaccarico.Text = ""
                txtnum.Text = ""
                txtartcarico.Text = ""
                txtannatacarico.Text = ""
                MsgBox("Impossibile eseguire operazione", MsgBoxStyle.Critical, "DrateZo")
                Exit Sub


            End If
        End If
        ' Only new pairs get a proposed causal number. An edited pair keeps the number loaded from
        ' the store.
        If nuovo = True Then
            suggerisci_contatore_generale()
        End If
    End Sub
    ''' <summary>
    ''' Same action as F1 in txtreccarico.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        carica_art()

    End Sub

    ''' <summary>
    ''' Opens the movement list and loads an existing transfer for editing, starting from its unload
    ''' record. Rows with id 0 and rows with an empty column 5 are refused. A load-side row resets
    ''' the form and asks for the unload row instead.
    ''' </summary>
    Private Sub btncerca_Click(sender As System.Object, e As System.EventArgs) Handles btncerca.Click
        Dim mag_paras As tabella_movimenti_magazzino
        Dim mag_paras_A As tabella_movimenti_magazzino

        Dim conmag As manager_tabella_movimenti_magazzino
        Dim risp_2 As Boolean
        Dim mag_paras_B As tabella_movimenti_magazzino
        Dim iaz As New tabella_azienda

        iaz.id_azienda = 1
        Dim ml As New manager_tabella_azienda(stringa_di_connesione)
        iaz = ml.dettagli_record(iaz)
        ' For the company flag frantoiano, the list opens with chksolotravasi ticked. The dialog
        ' is reused, so the tick stays on later searches too.
        If iaz.frantoiano = True Then
            view_lst_1.chksolotravasi.Checked = True

        End If
        iaz = Nothing
        ml = Nothing

        risp_2 = view_lst_1.ShowDialog = Windows.Forms.DialogResult.OK
        If risp_2 = True Then
            ' Column 0 is the movement id. A 0 there marks a row this form refuses to edit, and
            ' the form is left unchanged.
            If view_lst_1.dtgrid.Item(0, view_lst_1.dtgrid.CurrentCell.RowIndex).Value = 0 Then
                MsgBox("Attenzione non puoi modificare i dati di un documento da questa videata", MsgBoxStyle.Exclamation, "Errore")

                Exit Sub
            End If
            If view_lst_1.dtgrid.Item(5, view_lst_1.dtgrid.CurrentCell.RowIndex).Value = "" Then
                MsgBox("Attenzione non puoi modificare questo tipo di movimento da questa videata", MsgBoxStyle.Exclamation, "DrateZo")

                Exit Sub
            End If
            ' The form is reset and nuovo set to False before the read. Every failure path below
            ' calls btnnuovo_Click, which restores nuovo to True.
            azzera_campi()
            azzera_variabili()
            nuovo = False

            conmag = New manager_tabella_movimenti_magazzino(stringa_di_connesione)
            mag_paras = New tabella_movimenti_magazzino
            mag_paras.id_magazzino = view_lst_1.dtgrid.Item(0, view_lst_1.dtgrid.CurrentCell.RowIndex).Value
            ' The record is identified by id (column 0) together with the year in column 23.
            mag_paras.anno = view_lst_1.dtgrid.Item(23, view_lst_1.dtgrid.CurrentCell.RowIndex).Value
            mag_paras = conmag.dettagli_record(mag_paras)
            If IsNothing(mag_paras) = False Then
                ' A positive carico means the chosen row is the load side. Only an unload row can
                ' lead the edit.
                If mag_paras.carico > 0 Then
                    MsgBox("Specificare il rigo di scarico", MsgBoxStyle.Exclamation, "DrateZo")
                    btnnuovo_Click(Nothing, EventArgs.Empty)
                    Exit Sub
                End If

                ' The loaded record replaces info_scarico entirely, so its ids, year and SIAN
                ' number are reused by the update in btnsalva_Click.
                info_scarico = mag_paras
                With info_scarico
                    ' The formats match the day/month/year date box and the hours:minutes time
                    ' box.
                    txtdtopz.Text = .data_operazione.ToString("dd/MM/yyyy")
                    txtora.Text = .data_operazione.ToString("HH:mm")
                    txtnmanno.Text = .numero_operazione
                    txtnum.Text = .cod_operazione_causale
                    cmbmagazzino.Text = .descrizione_magazzino
                    txtrecscarico.Text = .descrizione_recipiente
                    txtarticoloscarico.Text = .descrizione_articolo
                    If .descrizione_cultivar <> "" Then
                        txtarticoloscarico.Text = txtarticoloscarico.Text & " " & .descrizione_cultivar
                    End If
                    txtannatascarico.Text = .annata

                    txtqtascarico.Text = .scarico
                    txtnote.Text = .annotazioni
                End With
            End If
            If IsNothing(mag_paras) Then
                btnnuovo_Click(Nothing, EventArgs.Empty)
                Exit Sub
            End If
            mag_paras_A = New tabella_movimenti_magazzino
            ' The load record is found through the unload record's id_operazione_precedente, in
            ' the same year.
            mag_paras_A.id_magazzino = mag_paras.id_operazione_precedente
            mag_paras_A.anno = mag_paras.anno
            mag_paras_A = conmag.dettagli_record(mag_paras_A)
            If IsNothing(mag_paras_A) Then
                btnnuovo_Click(Nothing, EventArgs.Empty)
                Exit Sub
            End If
            ' mag_paras_B is a second reference to the same object as info_carico, used only to
            ' fill the boxes.
            info_carico = mag_paras_A
            mag_paras_B = info_carico
            With mag_paras_B
                txtreccarico.Text = .descrizione_recipiente
                ' The cultivar is appended after a space even when it is empty.
                txtartcarico.Text = .descrizione_articolo & " " & .descrizione_cultivar
                txtannatacarico.Text = .annata
            End With
        End If
    End Sub

    ''' <summary>
    ''' Deletes through the unload record only, and only for a pair loaded for editing. On a new
    ''' form, or for id 0, the confirmation is asked and nothing else happens. The form is reset
    ''' only when elimina_record returns True.
    ''' </summary>
    Private Sub btnelimina_Click(sender As System.Object, e As System.EventArgs) Handles btnelimina.Click
        Dim risp As Integer = MsgBox("Sei sicuro di voler eliminare il record selezionato", MsgBoxStyle.YesNo, "Elimina")
        If risp = vbNo Then
            Exit Sub
        End If
        If info_scarico.id_magazzino > 0 And nuovo = False Then
            Dim con As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
            If con.elimina_record(info_scarico) = True Then
                nuovo = True
                azzera_campi()
                azzera_variabili()
                suggerisci_contatore_anno()
                carica_magazzino_predefinito()
            End If
        End If
    End Sub

    Private Sub txtnmanno_GotFocus(sender As Object, e As EventArgs) Handles txtnmanno.GotFocus
        txtnmanno.BackColor = Color.Bisque
    End Sub

    ''' <summary>
    ''' Enter moves along a fixed chain: operation number, causal number, date, time, warehouse,
    ''' unload container, article, vintage, quantity, load container, load article, load vintage.
    ''' </summary>
    Private Sub txtnmanno_KeyDown(sender As Object, e As KeyEventArgs) Handles txtnmanno.KeyDown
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

    ''' <summary>
    ''' Selecting the whole text means that typing replaces the time instead of inserting into the
    ''' mask.
    ''' </summary>
    Private Sub txtora_GotFocus(sender As Object, e As EventArgs) Handles txtora.GotFocus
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
        txtora.BackColor = Color.White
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
        ' F1 opens the warehouse picker, clearing both containers first as btnaggmag_Click does.
        If e.KeyCode = Keys.F1 Then
            btnaggmag_Click(sender, EventArgs.Empty)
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

        ' F1 behaves like btncercarecscar_Click. It clears the load choice and txtnum, then opens
        ' the unload container list.
        If e.KeyCode = Keys.F1 Then
            info_carico.fk_articolo = 0
            info_carico.fk_recipiente = 0
            info_carico.fkrecipiente_per_molitura = 0

            txtreccarico.Text = ""

            txtdisp.Text = ""
            txtnum.Text = ""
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
            txtreccarico.Focus()
        End If
    End Sub

    Private Sub txtqtascarico_LostFocus(sender As Object, e As EventArgs) Handles txtqtascarico.LostFocus
        txtqtascarico.BackColor = Color.White
    End Sub

    Private Sub txtqtascarico_TextChanged(sender As Object, e As EventArgs) Handles txtqtascarico.TextChanged

    End Sub

    Private Sub txtreccarico_GotFocus(sender As Object, e As EventArgs) Handles txtreccarico.GotFocus
        txtreccarico.BackColor = Color.Bisque
    End Sub

    Private Sub txtreccarico_KeyDown(sender As Object, e As KeyEventArgs) Handles txtreccarico.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtartcarico.Focus()
        End If

        ' F1 runs carica_art, which picks the load container and derives the causal.
        If e.KeyCode = Keys.F1 Then
            carica_art()
        End If
    End Sub

    Private Sub txtreccarico_LostFocus(sender As Object, e As EventArgs) Handles txtreccarico.LostFocus
        txtreccarico.BackColor = Color.WhiteSmoke
    End Sub

    Private Sub txtreccarico_TextChanged(sender As Object, e As EventArgs) Handles txtreccarico.TextChanged

    End Sub

    Private Sub TableLayoutPanel2_Paint(sender As Object, e As PaintEventArgs) Handles TableLayoutPanel2.Paint

    End Sub

    ''' <summary>
    ''' Opens the last movement of the current year whose causal id is -12, as returned by
    ''' ultimo_numero_id_da_magazzino1_e_nomeclatore. A result of 0 or less does nothing, and
    ''' exceptions are swallowed without a message.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton1.Click
        Try
            Dim cm As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
            Dim id_ultima_op As Integer = cm.ultimo_numero_id_da_magazzino1_e_nomeclatore(My.Settings.anno_esercizio_incorso, -12)
            If id_ultima_op > 0 Then
                carica_ultima_operazione(id_ultima_op)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Loads an existing pair like btncerca_Click, but by id within the current year, and only for
    ''' movements whose fk_nomeclatore is -12. Others reset the form with a warning. A Nothing from
    ''' either lookup makes the next member access throw. The Catch then shows the message and
    ''' disposes the whole form.
    ''' </summary>
    Private Sub carica_ultima_operazione(ByVal id As Integer)
        Try
            Dim mag_paras As tabella_movimenti_magazzino
            Dim mag_paras_A As tabella_movimenti_magazzino

            Dim conmag As manager_tabella_movimenti_magazzino
            Dim mag_paras_B As tabella_movimenti_magazzino
            azzera_campi()
            azzera_variabili()
            nuovo = False

            conmag = New manager_tabella_movimenti_magazzino(stringa_di_connesione)
            mag_paras = New tabella_movimenti_magazzino
            mag_paras.id_magazzino = id
            mag_paras.anno = My.Settings.anno_esercizio_incorso
            mag_paras = conmag.dettagli_record(mag_paras)
            If IsNothing(mag_paras) = False Then
                If mag_paras.fk_nomeclatore = -12 Then

                Else
                    MsgBox("Attenzione non puoi modificare i dati da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                    btnnuovo_Click(Nothing, EventArgs.Empty)
                    Exit Sub

                End If


                ' As in btncerca_Click, a load-side record is refused, because the edit must start
                ' from the unload record.
                If mag_paras.carico > 0 Then

                    MsgBox("Specificare il rigo di scarico", MsgBoxStyle.Exclamation, "DrateZo")
                    btnnuovo_Click(Nothing, EventArgs.Empty)
                    Exit Sub
                End If
                info_scarico = mag_paras
                With info_scarico
                    txtdtopz.Text = .data_operazione.ToString("dd/MM/yyyy")
                    txtora.Text = .data_operazione.ToString("HH:mm")
                    txtnmanno.Text = .numero_operazione
                    txtnum.Text = .cod_operazione_causale
                    cmbmagazzino.Text = .descrizione_magazzino
                    txtrecscarico.Text = .descrizione_recipiente
                    txtarticoloscarico.Text = .descrizione_articolo
                    If .descrizione_cultivar <> "" Then
                        txtarticoloscarico.Text = txtarticoloscarico.Text & " " & .descrizione_cultivar
                    End If
                    txtannatascarico.Text = .annata

                    txtqtascarico.Text = .scarico
                    txtnote.Text = .annotazioni
                End With
            End If
            mag_paras_A = New tabella_movimenti_magazzino
            mag_paras_A.id_magazzino = mag_paras.id_operazione_precedente
            mag_paras_A.anno = mag_paras.anno
            mag_paras_A = conmag.dettagli_record(mag_paras_A)
            ' Only the load container text is shown here. Unlike btncerca_Click, the load article
            ' and vintage boxes stay empty.
            info_carico = mag_paras_A
            mag_paras_B = info_carico
            With mag_paras_B
                txtreccarico.Text = .descrizione_recipiente

            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub



    Private Sub txtgiacenza_TextChanged(sender As Object, e As EventArgs) Handles txtgiacenza.TextChanged

    End Sub

    ''' <summary>
    ''' Clearing the load vintage makes btnsalva_Click skip the vintage comparison.
    ''' </summary>
    Private Sub btnannullannata_Click(sender As Object, e As EventArgs) Handles btnannullannata.Click
        txtannatacarico.Text = ""
    End Sub


    Private Sub txtartcarico_GotFocus(sender As Object, e As EventArgs) Handles txtartcarico.GotFocus
        txtartcarico.BackColor = Color.Bisque
    End Sub

    Private Sub txtartcarico_KeyDown(sender As Object, e As KeyEventArgs) Handles txtartcarico.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtannatacarico.Focus()
        End If
    End Sub

    Private Sub txtartcarico_LostFocus(sender As Object, e As EventArgs) Handles txtartcarico.LostFocus
        txtartcarico.BackColor = Color.WhiteSmoke
    End Sub

    Private Sub txtartcarico_TextChanged(sender As Object, e As EventArgs) Handles txtartcarico.TextChanged

    End Sub

    Private Sub txtannatacarico_GotFocus(sender As Object, e As EventArgs) Handles txtannatacarico.GotFocus
        txtannatacarico.BackColor = Color.Bisque
    End Sub

    Private Sub txtannatacarico_KeyDown(sender As Object, e As KeyEventArgs) Handles txtannatacarico.KeyDown
        ' F1 opens the vintage list for the load side through carica_annata.
        If e.KeyCode = Keys.F1 Then
            carica_annata()
        End If
    End Sub

    Private Sub txtannatacarico_LostFocus(sender As Object, e As EventArgs) Handles txtannatacarico.LostFocus
        txtannatacarico.BackColor = Color.WhiteSmoke
    End Sub

    Private Sub txtannatacarico_TextChanged(sender As Object, e As EventArgs) Handles txtannatacarico.TextChanged

    End Sub

    Private Sub txtdtopz_GotFocus(sender As Object, e As EventArgs) Handles txtdtopz.GotFocus
        txtdtopz.BackColor = Color.Bisque
        ' The whole date is selected on entry, so typing replaces it.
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

    ''' <summary>
    ''' The arguments are stored before InitializeComponent and consumed in view_sposta_Load.
    ''' Passing 0 for both idrec and idmag opens an empty form with the default warehouse.
    ''' </summary>
    Public Sub New(ByVal rec As String, ByVal idrec As Integer, ByVal idmag As Integer, ByVal mag As String, ByVal art As String, ByVal tipologia As String, ByVal annata As String, ByVal giac As Double, ByVal idart As Integer, ByVal lottousc As String)
        rec1 = rec
        idrec1 = idrec
        idmag1 = idmag
        mag1 = mag
        art1 = art
        tipologia1 = tipologia
        annata1 = annata
        giac1 = giac
        idart1 = idart
        lottousc1 = lottousc
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Picks the unload vintage from the vintage list. Column 0 holds the id, and the shown text is
    ''' the record's descrizione_annata. Exceptions are ignored and leave the box unchanged.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Try
            Dim vla As view_lista_annate

            vla = New view_lista_annate
            If vla.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim ora_a As New tabella_annata
                Dim dora_a As New manager_tabella_annata(stringa_di_connesione)
                ora_a.id_annata = vla.dtgrid.Item(0, vla.dtgrid.CurrentCell.RowIndex).Value
                ora_a = dora_a.dettagli_record(ora_a)
                txtannatascarico.Text = ora_a.descrizione_annata
            End If
            vla.Close()
            vla = Nothing
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Clearing the unload vintage also makes btnsalva_Click skip the vintage comparison.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        txtannatascarico.Text = ""
    End Sub
    ''' <summary>
    ''' Same as Button3_Click, but it writes the load vintage box.
    ''' </summary>
    Private Sub carica_annata()
        Try
            Dim vla As view_lista_annate

            vla = New view_lista_annate
            If vla.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim ora_a As New tabella_annata
                Dim dora_a As New manager_tabella_annata(stringa_di_connesione)
                ora_a.id_annata = vla.dtgrid.Item(0, vla.dtgrid.CurrentCell.RowIndex).Value
                ora_a = dora_a.dettagli_record(ora_a)
                txtannatacarico.Text = ora_a.descrizione_annata
            End If
            vla.Close()
            vla = Nothing
        Catch ex As Exception

        End Try
    End Sub
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        carica_annata()
    End Sub

    ''' <summary>
    ''' Creates a new rule for the current unload and load articles, with the chosen nomenclature as
    ''' fknomeclatore1 and recipiente_destinazione "&lt;&gt;". That matches the filter carica_art
    ''' and btnsalva_Click use. Both articles and the nomenclature must be nonzero. Afterwards the
    ''' load container and article are cleared, so the user picks the container again and carica_art
    ''' finds the new rule.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Try
            Dim vln As view_lista_nomeclatore_sian
            Dim id_nom As Integer
            Dim true_no As Integer

            true_no = MsgBox("Sei sicuro di voler procedere?", MsgBoxStyle.YesNo, "DrateZo")
            If true_no = vbYes Then
                vln = New view_lista_nomeclatore_sian
                If vln.ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' Column 0 of the nomenclature list holds its id. The Exit Sub checks below
                    ' run before anything is written.
                    id_nom = vln.dtgrid.Item(0, vln.dtgrid.CurrentCell.RowIndex).Value
                    Dim rol As New tabella_regole_olio_sfuso
                    With rol
                        .recipiente_destinazione = "<>"
                        .fkarticoloscarico = info_scarico.fk_articolo
                        .fkarticolocarico = info_carico.fk_articolo
                        .fknomeclatore1 = id_nom
                        If .fkarticoloscarico = 0 Then
                            MsgBox("Attenzione l'articolo di scarico obbligatorio", MsgBoxStyle.Exclamation, "DrateZo")
                            Exit Sub
                        End If

                        If .fkarticolocarico = 0 Then
                            MsgBox("Attenzione l'articolo di carico obbligatorio", MsgBoxStyle.Exclamation, "DrateZo")
                            Exit Sub
                        End If
                        If .fknomeclatore1 = 0 Then
                            MsgBox("Attenzione causale operazione obbligatoria", MsgBoxStyle.Exclamation, "DrateZo")
                            Exit Sub
                        End If


                        Dim conrol As New manager_regole_olio_sfuso(stringa_di_connesione)
                        ' The new rule's id comes from contatore_record before the insert.
                        .idregola = conrol.contatore_record
                        ' On failure the load vintage is cleared as well. On success it is kept
                        ' for the next pick.
                        If conrol.inserimento_record(rol) = False Then
                            txtreccarico.Text = ""
                            info_carico.fk_recipiente = 0
                            txtartcarico.Text = ""
                            txtannatacarico.Text = ""
                            info_carico.fk_articolo = 0
                            info_carico.fkrecipiente_per_molitura = 0
                            MsgBox("Errore inserimento", MsgBoxStyle.Information, "DrateZo")
                        Else
                            txtreccarico.Text = ""
                            info_carico.fk_recipiente = 0
                            txtartcarico.Text = ""
                            info_carico.fk_articolo = 0
                            info_carico.fkrecipiente_per_molitura = 0
                        End If
                    End With
                End If
                vln = Nothing
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    Private Sub txtnote_GotFocus(sender As Object, e As EventArgs) Handles txtnote.GotFocus
        txtnote.BackColor = Color.Bisque
    End Sub

    Private Sub txtnote_LostFocus(sender As Object, e As EventArgs) Handles txtnote.LostFocus
        txtnote.BackColor = Color.White
    End Sub

    Private Sub txtnote_Resize(sender As Object, e As EventArgs) Handles txtnote.Resize

    End Sub

    Private Sub txtnote_TextChanged(sender As Object, e As EventArgs) Handles txtnote.TextChanged

    End Sub

    ''' <summary>
    ''' Replaces the date with the day picked in the calendar. Cancel or any exception leaves it
    ''' unchanged.
    ''' </summary>
    Private Sub LinkLabel3_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Try
            Dim v1 As New view_calendario
            If v1.ShowDialog = Windows.Forms.DialogResult.OK Then
                txtdtopz.Text = v1.dataselezionata
            End If
            v1.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Generates a lot code for the load container from contatore_lottorecipiente, padded to five
    ''' digits: 42 gives "L00042", and counts above 99999 simply get more digits. txtreccarico then
    ''' shows "container code : lot". btnsalva_Click only checks that box for non-empty text.
    ''' </summary>
    Private Sub tlsgeneralottorec_Click(sender As Object, e As EventArgs) Handles tlsgeneralottorec.Click
        If info_carico.fk_recipiente <> 0 Then
            Dim rek As New tabella_recipienti
            rek.id_recipiente = info_carico.fk_recipiente
            Dim man_rk As New manager_tabella_recipienti(stringa_di_connesione)
            rek = man_rk.dettagli_record(rek)
            man_rk = Nothing
            Dim man_mov As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
            Dim idlot As Integer = man_mov.contatore_lottorecipiente
            man_mov = Nothing
            info_carico.lottorecipiente = "L" & idlot.ToString("00000")

            txtreccarico.Text = rek.codice_recipiente & " : " & info_carico.lottorecipiente


            rek = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Sets a typed lot on the load container. An empty reply, which is also what Cancel returns
    ''' from InputBox, changes nothing. The container code is read again only to rebuild the box
    ''' text.
    ''' </summary>
    Private Sub AssegnaLottoManualeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AssegnaLottoManualeToolStripMenuItem.Click
        If info_carico.fk_recipiente <> 0 Then
            Dim lot As String = InputBox("Scrivi lotto", "Lotto")
            If lot <> "" Then
                Dim rek As New tabella_recipienti
                rek.id_recipiente = info_carico.fk_recipiente
                Dim man_rk As New manager_tabella_recipienti(stringa_di_connesione)
                rek = man_rk.dettagli_record(rek)
                man_rk = Nothing

                info_carico.lottorecipiente = lot
                txtreccarico.Text = rek.codice_recipiente & " : " & info_carico.lottorecipiente
                rek = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same as the manual lot for the load side, but for the unload container and txtrecscarico.
    ''' </summary>
    Private Sub tlsassegnalottomanuale_Click(sender As Object, e As EventArgs) Handles tlsassegnalottomanuale.Click
        If info_scarico.fk_recipiente <> 0 Then
            Dim lot As String = InputBox("Scrivi lotto", "Lotto")
            If lot <> "" Then
                Dim rek As New tabella_recipienti
                rek.id_recipiente = info_scarico.fk_recipiente
                Dim man_rk As New manager_tabella_recipienti(stringa_di_connesione)
                rek = man_rk.dettagli_record(rek)
                man_rk = Nothing

                info_scarico.lottorecipiente = lot
                txtrecscarico.Text = rek.codice_recipiente & " : " & info_scarico.lottorecipiente
                rek = Nothing
            End If
        End If
    End Sub
End Class
