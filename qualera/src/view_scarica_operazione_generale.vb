''' <summary>
''' Form that books a load or unload of stock from an existing warehouse movement, spreading the
''' quantity over one or more containers. On load it reads the source movement and maps its
''' nomenclature code, together with the party's country status, to a target nomenclature. It also
''' looks up the one analogous article under which the new movement is booked. The user picks a
''' container in the grid: CellClick checks it and proposes a quantity, and Button1 inserts a new
''' movement record with fresh counters. The shared info_magazzino record and the running total
''' qtascar carry state from one save to the next, and the form closes once the whole quantity is
''' booked.
''' </summary>
Public Class view_scarica_operazione_generale

#Region "variabili"
    Dim idtestata As Integer
    Dim annotestata As Integer
    Dim iddoc As Integer
    Dim idrigodoc As Integer
    ''' <summary>
    ''' Record loaded in Load and then changed: CellClick sets the container, and Button1 sets
    ''' dates, counters and quantities before inserting it as a new movement.
    ''' </summary>
    Dim info_magazzino As New ixtelio.tabella_movimenti_magazzino
    ''' <summary>
    ''' Target nomenclature chosen in Load; its carico and scarico flags decide which checks
    ''' CellClick and Button1 apply.
    ''' </summary>
    Dim infonomcscar As New ixtelio.tabella_nomeclatore_magazzino
#End Region

#Region "Codice principale"

    ''' <summary>
    ''' With id above zero, id and anno identify the movement. With id zero, idtstdog and idrgdoc
    ''' identify the document header and row instead. The fields are set before InitializeComponent
    ''' so that Load can read them.
    ''' </summary>
    Public Sub New(ByVal id As Integer, ByVal anno As Integer, ByVal idtstdog As Integer, ByVal idrgdoc As Integer)
        MyBase.New()
        idtestata = id
        annotestata = anno
        iddoc = idtstdog
        idrigodoc = idrgdoc
        InitializeComponent()
    End Sub
    Private Sub view_scarica_operazione_generale_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim info As New ixtelio.tabella_movimenti_magazzino
        Dim datagestione As New ixtelio.manager_tabella_movimenti_magazzino(stringa_di_connesione)

        ' A positive header id looks the movement up by its own id and year; otherwise
        ' dettaglio_per_testata_documento switches the lookup to the document header and row.
        If idtestata > 0 Then
            info.id_magazzino = idtestata
            info.anno = annotestata
            info = datagestione.dettagli_record(info)
        Else
            info.dettaglio_per_testata_documento = True
            info.fk_testata_documento = iddoc
            info.fk_rigo_documento = idrigodoc
            info.anno = annotestata
            info = datagestione.dettagli_record(info)
        End If


        info_magazzino = info
        txtdatadocumento.Text = info.data_documento
        txtdtop.Text = info.data_operazione.ToString("dd/MM/yyyy")
        TXTORA.Text = info.data_operazione.ToString("HH:mm")
        txtnum.Text = info.numero_documento
        txttipodoc.Text = info.descrizione_tipodocumento
        txtcercaanagrafica.Text = info.denominazione_anagrafica

        cmbmagazzino.Text = info.descrizione_magazzino
        txtmagdest.Text = info.descrizione_magazzino_destinazione

        txtoliogen.Text = info.descrizione_articolo
        txtannata.Text = info.annata
        txttipologia.Text = info.descrizione_cultivar
        ' The balance starts at zero, which CellClick and Button1 read as "nothing saved yet".
        txtsaldo.Text = 0
        txtnote.Text = info.annotazioni
        ' If both carico and scarico are positive, the scarico value wins because it is assigned
        ' last.
        If info.carico > 0 Then
            txtqtadascaricare.Text = info.carico
            txtqta.Text = info.carico
        End If
        If info.scarico > 0 Then
            txtqtadascaricare.Text = info.scarico
            txtqta.Text = info.scarico
        End If
        ' Fills the container grid for the source movement's warehouse before the nomenclature
        ' mapping runs, so the grid is populated even if the mapping later stops the load.
        carica_recipiente(info.fk_magazzino)

        datagestione = Nothing
        '/////////////////////////////////////
        '//////////CREAZIONE NOMECLATORE IN CASO SIA UN MOVIMENTO DIFFERENTE
        Dim infonomcscar1 As New ixtelio.tabella_nomeclatore_magazzino

        Dim datainfonomcscar1 As New ixtelio.manager_tabella_nomeclatore_magazzino(stringa_di_connesione)
        ' Source nomenclature of the movement, whose codice picks the case below.
        infonomcscar1.id_nomeclatore = info.fk_nomeclatore
        infonomcscar1 = datainfonomcscar1.dettagli_record(infonomcscar1)
        datainfonomcscar1 = Nothing

        Dim infoanagrafica As New ixtelio.tabella_anagrafica
        infoanagrafica.id_anagrafica = info.fk_anagrafica

        Dim datainfoanagrafica As New ixtelio.manager_tabella_anagrafica(stringa_di_connesione)
        infoanagrafica = datainfoanagrafica.dettagli_record(infoanagrafica)
        datainfoanagrafica = Nothing

        Dim infoarticoli As New ixtelio.tabella_articoli
        infoarticoli.id_prodotto = info.fk_articolo

        Dim datainfo As New ixtelio.manager_tabella_articoli(stringa_di_connesione)
        infoarticoli = datainfo.dettagli_record(infoarticoli)
        datainfo = Nothing

        ' For CG and SG the target code depends on the party's stato_ditta: IT, CE and NE give
        ' C0/C1/C2 for CG and S1/S2/S3 for SG. Any other status leaves the code unset. The other
        ' cases map to one fixed code each, for example RGF to S10.
        Select Case infonomcscar1.codice
            Case "CG"
                'carico generale
                If infoanagrafica.stato_ditta = "IT" Then infonomcscar.codice = "C0"
                If infoanagrafica.stato_ditta = "CE" Then infonomcscar.codice = "C1"
                If infoanagrafica.stato_ditta = "NE" Then infonomcscar.codice = "C2"


            Case "SG"
                If infoanagrafica.stato_ditta = "IT" Then infonomcscar.codice = "S1"
                If infoanagrafica.stato_ditta = "CE" Then infonomcscar.codice = "S2"
                If infoanagrafica.stato_ditta = "NE" Then infonomcscar.codice = "S3"


            Case "RGC"
                'carico generale
                infonomcscar.codice = "C7"


            Case "RGF"
                infonomcscar.codice = "S10"


            Case "CGT"
                infonomcscar.codice = "C3"

            Case "CGSS"
                infonomcscar.codice = "C5"

            Case "SGSS"
                infonomcscar.codice = "S4"

            Case "SGT"
                infonomcscar.codice = "S5"


        End Select

        ' If the Select Case left the code empty, the load stops here, with no analogous article
        ' and no txtoliorec set.
        If infonomcscar.codice <> "" Then
            ' cerca_percodice makes dettagli_record look the nomenclature up by codice rather than
            ' by id; the id found replaces fk_nomeclatore on the record to be saved.
            infonomcscar.cerca_percodice = True
            Dim datanomclatoreinfo As New ixtelio.manager_tabella_nomeclatore_magazzino(stringa_di_connesione)
            infonomcscar = datanomclatoreinfo.dettagli_record(infonomcscar)
            cmbnomeclatore.Text = infonomcscar.descrizione
            info_magazzino.fk_nomeclatore = infonomcscar.id_nomeclatore
        Else
            MsgBox("Codice nomeclatore non riconosciuto", MsgBoxStyle.Critical, "Errore")
            Exit Sub
        End If

        Dim infoscarico As New ixtelio.tabella_registro_movimenti
        Dim datainfoscarico As New ixtelio.manager_tabella_registro_movimenti(stringa_di_connesione)
        ' The id of the registry record returned here becomes the fkregistro filter for the
        ' analogous-article search.
        infoscarico = datainfoscarico.dettagli_record_registro_recipiente()
        datainfoscarico = Nothing

        Dim analoghiscarico As New ixtelio.tabella_articoli
        With analoghiscarico
            .fkregistro = infoscarico.id_registro
            infoscarico = Nothing
            .fk_categoria_sian = infoarticoli.fk_categoria_sian
            .fk_origine_sian = infoarticoli.fk_origine_sian
            .descrizione_origine_specifica_sian = infoarticoli.descrizione_origine_specifica_sian
            .fk_cultivar = infoarticoli.fk_cultivar
            .lavorazione = True
            .attiva_ricerca_cultiva = True
            .prima_spremitura = infoarticoli.prima_spremitura
            .estratto_a_freddo = infoarticoli.estratto_a_freddo
            .biologico = infoarticoli.biologico
            .in_conversione = infoarticoli.in_conversione
            .conto_terzi = infoarticoli.conto_terzi
        End With

        Dim datatinfonomscarico As New ixtelio.manager_tabella_articoli(stringa_di_connesione)
        Dim elenconmscarico As New List(Of ixtelio.tabella_articoli)
        ' Lists articles matching the source article's SIAN category, origin, cultivar and
        ' processing flags within that registry, using the articoli_analoghi query.
        elenconmscarico = datatinfonomscarico.elenco_record(analoghiscarico, 0, ixtelio.manager_tabella_articoli.voci.articoli_analoghi)

        ' Only an exact single match is accepted; zero or several matches show the message and
        ' dispose the form.
        If elenconmscarico.Count = 1 Then
            analoghiscarico = elenconmscarico.Item(0)
            elenconmscarico = Nothing

            txtoliorec.Text = analoghiscarico.descrizione
            ' The new movement is booked under the analogous article and its registry, not under
            ' the source article.
            info_magazzino.fk_articolo = analoghiscarico.id_prodotto
            info_magazzino.fk_registro = analoghiscarico.fkregistro
        Else
            elenconmscarico = Nothing
            MsgBox("Attenzione articolo analogo non è stato trovato", MsgBoxStyle.Exclamation, "Errore")
            Me.Dispose()
        End If
        '/////////////////////////////////////////////
        'disabilita impostazione perchè già disabilitato in costruzione giacch sola lettura 
    End Sub
#End Region

#Region "Funzioni"

    Private Sub carica_recipiente(idmagazzino As Integer)
        ' DoEvents lets pending UI messages run before the grid is cleared and refilled.
        System.Windows.Forms.Application.DoEvents()

        dtgrid.Rows.Clear()
        Dim qtatotale As Double
        Dim datarec As New ixtelio.manager_tabella_recipienti(stringa_di_connesione)
        Dim elencorec As New List(Of ixtelio.tabella_recipienti)
        Dim recipienti As New ixtelio.tabella_recipienti

        recipienti.fk_magazzino = idmagazzino
        ' The date and time are joined as text, so the conversion to data_giacenza follows the
        ' current culture; the end-of-day time takes in every operation made today.
        recipienti.data_giacenza = Date.Today & " 23:59:59"
        elencorec = datarec.elenco_record(recipienti)
        If Not IsNothing(elencorec) Then
            ' Rows are shown in ascending posizione order. Column 0 holds the container id, column
            ' 6 disponibilità and column 8 giacenza, which CellClick and valore_recipiente read by
            ' index.
            elencorec.Sort(Function(x, y) x.posizione.CompareTo(y.posizione))
            For i As Integer = 0 To elencorec.Count - 1
                ' One value a column: .NET drops values beyond the ten columns, Mono throws on them.
                dtgrid.Rows.Add(elencorec.Item(i).id_recipiente, elencorec.Item(i).codice_recipiente, elencorec.Item(i).descrizione_articolo, elencorec.Item(i).descrizione_cultivar, elencorec.Item(i).annata, elencorec.Item(i).capacita, elencorec.Item(i).disponibilità, elencorec.Item(i).data_ultima_operazione, elencorec.Item(i).giacenza, elencorec.Item(i).um)
                qtatotale += elencorec.Item(i).giacenza
            Next
        Else
            qtatotale = 0
        End If

        datarec = Nothing
        elencorec = Nothing
    End Sub

    ''' <summary>
    ''' The value in column <paramref name="colonna"/> of the chosen container's row. The grid lists only
    ''' containers holding stock, so one emptied by an earlier save is gone from it and gives 0.
    ''' </summary>
    Private Function valore_recipiente(colonna As Integer) As Double
        For Each riga As DataGridViewRow In dtgrid.Rows
            ' Matches the row by its column 0 id against the container chosen in CellClick.
            If Not riga.IsNewRow AndAlso CInt(riga.Cells(0).Value) = info_magazzino.fk_recipiente Then Return CDbl(riga.Cells(colonna).Value)
        Next
        Return 0
    End Function
#End Region

#Region "Controller"

    Private Sub dtgrid_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellClick
        ' Header clicks have RowIndex -1 and are ignored.
        If e.RowIndex < 0 Then Exit Sub
        Dim recipienti As New ixtelio.tabella_recipienti
        Dim datarecipienti As New ixtelio.manager_tabella_recipienti(stringa_di_connesione)
        recipienti.id_recipiente = dtgrid.Item(0, e.RowIndex).Value
        recipienti = datarecipienti.dettagli_record(recipienti)
        'condizione inserita per controllare la presenza dell'articolo anche se l'olio va 
        'messo com olio generale generale
        If recipienti.fk_articolo = info_magazzino.fk_articolo Or recipienti.fk_articolo = 0 Then
            Dim saldo As Double
            saldo = Convert.ToDouble(txtsaldo.Text)

            '/////////////////
            '// nel caso la giacenza sia maggiore di 0 controlliamo l'annata introdotta nell'operazione corrisponde con quella del recipiente selezionato per lo scarico
            If recipienti.giacenza > 0 Then
                ' A container with stock must hold the same vintage as the operation. On a
                ' mismatch the selection is cleared, and if nothing has been saved yet the
                ' quantity goes back to the full amount.
                If recipienti.annata <> txtannata.Text Then
                    MsgBox("Attenzione è stato selezionato un recipiente errato", MsgBoxStyle.Exclamation, "Errore")
                    txtrecscarico.Text = ""
                    info_magazzino.fk_recipiente = 0

                    'aggiunta richiamo metodi che aiutano 
                    'scarico da olio generale
                    'sposta parametro zero

                    saldo = Convert.ToDouble(txtsaldo.Text)
                    If saldo = 0 Then txtqta.Text = txtqtadascaricare.Text

                    Exit Sub
                End If
            End If

            txtrecscarico.Text = recipienti.codice_recipiente
            ' The chosen container is stored on the shared record; Button1 then requires
            ' txtrecscarico to be set and valore_recipiente finds this row.
            info_magazzino.fk_recipiente = recipienti.id_recipiente
            'impostiamo i parametri di scarico che in questo caso potrà essere anche maggiore 
            'della quantità di scarico specificata
            Dim giacenza As Double = 0
            ' Before the first save, the target is the full quantity to unload. After a save,
            ' the target is the remaining balance.
            If saldo = 0 Then
                giacenza = Convert.ToDouble(txtqtadascaricare.Text)
            Else
                giacenza = saldo
            End If

            ' For an unload the proposal is capped by the container's stock in column 8. Example:
            ' 100 to unload, 60 already saved, so the balance is 40; a container holding 25
            ' proposes 25, one holding 50 proposes 40.
            If infonomcscar.scarico = True Then
                Dim dispp As Double = dtgrid.Item(8, e.RowIndex).Value
                'se il recipiente  non contiene tutta la quantità da scaricare inseriamo la giacenza perchè lo svuoteremo tutto
                If dispp < giacenza Then
                    txtqta.Text = dispp
                Else
                    If saldo = 0 Then
                        txtqta.Text = txtqtadascaricare.Text
                    Else
                        txtqta.Text = saldo
                    End If
                End If
            End If

            ' For a load the cap is the container's free capacity in column 6 instead. If both
            ' flags are set, this block runs last and its proposal stands.
            If infonomcscar.carico = True Then
                Dim dispp As Double = dtgrid.Item(6, e.RowIndex).Value
                If dispp < giacenza Then
                    txtqta.Text = dispp
                Else
                    saldo = Convert.ToDouble(txtsaldo.Text)
                    If saldo = 0 Then
                        txtqta.Text = txtqtadascaricare.Text
                    Else
                        txtqta.Text = saldo
                    End If
                End If
            End If
        Else
            ' Container holds a different article: the selection is cleared and, before any save,
            ' the full quantity is proposed again.
            MsgBox("Attenzione è stato selezionato un recipiente errato", MsgBoxStyle.Exclamation, "Errore")
            txtrecscarico.Text = ""
            info_magazzino.fk_recipiente = 0

            'aggiunta richiamo metodi che aiutano 
            'scarico da olio generale
            'sposta parametro zero

            Dim saldo As Double

            saldo = Convert.ToDouble(txtsaldo.Text)
            If saldo = 0 Then txtqta.Text = txtqtadascaricare.Text
        End If
    End Sub

    Private Sub dtgrid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub

#End Region

#Region "Dialog"
    Dim saldo As Double
    ''' <summary>
    ''' Sum of the quantities saved so far in this form; zero means no save yet.
    ''' </summary>
    Dim qtascar As Double

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim ora As String
        ora = txtdtop.Text & " " & TXTORA.Text
        ' Date and time are checked together because they are combined into data_operazione below.
        If Not IsDate(ora) Then
            MsgBox("Specificare un orario corretto", MsgBoxStyle.Critical, "DrateZo")
            Exit Sub
        End If


        Dim quantita As Double
        If Not IsNumeric(txtqta.Text) Then
            MsgBox("Attenzione specificare un valore numerico", MsgBoxStyle.Exclamation, "Errore")
            txtqta.Focus()
            Exit Sub
        End If
        quantita = Convert.ToDouble(txtqta.Text)
        If quantita = 0 Then
            MsgBox("Specificare una quantità superiore a zero", MsgBoxStyle.Exclamation, "Errore")
            Exit Sub
        End If

        If txtrecscarico.Text = "" Then
            MsgBox("Specificare un recipiente", MsgBoxStyle.Exclamation, "Errore")
            Exit Sub
        End If

        ' After a save the limit is the balance as shown, the very value proposed in txtqta.
        If CDbl(txtqta.Text) > CDbl(If(qtascar = 0, txtqtadascaricare.Text, txtsaldo.Text)) Then
            MsgBox("Attenzione state specificando una quantità maggiore di quella da scaricare", MsgBoxStyle.Exclamation, "Errore")
            Exit Sub
        End If

        Dim gestdata As New ixtelio.manager_tabella_movimenti_magazzino(stringa_di_connesione)
        Dim inserito As Boolean = False
        With info_magazzino
            .data_operazione = CDate(txtdtop.Text & " " & TXTORA.Text)
            .anno = My.Settings.anno_esercizio_incorso
            ' Fresh id and operation number for the current fiscal year replace the loaded ones,
            ' so the save inserts a new movement. The document links are zeroed so the new row is
            ' not tied to the source document.
            .id_magazzino = gestdata.contatore_record(My.Settings.anno_esercizio_incorso)
            .numero_operazione = gestdata.contatore_numero_operazione(My.Settings.anno_esercizio_incorso)
            .fk_testata_documento = 0
            .fk_rigo_documento = 0
            .annotazioni = txtnote.Text
            If infonomcscar.genera_lotto_di_entrata = True Then
                ' The lot is the id and year joined as text: id 15 and anno 7 give "157".
                .lotto_carico = .id_magazzino & .anno
            End If


        End With

        'cerchiamo articolo analogo al prodotto selezionato da inserire in caso di carico
        'inserto il carico
        '////////////////
        If infonomcscar.carico = True Then
            ' Warns if the load exceeds the container's free capacity, but the user may go on. A
            ' container no longer in the grid gives 0, so any quantity triggers the warning.
            info_magazzino.carico = CDbl(txtqta.Text)
            If CDbl(txtqta.Text) > valore_recipiente(6) Then
                MsgBox("Attenzione la quantità di carico supera la disponibilità", MsgBoxStyle.Exclamation, "Errore")
                Dim risposta As Integer
                risposta = MsgBox("Vuoi proseguire lo stesso?", MsgBoxStyle.YesNo, "Errore")
                If risposta = vbNo Then
                    Exit Sub
                End If
            End If
            Dim datacontopernomclator As New ixtelio.manager_tabella_nomeclatore_magazzino(stringa_di_connesione)
            ' The causale number is read before the insert and written back with
            ' aggiorna_numero_operazione only after the insert succeeds. A failed write-back
            ' leaves the movement saved and shows a warning.
            info_magazzino.cod_operazione_causale = datacontopernomclator.contatore_numero_operazione(info_magazzino.fk_nomeclatore)
            datacontopernomclator = Nothing
            ' Loads pass the record as the second argument and unloads as the first.
            If gestdata.inserimento_record(Nothing, info_magazzino) = True Then
                inserito = True
                Dim datanome As New ixtelio.manager_tabella_nomeclatore_magazzino(stringa_di_connesione)
                If datanome.aggiorna_numero_operazione(info_magazzino.fk_nomeclatore, info_magazzino.cod_operazione_causale) = False Then
                    MsgBox("Attenzione l'operazione è stata inserita" & vbNewLine & "ma il progressivo di operazione non è stato aggiornato" & vbNewLine &
                           "controllare il contatore delle operazioni e contattare l'assistenza ", MsgBoxStyle.Exclamation, "DrateZo")
                End If
                datanome = Nothing
            End If
        End If

        '/////////////////
        '//////////// in questo caso solo scarico e l'articolo sarà scaricato sempre col codice operazione studnario solo 
        If infonomcscar.scarico = True Then
            ' If the nomenclature has both flags, this branch runs after the load branch and
            ' inserts a second record carrying both quantities.
            info_magazzino.scarico = CDbl(txtqta.Text)
            ' Warns if the unload exceeds the container's stock in column 8; the user may still
            ' proceed.
            If CDbl(txtqta.Text) > valore_recipiente(8) Then
                MsgBox("Attenzione la quantità di scarico supera la giacenza", MsgBoxStyle.Exclamation, "Errore")
                Dim risposta As Integer
                risposta = MsgBox("Vuoi proseguire lo stesso?", MsgBoxStyle.YesNo, "Errore")
                If risposta = vbNo Then
                    Exit Sub
                End If
            End If
            Dim datacontopernomclator As New ixtelio.manager_tabella_nomeclatore_magazzino(stringa_di_connesione)
            info_magazzino.cod_operazione_causale = datacontopernomclator.contatore_numero_operazione(info_magazzino.fk_nomeclatore)
            datacontopernomclator = Nothing
            If gestdata.inserimento_record(info_magazzino, Nothing) = True Then
                inserito = True
                Dim datanome As New ixtelio.manager_tabella_nomeclatore_magazzino(stringa_di_connesione)
                If datanome.aggiorna_numero_operazione(info_magazzino.fk_nomeclatore, info_magazzino.cod_operazione_causale) = False Then
                    MsgBox("Attenzione l'operazione è stata inserita" & vbNewLine & "ma il progressivo di operazione non è stato aggiornato" & vbNewLine &
                           "controllare il contatore delle operazioni e contattare l'assistenza ", MsgBoxStyle.Exclamation, "DrateZo")
                End If
                datanome = Nothing

            End If
        End If


        'quantita scaricata solo qnumerica
        If Not inserito Then Exit Sub
        qtascar = qtascar + CDbl(txtqta.Text)

        ' Example: 100 to unload, saves of 60 then 40 give balances of 40 then 0. At 0 the form
        ' closes. Above 0 the grid reloads, so emptied containers drop out, and the balance is
        ' proposed.
        txtsaldo.Text = CDbl(txtqtadascaricare.Text) - qtascar
        If CDbl(txtsaldo.Text) > 0 Then
            carica_recipiente(info_magazzino.fk_magazzino)
            txtqta.Text = CDbl(txtsaldo.Text)
        Else
            Me.Dispose()
        End If

    End Sub

    Private Sub txtqta_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtqta.KeyPress
        ' A typed period becomes a comma, so decimals are entered with the comma separator the
        ' code expects when parsing quantities.
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
    End Sub

    Private Sub txtqta_TextChanged(sender As Object, e As EventArgs) Handles txtqta.TextChanged

    End Sub

    Private Sub TXTORA_KeyDown(sender As Object, e As KeyEventArgs) Handles TXTORA.KeyDown
        ' F1 fills the time box with the current time as HH:mm.
        If e.KeyCode = Keys.F1 Then
            Dim mdata As DateTime = Date.Now
            TXTORA.Text = mdata.Hour.ToString("00") & ":" & mdata.Minute.ToString("00")
        End If
    End Sub

    Private Sub TXTORA_MaskInputRejected(sender As Object, e As MaskInputRejectedEventArgs) Handles TXTORA.MaskInputRejected

    End Sub

#End Region


End Class
