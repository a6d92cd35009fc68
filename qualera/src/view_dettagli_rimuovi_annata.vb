Imports ixtelio

''' <summary>
''' Toglie l'annata al contenuto di un recipiente: registra, alla data e ora indicate, lo scarico
''' della giacenza con la sua annata e il carico della stessa quantità, stesso articolo e stesso
''' recipiente, senza annata. La quantità del recipiente non cambia.
''' </summary>
Public Class view_dettagli_rimuovi_annata

    ''' <summary>
    ''' The constructor sets these fields once, and nothing on the form changes them; Load and
    ''' btnrimuovi_Click read them, so the vessel, warehouse, vintage and quantity come only from
    ''' the caller.
    ''' </summary>
    Private id_recipiente As Integer
    Private id_magazzino_rec As Integer
    Private annata_rec As String
    ''' <summary>
    ''' This one quantity is used both for the unload row and for the load row, so the vessel total
    ''' stays the same: 350 is unloaded with its vintage and 350 is loaded without it.
    ''' </summary>
    Private giacenza_rec As Double
    Private id_articolo As Integer

    Sub New(ByVal idrec As Integer, ByVal idmag As Integer, ByVal annata As String, ByVal giacenza As Double, ByVal idart As Integer)
        ' This call is required by the designer.
        InitializeComponent()
        id_recipiente = idrec
        id_magazzino_rec = idmag
        annata_rec = annata
        giacenza_rec = giacenza
        id_articolo = idart
    End Sub

    ''' <summary>
    ''' This stays Nothing until Load runs, and stays Nothing if the article lookup returns nothing;
    ''' btnrimuovi_Click then exits without writing.
    ''' </summary>
    Private articolo As tabella_articoli

    Private Sub view_dettagli_rimuovi_annata_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        articolo = New tabella_articoli
        articolo.id_prodotto = id_articolo
        Dim mng_articoli As New manager_tabella_articoli(stringa_di_connesione)
        ' The lookup gets a record that holds only the key, and the returned record replaces it;
        ' when nothing is found, articolo becomes Nothing and txtarticolo stays blank.
        articolo = mng_articoli.dettagli_record(articolo)
        mng_articoli = Nothing
        If Not IsNothing(articolo) Then txtarticolo.Text = articolo.descrizione
        txtannata.Text = annata_rec
        txtgiacenza.Text = giacenza_rec
    End Sub

    ''' <summary>
    ''' Riga di movimento del recipiente con i dati sian dell'articolo.
    ''' </summary>
    Private Function movimento(ByVal aziona As manager_tabella_movimenti_magazzino, ByVal anno As Integer) As tabella_movimenti_magazzino
        ' Both rows built here share the same warehouse, vessel, article and SIAN data; the caller
        ' sets only the quantities, the vintage and the link fields afterwards.
        Dim riga As New tabella_movimenti_magazzino
        With riga
            ' The key is taken from contatore_record for the given year when this runs, before
            ' either row has been inserted.
            .id_magazzino = aziona.contatore_record(anno)
            .anno = anno
            ' The date and time are joined with one space; btnrimuovi_Click checks that same
            ' string with IsDate before it builds any row.
            .data_operazione = txtdtop.Text & " " & txtora.Text
            .fk_magazzino = id_magazzino_rec
            ' All three vessel references take the same id, because the quantity stays in the same
            ' vessel.
            .fk_recipiente = id_recipiente
            .fkrecipiente_per_molitura = id_recipiente
            .fk_rec_destinazione = id_recipiente
            .fk_articolo = articolo.id_prodotto
            .descrizione_articolo = articolo.descrizione
            .um = articolo.descrizione_um
            .fk_categoria_sian = articolo.fk_categoria_sian
            .fk_origine_sian = articolo.fk_origine_sian
            .descrizione_origine_specifica_sian = articolo.descrizione_origine_specifica_sian
            .prima_spremitura = articolo.prima_spremitura
            .estratto_freddo = articolo.estratto_a_freddo
            .biologico = articolo.biologico
            .conto_terzi = articolo.conto_terzi
            .in_conversione = articolo.in_conversione
            .fk_cultivar = articolo.fk_cultivar
            .fk_registro = articolo.fkregistro
        End With
        Return riga
    End Function

    Private Sub btnrimuovi_Click(sender As Object, e As EventArgs) Handles btnrimuovi.Click
        ' movimento reads the fields of articolo, so no row can be built when the article lookup
        ' in Load failed.
        If IsNothing(articolo) Then Exit Sub
        If IsDate(txtdtop.Text & " " & txtora.Text) = False Then
            MsgBox("Data o ora non valida", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
        Dim risp As Integer = MsgBox("Rimuovere l'annata " & annata_rec & " dal recipiente?", MsgBoxStyle.YesNo, "DrateZo")
        If risp = vbNo Then Exit Sub

        Dim aziona As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
        ' Both rows use the fiscal year from the settings, not the year of the typed date.
        Dim anno As Integer = My.Settings.anno_esercizio_incorso

        Dim azienda As New tabella_azienda
        ' The company record with key 1 supplies only the stock-check setting used below.
        azienda.id_azienda = 1
        Dim gestoreA As New manager_tabella_azienda(stringa_di_connesione)
        azienda = gestoreA.dettagli_record(azienda)
        gestoreA = Nothing

        Dim info_scarico As tabella_movimenti_magazzino = movimento(aziona, anno)
        ' Come nel declassamento, il controllo giacenza segue l'impostazione dell'azienda.
        info_scarico.disattiva_controllo_giacenza_articoli = azienda.disattiva_controllo_giacenze
        info_scarico.scarico = giacenza_rec
        info_scarico.carico = 0
        info_scarico.annata = annata_rec

        Dim info_carico As tabella_movimenti_magazzino = movimento(aziona, anno)
        info_carico.carico = giacenza_rec
        info_carico.scarico = 0
        info_carico.annata = ""

        ' Le due righe si richiamano a vicenda, come scarico e carico di un declassamento.
        info_scarico.id_operazione_precedente = info_carico.id_magazzino
        ' Each row's link holds the other row's id_magazzino, so both calls to movimento must come
        ' before these two lines.
        info_carico.id_operazione_precedente = info_scarico.id_magazzino

        ' Both rows go to a single inserimento_record call; when it returns False, no message is
        ' shown and DialogResult is left unset.
        If aziona.inserimento_record(info_scarico, info_carico) Then
            MsgBox("Inserimento avvenuto con successo", MsgBoxStyle.Information, "DrateZo")
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
        aziona = Nothing
    End Sub
End Class
