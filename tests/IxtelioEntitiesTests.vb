Imports ixtelio

''' <summary>
''' Saves a stock movement, a document (header, row and payment instalment) through the library's
''' managers and reads them back, and checks the running stock of a container list.
''' </summary>
Public Class IxtelioEntitiesTests

    ''' <summary>
    ''' Builds a load movement for the tests. Article 9001, the vintage, net price 0.85 and document
    ''' number "12" are fixed. anno is taken from data_op's year, and data_documento is data_op with
    ''' its time dropped, so a movement at 10:30 gets a document date at midnight of the same day.
    ''' The caller passes the id, quantity, operation number, container and nomenclature code.
    ''' </summary>
    Private Shared Function carico(id As Integer, data_op As Date, qta As Double, nop As Integer, recipiente As Integer, nomeclatore As Integer) As tabella_movimenti_magazzino
        Dim m As New tabella_movimenti_magazzino
        With m
            .id_magazzino = id
            .anno = data_op.Year
            .fk_nomeclatore = nomeclatore
            .fk_articolo = 9001
            .fk_recipiente = recipiente
            .annata = "2026/2027"
            .carico = qta
            .prezzo_netto = 0.85
            .data_operazione = data_op
            .data_documento = data_op.Date
            .numero_documento = "12"
            .numero_operazione = nop
        End With
        Return m
    End Function

    <Fact>
    Public Sub movimento_salvato_si_rilegge()
        ' Each test calls TestDb.NuovaCopia and builds its connection on the result, so every
        ' manager in the test works on that one database.
        Dim cn = TestDb.Connessione(TestDb.NuovaCopia())
        Dim mng As New manager_tabella_movimenti_magazzino(cn)
        ' Movement 1 is saved with 1250.5, container 0 and nomenclature code -4, with Nothing as
        ' the first argument of inserimento_record.
        Assert.True(mng.inserimento_record(Nothing, carico(1, New Date(2026, 11, 3, 10, 30, 0), 1250.5, 7, 0, -4)))

        ' The probe carries only id_magazzino and anno, the pair dettagli_record is asked to find
        ' the movement by.
        Dim letto = mng.dettagli_record(New tabella_movimenti_magazzino With {.id_magazzino = 1, .anno = 2026})
        Assert.NotNull(letto)
        ' The readback checks the fields carico filled in: the decimals of quantity and price, the
        ' operation time to the minute, and the document number as text.
        Assert.Equal(1250.5, letto.carico)
        Assert.Equal(0.85, letto.prezzo_netto)
        Assert.Equal(New Date(2026, 11, 3, 10, 30, 0), letto.data_operazione)
        ' The document date goes through CDate and is compared with midnight of the operation day,
        ' the value carico got by dropping the time.
        Assert.Equal(New Date(2026, 11, 3), CDate(letto.data_documento))
        Assert.Equal("12", letto.numero_documento)
    End Sub

    <Fact>
    Public Sub giacenza_prima_del_recipiente_apre_la_lista_tracciata()
        Dim cn = TestDb.Connessione(TestDb.NuovaCopia())
        ' Container 1 and article 9001, the article carico always writes, are saved before the
        ' movements that refer to them.
        Assert.True(New manager_tabella_recipienti(cn).inserimento_record(New tabella_recipienti With {.id_recipiente = 1,
            .codice_recipiente = "S1", .fk_magazzino = 1, .capacita = 10000, .data_registrazione = New Date(2026, 9, 1)}))
        Assert.True(New manager_tabella_articoli(cn).inserimento_record(New tabella_articoli With {.id_prodotto = 9001,
            .codice = "OEVO", .descrizione = "Olio extravergine", .fk_idiva = 3}))
        Dim mng As New manager_tabella_movimenti_magazzino(cn)
        ' Two loads into container 1 at 09:00 on consecutive days. The first is 100 with id 1 and
        ' operation 1, the second 50 with id 2 and operation 2, both with nomenclature -7.
        Assert.True(mng.inserimento_record(Nothing, carico(1, New Date(2026, 11, 2, 9, 0, 0), 100, 1, 1, -7)))
        Assert.True(mng.inserimento_record(Nothing, carico(2, New Date(2026, 11, 3, 9, 0, 0), 50, 2, 1, -7)))

        ' Only the second load is in the range: its opening stock is the first load.
        Dim filtro As New tabella_movimenti_magazzino With {.tracciabilita = True, .fk_recipiente = 1}
        ' The range covers only the second day, from 00:00 to 23:59, so of the two loads only the
        ' 50 falls inside. The filter's tracciabilita flag and container 1 select the traced list.
        Dim lista = mng.elenco_record(New Date(2026, 11, 3, 0, 0, 0), New Date(2026, 11, 3, 23, 59, 0), filtro, manager_tabella_movimenti_magazzino.stato.tutti, False)
        Assert.NotNull(lista)
        Assert.Equal(1, lista.Count)
        Assert.Equal(100.0, lista(0).giacenza_prima)
        ' Closing stock is the opening 100 plus the 50 loaded: 150.
        Assert.Equal(150.0, lista(0).giacenza_dopo)
    End Sub

    <Fact>
    Public Sub documento_con_riga_e_scadenza_si_rilegge()
        Dim cn = TestDb.Connessione(TestDb.NuovaCopia())
        ' Header 1 of 2026, document type 1, number 5, with 100 taxable plus 4 VAT giving the 104
        ' total.
        Dim testata As New tabella_testata_documenti With {.id_testata = 1, .anno = 2026, .fk_tipodoc = 1, .numero_documento = 5,
            .data_documento = New Date(2026, 11, 3), .data_operazione = New Date(2026, 11, 3), .denominazione = "Rossi Mario",
            .totale_imponibile = 100, .totale_iva = 4, .totale_documento = 104}
        ' The row points at header 1 of 2026. Its 10 units at 10 give 100 net, 4 of tax and 104
        ' with tax, the same figures as the header.
        Dim riga As New tabella_righe_documenti With {.id_riga = 1, .fk_testata = 1, .anno = 2026, .descrizione_articolo = "Olio EVO",
            .um = "LT", .qta = 10, .prezzo_netto = 10, .importo_netto = 100, .iva = 4, .imposta = 4, .importo_ivato = 104, .data = New Date(2026, 11, 3)}
        ' A single instalment, due one month after the document, for the whole 104.
        Dim rata As New tabella_riepilogo_scadenza_pagamenti_documenti With {.id_riepilogo_scadenza = 1, .fk_testata = 1, .anno = 2026,
            .scadenza = New Date(2026, 12, 3), .importo = 104, .entrate = 104}

        Dim mng As New manager_tabella_righe_documenti_righe_magazzino(cn)
        ' All three inserts go through one manager on one opened connection, in the order header,
        ' row, instalments. conferma_transazione and chiudi_connessione then end the sequence
        ' before anything is read back.
        Assert.True(mng.apri_connessione())
        Assert.True(mng.esegui_transazione_inserisci_testata_documento(testata))
        Assert.True(mng.esegui_transazione_inserisci_rigo(riga))
        Assert.True(mng.esegui_transazione_pagamenti(New List(Of tabella_riepilogo_scadenza_pagamenti_documenti) From {rata}))
        mng.conferma_transazione()
        mng.chiudi_connessione()

        ' The readback uses fresh managers built on the same connection string.
        Dim t = New manager_tabella_testata_documenti(cn).dettagli_record(New tabella_testata_documenti With {.id_testata = 1, .anno = 2026})
        Assert.NotNull(t)
        Assert.Equal(5, t.numero_documento)
        Assert.Equal(New Date(2026, 11, 3), t.data_documento)
        Assert.Equal(104.0, t.totale_documento)

        Dim righe = New manager_tabella_righe_documenti(cn).elenco_record(New tabella_righe_documenti With {.fk_testata = 1, .anno = 2026})
        Assert.NotNull(righe)
        ' Single also asserts that header 1 has exactly one row.
        Assert.Equal("Olio EVO", righe.Single().descrizione_articolo)
        Assert.Equal(100.0, righe.Single().importo_netto)

        ' The document's instalments, as the invoice form asks for them.
        Dim rate = New manager_tabella_riepilogo_scadenza_pagamento_documenti(cn).elenco_record(Nothing, Nothing,
            New tabella_riepilogo_scadenza_pagamenti_documenti With {.fk_testata = 1, .anno = 2026},
            manager_tabella_riepilogo_scadenza_pagamento_documenti.voci.fatture, False)
        Assert.NotNull(rate)
        Assert.Equal(New Date(2026, 12, 3), rate.Single().scadenza)
        Assert.Equal(104.0, rate.Single().entrate)
        ' saldata was never set on the instalment, and it is expected back as False.
        Assert.False(rate.Single().saldata)
    End Sub

    ''' <summary>A document line's new quantity in kilograms reaches its stock movement as typed, decimals included.</summary>
    <Fact>
    Public Sub quantita_con_decimali_aggiornata_sul_movimento_del_rigo()
        Dim cn = TestDb.Connessione(TestDb.NuovaCopia())
        ' Movement 1 of 100, with container and nomenclature 0, is linked to document header 4 and
        ' row 5 before it is saved.
        Dim mov = carico(1, New Date(2026, 11, 3, 10, 30, 0), 100, 7, 0, 0)
        mov.fk_testata_documento = 4
        mov.fk_rigo_documento = 5
        Dim mng As New manager_tabella_righe_documenti_righe_magazzino(cn)
        Assert.True(mng.apri_connessione())
        Assert.True(mng.esegui_transazione_inserisci_magazzino(mov))
        ' nuovo has no id_magazzino. It names the movement only by header 4, row 5 and year, and
        ' carries the new quantity 1250.5 and the price.
        Dim nuovo As New tabella_movimenti_magazzino With {.fk_testata_documento = 4, .fk_rigo_documento = 5, .anno = 2026, .carico = 1250.5, .prezzo_netto = 0.85}
        Assert.True(mng.esegui_transazione_aggiorna_qta_prezzo_colli_magazzino(New List(Of tabella_movimenti_magazzino) From {nuovo}))
        mng.conferma_transazione()
        mng.chiudi_connessione()

        ' The movement is read back by its own id 1, so the update by header and row must have
        ' reached that same record.
        Dim letto = New manager_tabella_movimenti_magazzino(cn).dettagli_record(New tabella_movimenti_magazzino With {.id_magazzino = 1, .anno = 2026})
        Assert.NotNull(letto)
        Assert.Equal(1250.5, letto.carico)

        ' The document form's update of its lines' movements keeps the decimals too.
        nuovo.carico = 980.75
        ' The second update goes through the rows manager, with no connection opened or
        ' transaction confirmed by the test. It reuses nuovo, now carrying 980.75.
        Call New manager_tabella_righe_documenti(cn).aggiorna_qta_prezzo_colli_magazzino(New List(Of tabella_movimenti_magazzino) From {nuovo})
        Assert.Equal(980.75, New manager_tabella_movimenti_magazzino(cn).dettagli_record(New tabella_movimenti_magazzino With {.id_magazzino = 1, .anno = 2026}).carico)
    End Sub

End Class
