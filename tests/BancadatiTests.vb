Imports qualera

''' <summary>
''' Document headers and lines saved and read back through manager_bancadati, the way the document
''' screen (viewdocumentiGest) does: one transaction for the header and its lines, then a fresh
''' manager for the reads.
''' </summary>
Public Class BancadatiTests

    ''' <summary>
    ''' Each fact builds its own copy of the template database with TestDb.NuovaCopia, so the fixed
    ''' keys it writes (testata 1, year 2024, magazzino 1) are shared with no other test.
    ''' </summary>
    <Fact>
    Public Sub SalvaERileggeTestataERigheDocumento()
        Dim cs = TestDb.Connessione(TestDb.NuovaCopia())
        ' manager_bancadati opens the connection string view_avvio sets.
        qualera.Module1.stringa_di_connesione = cs
        ' The header points at the first document type the template already holds, so fk_tipodoc
        ' names a real row; the same id is checked after the read.
        Dim tipo = New ixtelio.manager_tabella_tipo_documenti(cs).elenco_record()(0)

        Dim testata As New model_testata_documento With {.id_testata = 1, .anno = 2024, .fk_tipodoc = tipo.id_tipodocumento,
            .fk_anagrafica = 3, .data_operazione = New Date(2024, 3, 5), .data_documento = New Date(2024, 3, 5),
            .numero_documento = 7, .lettera = "A", .totale_imponibile = 100, .totale_iva = 22, .totale = 122,
            .totale_documento = 122, .pagato = True, .note_ddt = "consegna al mattino"}
        ' The line is tied to its header by fk_testata 1 and anno 2024, the same pair that keys
        ' the reads below.
        Dim riga As New model_righeDocumenti With {.fk_testata = 1, .anno = 2024, .id_riga = 1, .fk_articolo = 4,
            .codice_articolo = "EVO1", .descrizione_articolo = "Olio extravergine", .um = "LT", .colli = 2,
            .peso_netto = 10, .peso_lordo = 10.5, .prezzo_netto = 10, .importo_netto = 100, .imposta = 22,
            .iva = 22, .codice_iva = "22", .magazzino = True}

        Dim mng As New manager_bancadati
        Assert.True(mng.apri_connessione())
        ' The header and its line are written in one transaction and committed before the
        ' connection closes.
        Assert.True(mng.inizia_transazione())
        Assert.True(mng.inserimento_record_tabella_testataDocumento(testata))
        Assert.True(mng.inserimento_record_tabella_righeDocumento(riga))
        Assert.True(mng.conferma_transazione())
        mng.chiudi_connessione()

        ' A second manager reads back only what the first one committed.
        Dim lettura As New manager_bancadati
        Assert.True(lettura.apri_connessione())
        Dim letta = lettura.dettagli_record_tabella_testataDocumento(New model_testata_documento With {.id_testata = 1, .anno = 2024})
        Dim righe = lettura.elenco_record_tabella_righeDocumento(New model_righeDocumenti With {.fk_testata = 1, .anno = 2024})
        lettura.chiudi_connessione()

        Assert.NotNull(letta)
        Assert.Equal(tipo.id_tipodocumento, letta.fk_tipodoc)
        Assert.Equal(New Date(2024, 3, 5), letta.data_documento)
        Assert.Equal(7, letta.numero_documento)
        Assert.Equal("A", letta.lettera)
        Assert.Equal(122.0, letta.totale_documento)
        Assert.True(letta.pagato)
        ' inviata_sdi was never set on the header, so reading False shows the column comes back
        ' with its default.
        Assert.False(letta.inviata_sdi)
        Assert.Equal("consegna al mattino", letta.note_ddt)

        Assert.Equal(1, righe.Count)
        Assert.Equal("EVO1", righe(0).codice_articolo)
        Assert.Equal(4, righe(0).fk_articolo)
        Assert.Equal(10.5, righe(0).peso_lordo)
        Assert.Equal(100.0, righe(0).importo_netto)
        Assert.True(righe(0).magazzino)
    End Sub

    <Fact>
    Public Sub MovimentoSianSenzaNomenclatoreSiLegge()
        Dim cs = TestDb.Connessione(TestDb.NuovaCopia())
        ' Only the key and the two dates are inserted; every other column of the movement stays
        ' unset, and the read must still return a record.
        TestDb.sql(cs, "INSERT INTO magazzino (id_magazzino,anno,data,data_operazione) VALUES (1,2024,'2024-03-05 00:00:00','2024-03-05 00:00:00')")
        Dim sian As New ixtelio.manager_sian(cs)
        sian.apriconnesione()
        Dim mov = sian.dettagli_magazzino_sian(New ixtelio.tabella_movimenti_magazzino With {.id_magazzino = 1, .anno = 2024, .svilupposian = True})
        sian.chiudiconnesione()

        Assert.NotNull(mov)
        Assert.Equal(1, mov.id_magazzino)
        ' confezionamento was not inserted, so it reads back as False.
        Assert.False(mov.confezionamento)
    End Sub

    <Fact>
    Public Sub PartitaIvaConPrefissoDelPaeseEValida()
        Dim cs = TestDb.Connessione(TestDb.NuovaCopia())
        Dim mng As New ixtelio.manager_tabella_anagrafica(cs)

        ' A VAT number written with the country prefix passes the check without raising any
        ' message.
        Assert.True(mng.controllo_partita_iva("IT01234567897"))
        Assert.Empty(Dialoghi.Messaggi)
    End Sub

    <Fact>
    Public Sub ConfermaContatoreNonScriveIlValoreDiErrore()
        qualera.Module1.stringa_di_connesione = TestDb.Connessione(TestDb.NuovaCopia())
        Dim mng As New manager_bancadati
        Assert.True(mng.apri_connessione())
        ' The counter for table 62 is read before the refused confirm, so it can be compared
        ' afterwards.
        Dim prossimo = mng.recupera_ultimo_contatore_record(62)
        ' -1 is what a failed recupera_ultimo_contatore_record gives; the screens pass it straight on.
        Assert.False(mng.conferma_ultimo_contatore_record(62, -1))
        ' The counter is unchanged, which shows the -1 was not written back.
        Assert.Equal(prossimo, mng.recupera_ultimo_contatore_record(62))
        mng.chiudi_connessione()
    End Sub

End Class
