Imports System.IO
Imports ixtelio

''' <summary>
''' Accounting jobs (issue 16): turnover, pallets, takings, statistics, Intrastat, payments and pending
''' fruit, through the forms' and managers' own code as the menu joins them.
''' </summary>
Public Class ContabilitaTests

    ''' <summary>
    ''' Every form still open is disposed first, so forms a previous test left behind cannot react
    ''' to this test's clicks or timers. A fresh database copy is then made current for the whole
    ''' program. The connection string is also returned, for managers built directly.
    ''' </summary>
    Private Shared Function nuovo_db() As String
        ' ToList copies the open-form collection first: disposing a form takes it out of
        ' Application.OpenForms, and changing that collection while looping over it directly would
        ' throw.
        For Each f In Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
        Dim cs = TestDb.Connessione(TestDb.NuovaCopia())
        ' Forms build their own connections from this module-wide string, so it must be set before
        ' any form below is constructed.
        qualera.Module1.stringa_di_connesione = cs
        Return cs
    End Function

    ''' <summary>A fiscal year, the default one, as the year list saves it.</summary>
    Private Shared Sub anno(cs As String, valore As Integer)
        ' The id comes from the manager's own counter, and the year is saved as the default one;
        ' the Assert fails the test if the insert reports failure.
        Dim man As New manager_tabella_anno_esercizio(cs)
        Assert.True(man.inserimento_record(New tabella_anno_esercizio With {.id_anno = man.contatore_record(), .anno_esercizio = valore, .predefinisci_anno = True}))
    End Sub

    ''' <summary>A document header saved through the document manager.</summary>
    Private Shared Function documento(cs As String, tipo As Integer, numero As Integer, data As Date, nome As String, totale As Double) As tabella_testata_documenti
        Dim man As New manager_tabella_testata_documenti(cs)
        ' The taxable amount is the total divided by 1.22 and rounded to cents: 122 gives 100, 61
        ' gives 50, 1220 gives 1000 and 0 gives 0.
        Dim doc As New tabella_testata_documenti With {.fk_tipodoc = tipo, .anno = data.Year, .numero_documento = numero, .data_documento = data,
                                                       .denominazione = nome, .totale_documento = totale, .totale_imponibile = Math.Round(totale / 1.22, 2)}
        ' The id is read from the manager's counter for the document's year before the insert.
        ' Each call therefore takes its id from the counter as the earlier inserts left it.
        doc.id_testata = man.contatore_record(data.Year)
        Assert.True(man.inserimento_record(doc))
        Return doc
    End Function

    ''' <summary>Runs a form's own private handler, as the control it Handles would.</summary>
    Private Shared Sub esegui(oggetto As Object, nome As String, ParamArray argomenti() As Object)
        ' NonPublic is included so that private handlers are found as well as public ones. A wrong
        ' name makes GetMethod return Nothing, and the Invoke then throws. The arguments must
        ' match the handler's signature, and an exception raised inside the handler arrives
        ' wrapped in a TargetInvocationException.
        oggetto.GetType().GetMethod(nome, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public).Invoke(oggetto, argomenti)
    End Sub

    <Fact>
    Public Sub Fatturato_mensile_mostra_due_fatture_in_mesi_diversi()
        Dim cs = nuovo_db()
        anno(cs, 2024)
        documento(cs, 2, 1, New Date(2024, 1, 15), "ROSSI MARIO", 122)
        documento(cs, 2, 2, New Date(2024, 3, 10), "BIANCHI ANNA", 244)
        ' Two type-2 documents of 2024, in January and in March, should appear as two months with
        ' their totals once the form's button is pressed.
        Dim f As New qualera.view_lista_riepilogo_fatturato_mensile
        f.Show()
        f.ComboBox1.SelectedIndex = 1
        f.Button1.PerformClick()

        ' The placeholder new row is skipped. Each remaining row becomes "month=amount", and CDbl
        ' strips the cell's formatting so that 122 reads as "122".
        Dim righe = f.dtgrid.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(Function(r) r.Cells(0).Value & "=" & CDbl(r.Cells(1).Value)).ToList()
        Assert.Equal(2, righe.Count)
        Assert.Contains("Gennaio=122", righe)
        Assert.Contains("Marzo=244", righe)
        ' The label's total is 122 + 244 = 366, formatted with N2 in the current culture, just as
        ' the form formats it.
        Assert.Equal("Totale " & 366.ToString("N2"), f.lbltot.Text)
        Assert.True(f.Chart1.Visible)
        ' The collected messages stay empty only if no form reported anything during the search.
        Assert.Empty(Dialoghi.Messaggi)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub Pagamento_registrato_e_poi_segnato_saldato_e_incassato()
        Dim cs = nuovo_db()
        qualera.My.MySettings.Default.anno_esercizio_incorso = 2024
        Dim dettagli As New qualera.view_dettagli_scadenziario_pagamenti
        dettagli.Show()
        ' The date is typed as day/month/year and the amount with a comma decimal separator; the
        ' read-back below expects 150.5.
        dettagli.txtdatadocumento.Text = "10/12/2024"
        dettagli.txtds.Text = "Affitto locale"
        dettagli.txtentrate.Text = "150,5"
        dettagli.btnsalva.PerformClick()
        Assert.Contains(Dialoghi.Messaggi, Function(m) m.Contains("Inserimento avvenuto con successo"))

        ' The list the details form searches with (it hands the list its filter), on the period of the due date: Tutti, then the paid box and the collection date of the row.
        Dim lista = CType(dettagli.GetType().GetField("view_lst", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(dettagli), qualera.view_lista_scadenziario_pagamenti)
        ' The list is the private instance the details form holds, read by reflection. Searching
        ' on it therefore goes through the same filter the details form handed over.
        lista.Show()
        lista.txtdal.Value = New Date(2024, 12, 1)
        lista.txtal.Value = New Date(2024, 12, 31)
        ' The link's click handler runs with Nothing as its event arguments, so it must not read
        ' them.
        esegui(lista, "LinkLabel1_LinkClicked", lista.LinkLabel1, Nothing)
        Assert.Equal(1, lista.dtgridpag.RowCount)
        Assert.Contains("Affitto locale", CStr(lista.dtgridpag.Item(5, 0).Value))
        Assert.Equal(150.5, CDbl(lista.dtgridpag.Item(11, 0).Value))
        ' Setting a cell from code does not raise CellEndEdit. The handler is therefore called
        ' directly, with the same column and row as the edited cell: column 12 is the paid box and
        ' column 2, further down, is the collection date.
        lista.dtgridpag.Item(12, 0).Value = True
        esegui(lista, "dtgridpag_CellEndEdit", lista.dtgridpag, New DataGridViewCellEventArgs(12, 0))
        lista.dtgridpag.Item(2, 0).Value = "15/12/2024"
        esegui(lista, "dtgridpag_CellEndEdit", lista.dtgridpag, New DataGridViewCellEventArgs(2, 0))
        dettagli.Close()

        Dim man As New manager_tabella_riepilogo_scadenza_pagamento_documenti(cs)
        ' The manager reads the period back as text dates, filtered to paid entries. The one entry
        ' must now carry the whole 150.5 as its instalment paid and 15/12/2024 as its collection
        ' date.
        Dim letto = man.elenco_record("01/12/2024", "31/12/2024", New tabella_riepilogo_scadenza_pagamenti_documenti, manager_tabella_riepilogo_scadenza_pagamento_documenti.voci.saldati, True)
        Assert.Equal(1, letto.Count)
        Assert.Equal(150.5, letto(0).acconto)
        Assert.Equal(New Date(2024, 12, 15), CDate(letto(0).data_incasso))
        ' None of the messages shown while editing the grid may mention a record update.
        Assert.DoesNotContain(Dialoghi.Messaggi, Function(m) m.Contains("Aggiornamento record"))
    End Sub

    ''' <summary>A document's instalment of no amount, ticked paid in the list: the instalment and the document's amount due stay as they were.</summary>
    <Fact>
    Public Sub Scadenza_di_documento_senza_importo_segnata_saldata_resta_com_era()
        Dim cs = nuovo_db()
        qualera.My.MySettings.Default.anno_esercizio_incorso = 2024
        ' A document with a total of 0, so its instalment below carries no amount either.
        Dim doc = documento(cs, 2, 1, New Date(2024, 12, 2), "ROSSI MARIO", 0)
        Dim man As New manager_tabella_riepilogo_scadenza_pagamento_documenti(cs)
        ' The instalment is stored directly with subject 7 and a note. The later checks read these
        ' back through the column names fksogg and commento, which differ from the property names.
        Assert.True(man.inserimento_record(New tabella_riepilogo_scadenza_pagamenti_documenti With {.id_riepilogo_scadenza = man.contatore_record(2024),
            .fk_testata = doc.id_testata, .anno = 2024, .scadenza = New Date(2024, 12, 10), .fk_soggetto = 7, .annotazione = "Omaggio"}))
        ' The document's amount due is taken before the list touches anything, to be compared
        ' afterwards.
        Dim dovuto = valore(cs, "SELECT totaledasaldare FROM testata_documenti")
        ' The module-wide record is replaced by an empty one before the list opens. The list
        ' therefore starts from no earlier record.
        qualera.Module1.infpag_generale = New tabella_riepilogo_scadenza_pagamenti_documenti
        ' Messages from the setup are dropped, so the empty-messages check covers only the list's
        ' handlers.
        Dialoghi.Messaggi.Clear()

        Dim lista As New qualera.view_lista_scadenziario_pagamenti
        lista.Show()
        lista.txtdal.Value = New Date(2024, 12, 1)
        lista.txtal.Value = New Date(2024, 12, 31)
        esegui(lista, "LinkLabel1_LinkClicked", lista.LinkLabel1, Nothing)
        Assert.Equal(1, lista.dtgridpag.RowCount)
        ' Ticking paid on the zero-amount row must leave everything below unchanged: no message,
        ' the same amount due, and the same document, subject and note.
        lista.dtgridpag.Item(12, 0).Value = True
        esegui(lista, "dtgridpag_CellEndEdit", lista.dtgridpag, New DataGridViewCellEventArgs(12, 0))
        lista.Dispose()

        Assert.Empty(Dialoghi.Messaggi)
        Assert.Equal(dovuto, valore(cs, "SELECT totaledasaldare FROM testata_documenti"))
        Assert.Equal(doc.id_testata, CInt(valore(cs, "SELECT fk_testata FROM riepilogo_scadenza_pagamento_documenti")))
        Assert.Equal(7, CInt(valore(cs, "SELECT fksogg FROM riepilogo_scadenza_pagamento_documenti")))
        Assert.Equal("Omaggio", valore(cs, "SELECT commento FROM riepilogo_scadenza_pagamento_documenti"))
    End Sub

    <Fact>
    Public Sub Pagamenti_di_un_soggetto_bloccato_salvati_uno_dopo_l_altro_col_soggetto()
        Dim cs = nuovo_db()
        qualera.My.MySettings.Default.anno_esercizio_incorso = 2024
        ' Opened for one subject, as the warehouse list opens it; the subject stays locked.
        Dim dettagli As New qualera.view_dettagli_scadenziario_pagamenti With {.fksoggetto = 7, .descsogg = "ROSSI MARIO"}
        dettagli.Show()
        ' Each pass sets only the date and the amount and saves again. The second save must add a
        ' new row for subject 7 rather than overwrite the first.
        For Each importo In {"100", "200"}
            dettagli.txtdatadocumento.Text = "10/12/2024"
            dettagli.txtentrate.Text = importo
            dettagli.btnsalva.PerformClick()
        Next
        dettagli.Close()

        ' The rows are read with plain OleDb rather than through a manager, so the check sees
        ' exactly the stored columns.
        Using cn As New System.Data.OleDb.OleDbConnection(cs)
            cn.Open()
            ' Ordering by amount fixes the order, so the list compares as "100 7" followed by "200
            ' 7".
            Using dr = New System.Data.OleDb.OleDbCommand("SELECT entrate, fksogg FROM riepilogo_scadenza_pagamento_documenti ORDER BY entrate", cn).ExecuteReader()
                Dim letti As New List(Of String)
                While dr.Read()
                    letti.Add(CDbl(dr(0)) & " " & CInt(dr(1)))
                End While
                Assert.Equal({"100 7", "200 7"}, letti)
            End Using
        End Using
        ' The subject's name must still be on the form after both saves.
        Assert.Equal("ROSSI MARIO", dettagli.txtsoggetto.Text)
    End Sub

    <Fact>
    Public Sub Assegni_genera_senza_database_mostra_l_errore_e_nessuna_riga()
        ' The path of the copy is kept here, unlike in nuovo_db, so the file can be deleted while
        ' the form is open.
        Dim percorso = TestDb.NuovaCopia()
        qualera.Module1.stringa_di_connesione = TestDb.Connessione(percorso)
        Dim f As New qualera.view_assegni
        f.Show()
        ' The database goes missing after the form opened: the next id can't be read.
        File.Delete(percorso)
        f.TextBox1.Text = "1000"
        f.TextBox2.Text = "3"
        f.Button1.PerformClick()
        ' The grid must stay empty, and the error's text must reach the collected messages.
        Assert.Equal(0, f.dtgrid.RowCount)
        Assert.Contains(Dialoghi.Messaggi, Function(m) m.Contains("Could not find file"))
        f.Dispose()
    End Sub

    ''' <summary>Pallet type 1 and delivery note 4 of 20/05/2024 (type 6, id 1) with <paramref name="righe"/> lines on it,
    ''' line n carrying n+1 pallets of type 1, saved as the document screen saves it.</summary>
    Private Shared Sub bolla_con_pedane(cs As String, righe As Integer)
        ' Pallet type 1 exists before any document line refers to it through fk_pedana.
        Assert.True(New manager_tabella_pedane(cs).inserimento_record(New tabella_pedane With {.id = 1, .descrizione = "EPAL 80x120"}))
        Dim testata As New qualera.model_testata_documento With {.id_testata = 1, .anno = 2024, .fk_tipodoc = 6, .data_documento = New Date(2024, 5, 20),
            .data_operazione = New Date(2024, 5, 20), .numero_documento = 4, .denominazione = "OLEIFICIO SUD", .totale_documento = 900}
        ' The bank manager receives no connection string. The database it writes to is the one
        ' nuovo_db made current, so callers must have called nuovo_db first.
        Dim mng As New qualera.manager_bancadati
        ' The order is open, begin a transaction, insert the header and its lines, commit, and
        ' close; each step's result is asserted so that a failure stops the test at that step.
        Assert.True(mng.apri_connessione())
        Assert.True(mng.inizia_transazione())
        Assert.True(mng.inserimento_record_tabella_testataDocumento(testata))
        ' Line n carries n + 1 pallets. With two lines that gives 2 + 3 = 5, the total expected by
        ' the pallet test.
        For riga = 1 To righe
            Assert.True(mng.inserimento_record_tabella_righeDocumento(New qualera.model_righeDocumenti With {.fk_testata = 1, .anno = 2024, .id_riga = riga,
                .descrizione_articolo = "Olio in latta", .fk_pedana = 1, .pedane = riga + 1}))
        Next
        Assert.True(mng.conferma_transazione())
        mng.chiudi_connessione()
    End Sub

    <Fact>
    Public Sub Pedane_di_un_documento_sommate_per_tipo()
        Dim cs = nuovo_db()
        ' A delivery note with two lines on the same pallet type.
        bolla_con_pedane(cs, 2)
        ' Messages raised while setting up are cleared, so the later empty check covers only the
        ' list.
        Dialoghi.Messaggi.Clear()

        Dim f As New qualera.view_lista_tipo_pedane
        f.Show()
        f.txtdal.Text = "01/05/2024"
        f.txtal.Text = "31/05/2024"
        f.btnfiltra.PerformClick()

        Assert.Equal(1, f.dtgrid.RowCount)
        ' Column 4 shows the document number, 4. The row groups both lines under the one pallet
        ' type, and column 10 holds their sum, 5.
        Assert.Equal(4, CInt(f.dtgrid.Item(4, 0).Value))
        Assert.Contains("Tipo pedana: EPAL 80x120", CStr(f.dtgrid.Item(6, 0).Value))
        Assert.Equal(5.0, CDbl(f.dtgrid.Item(10, 0).Value))
        Assert.Equal("Totale pedane 5", f.lbltot.Text)
        Assert.Empty(Dialoghi.Messaggi)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub Pedane_documento_inviato_non_aperto_resta_sbloccato()
        Dim cs = nuovo_db()
        bolla_con_pedane(cs, 1)
        ' Marking the document as sent makes opening it from the list ask the user first.
        sql(cs, "UPDATE testata_documenti SET inviatasdi=true WHERE id_testata=1")

        Dim f As New qualera.view_lista_tipo_pedane
        f.Show()
        f.txtdal.Text = "01/05/2024"
        f.txtal.Text = "31/05/2024"
        f.btnfiltra.PerformClick()
        Assert.Equal(1, f.dtgrid.RowCount)
        ' The user reads that the document went to the SDI and answers No: it is not opened.
        Dim utente As New Timer With {.Interval = 10}
        AddHandler utente.Tick, Sub()
                                    For Each m As Form In Application.OpenForms
                                        If m.GetType().Name = "MessageBoxForm" Then m.DialogResult = DialogResult.No : Exit For
                                    Next
                                End Sub
        utente.Start()
        ' Column 2 of row 0 is the cell whose click opens the document.
        esegui(f, "dtgrid_CellContentClick", f.dtgrid, New DataGridViewCellEventArgs(2, 0))
        utente.Dispose()

        ' Answering No must leave the document in the state the state check reports as False.
        Assert.False(New manager_tabella_testata_documenti(cs).stato_documento_utente(New tabella_testata_documenti With {.id_testata = 1, .anno = 2024}))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub Corrispettivi_di_due_giorni_danno_lordo_e_netto()
        nuovo_db()
        qualera.My.MySettings.Default.anno_esercizio_incorso = 2024
        Dim f As New qualera.view_dettagli_corrispettivi
        f.Show()
        ' The first day has 100 in both amount and income. After New, the second day has only 30.5
        ' of expenses, typed with a comma.
        f.txtdata.Text = "02/09/2024"
        f.txtimporto.Text = "100"
        f.txtentrate.Text = "100"
        f.btnsalva.PerformClick()
        f.btnnuovo.PerformClick()
        f.txtdata.Text = "03/09/2024"
        f.txtuscite.Text = "30,5"
        f.btnsalva.PerformClick()
        f.Dispose()

        Dim lista As New qualera.view_lista_corrispettivi
        lista.Show()
        lista.txtdal.Text = "01/09/2024"
        lista.txtal.Text = "30/09/2024"
        lista.btnfiltra.PerformClick()

        Assert.Equal(2, lista.dtgrid.RowCount)
        Assert.Equal(New Date(2024, 9, 2), CDate(lista.dtgrid.Item(1, 0).Value))
        ' Gross is 100 + 30.5 = 130.5 and net is 100 − 30.5 = 69.5, while the takings figure stays
        ' 100. Every number is formatted with N2, as the form formats it.
        Assert.Equal("Corrispettivi= " & 100.ToString("N2") & " Totale Lordo= " & 130.5.ToString("N2") & " Totale Netto= " & 69.5.ToString("N2"), lista.Label4.Text)
        ' Each of the two saves adds exactly one success message.
        Assert.Equal(2, Dialoghi.Messaggi.Count)
        Assert.All(Dialoghi.Messaggi, Sub(m) Assert.Contains("Inserimento avvenuto con successo", m))

        ' "Stampa": the preview gets the two takings and the totals line.
        Dim righe_stampate As Integer = -1
        ' The timer polls for the preview every 200 ms. The assertion right after the click relies
        ' on the click not returning until this Tick has read the preview and closed it.
        Dim anteprima As New Timer With {.Interval = 200}
        AddHandler anteprima.Tick, Sub()
                                       Dim v = Application.OpenForms.OfType(Of qualera.view_anteprima)().FirstOrDefault()
                                       If v Is Nothing Then Return
                                       ' The timer is stopped before the report is read, so a
                                       ' later tick cannot handle the same preview twice.
                                       anteprima.Stop()
                                       Dim rapporto = v.Controls.OfType(Of Microsoft.Reporting.WinForms.ReportViewer)().First().LocalReport
                                       ' The report's first data source is taken to be a
                                       ' DataTable; its row count is the number of takings sent to
                                       ' print.
                                       righe_stampate = CType(rapporto.DataSources(0).Value, DataTable).Rows.Count
                                       v.Close()
                                   End Sub
        anteprima.Start()
        lista.ToolStripButton1.PerformClick()
        Assert.Equal(2, righe_stampate)
        lista.Dispose()
    End Sub

    <Fact>
    Public Sub Corrispettivo_scritto_resta_e_si_salva_dopo_una_ricerca_senza_righe()
        Dim cs = nuovo_db()
        qualera.My.MySettings.Default.anno_esercizio_incorso = 2024
        Dim f As New qualera.view_dettagli_corrispettivi
        f.Show()
        f.txtdata.Text = "02/09/2024"
        f.txtentrate.Text = "100"
        ' The list opens empty until Filtra: the user presses Enter on it.
        Dim utente As New Timer With {.Interval = 200}
        AddHandler utente.Tick, Sub()
                                    Dim lista = Application.OpenForms.OfType(Of qualera.view_lista_corrispettivi)().FirstOrDefault()
                                    If lista Is Nothing Then Return
                                    utente.Stop()
                                    esegui(lista, "dtgrid_KeyDown", lista.dtgrid, New KeyEventArgs(Keys.Enter))
                                End Sub
        utente.Start()
        f.btncerca.PerformClick()
        utente.Dispose()

        ' The Enter on an empty list must not have closed or disposed the details form, and its
        ' typed values must still be there for the save.
        Assert.False(f.IsDisposed)
        f.btnsalva.PerformClick()
        ' Exactly one taking, with income 100, must be stored for September.
        Dim salvati = New ixtelio.manager_tabella_corrispettivi(cs).elenco_record(New Date(2024, 9, 1), New Date(2024, 9, 30), 0, 0)
        Assert.Equal({100.0}, salvati.Select(Function(c) c.entrate).ToArray())
        ' Every message shown, from the search and from the save alike, must be a success message.
        Assert.All(Dialoghi.Messaggi, Sub(m) Assert.Contains("successo", m))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub Statistiche_righe_di_una_fattura_con_saldo_progressivo()
        Dim cs = nuovo_db()
        ' An invoice header, and two lines saved as viewdocumentiGest saves them (no packaging text on its lines).
        Dim doc = documento(cs, 2, 9, New Date(2024, 6, 3), "ROSSI MARIO", 183)
        Dim mng As New qualera.manager_bancadati
        Assert.True(mng.apri_connessione())
        Assert.True(mng.inizia_transazione())
        ' Two lines of one invoice: 2 × 50 = 100 net plus 22 gives 122, and 5 × 10 = 50 net plus
        ' 11 gives 61, for 183 in all.
        Assert.True(mng.inserimento_record_tabella_righeDocumento(New qualera.model_righeDocumenti With {.fk_testata = doc.id_testata, .anno = 2024, .id_riga = 1, .fk_articolo = 1,
            .descrizione_articolo = "Olio EVO 5 lt", .um = "PZ", .colli = 2, .prezzo_netto = 50, .importo_netto = 100, .imposta = 22, .importo_ivato = 122}))
        Assert.True(mng.inserimento_record_tabella_righeDocumento(New qualera.model_righeDocumenti With {.fk_testata = doc.id_testata, .anno = 2024, .id_riga = 2, .fk_articolo = 2,
            .descrizione_articolo = "Olio EVO 1 lt", .um = "PZ", .colli = 5, .prezzo_netto = 10, .importo_netto = 50, .imposta = 11, .importo_ivato = 61}))
        Assert.True(mng.conferma_transazione())
        mng.chiudi_connessione()

        Dim f As New qualera.view_lista_movimenti_righe
        f.Show()
        f.txtdal.Value = New Date(2024, 6, 1)
        f.txtal.Value = New Date(2024, 6, 30)
        f.chksaldoeuro.Checked = True
        ' With the euro balance box ticked, column 15 carries a running total over the rows.
        f.tlsfiltra.PerformClick()

        Assert.Equal(2, f.dtgrid.RowCount)
        Assert.Equal("03/06/2024", f.dtgrid.Item(0, 0).Value)
        Assert.Equal("ROSSI MARIO", f.dtgrid.Item(4, 0).Value)
        ' The descriptions are sorted before comparing, so the check does not depend on the order
        ' the grid lists the two lines.
        Assert.Equal({"Olio EVO 1 lt", "Olio EVO 5 lt"}, {CStr(f.dtgrid.Item(5, 0).Value), CStr(f.dtgrid.Item(5, 1).Value)}.OrderBy(Function(d) d).ToArray())
        ' The last row's running balance is 122 + 61 = 183.
        Assert.Equal(183.0, CDbl(f.dtgrid.Item(15, 1).Value))
        ' The label ends with three spaces, and the total is formatted by FormatNumber with two
        ' decimals.
        Assert.Equal("Totale ivato: " & FormatNumber(183, 2) & "   ", f.lbltotale.Text)
        Assert.Empty(Dialoghi.Messaggi)

        ' A line whose VAT amount is not stored is still listed; it adds nothing to the balance.
        sql(cs, "UPDATE righe_documenti SET imposta=NULL WHERE id_riga=2")
        f.tlsfiltra.PerformClick()
        Assert.Equal(2, f.dtgrid.RowCount)
        Assert.Equal(122.0, CDbl(f.dtgrid.Item(15, 1).Value))
        Assert.Empty(Dialoghi.Messaggi)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub Documenti_con_totali_nota_di_credito_in_negativo()
        Dim cs = nuovo_db()
        documento(cs, 2, 5, New Date(2024, 4, 8), "ROSSI MARIO", 122)
        ' Type 8 is the credit note: 61, whose taxable amount is 61 / 1.22 = 50.
        documento(cs, 8, 1, New Date(2024, 4, 20), "ROSSI MARIO", 61)
        Dim f As New qualera.viewlistadocumenti_contotali
        f.Show()
        f.txtdal.Text = "01/04/2024"
        f.txtal.Text = "30/04/2024"
        f.btnfiltra.PerformClick()

        ' Two documents and the totals row; the credit note counts against the invoice.
        Assert.Equal(3, f.dtgrid.RowCount)
        Assert.Equal("Voci trovate 2", f.Label9.Text)
        ' The credit note's 61 shows as −61 in column 12.
        Assert.Equal(-61.0, CDbl(f.dtgrid.Item(12, 1).Value))
        ' The totals row is text formatted with N2. Column 12 holds 122 − 61 = 61, and column 7
        ' holds the taxable amounts, 100 − 50 = 50.
        Assert.Equal(61.ToString("N2"), f.dtgrid.Item(12, 2).Value)
        Assert.Equal(50.ToString("N2"), f.dtgrid.Item(7, 2).Value)
        Assert.Empty(Dialoghi.Messaggi)
        f.Dispose()
    End Sub

    ''' <summary>An invoice of March 2024 to a German customer, its line saved as the document editor saves it.</summary>
    Private Shared Sub cessione_intra(cs As String)
        ' The company's VAT number and province are the values the Intrastat records carry for the
        ' declarant.
        sql(cs, "UPDATE azienda SET partita_iva='01234567890',prov='BA' WHERE id_azienda=1")
        ' Customer 7 has a foreign VAT number and 'DE' as its province; the grouped row and the
        ' detail record both use these.
        sql(cs, "INSERT INTO anagrafica (id_anagrafica,denominazione,partita_iva,prov) VALUES (7,'OELMUEHLE GMBH','DE123456789','DE')")
        sql(cs, "INSERT INTO articoli (id_prodotto,descrizione,nmcl) VALUES (3,'Olio extravergine','15091020')")
        ' The document total of 1220 gives a taxable amount of 1000, the figure the records
        ' declare.
        Dim doc = documento(cs, 2, 12, New Date(2024, 3, 14), "OELMUEHLE GMBH", 1220)
        sql(cs, "UPDATE testata_documenti SET fk_anagrafica=7 WHERE id_testata=" & doc.id_testata)
        Dim mng As New qualera.manager_bancadati
        Assert.True(mng.apri_connessione())
        Assert.True(mng.inizia_transazione())
        ' The line's net weight of 91.6 kg comes out as 92 in the detail record; its 1000 net is
        ' the amount grouped by nomenclature.
        Assert.True(mng.inserimento_record_tabella_righeDocumento(New qualera.model_righeDocumenti With {.fk_testata = doc.id_testata, .anno = 2024, .id_riga = 1,
            .fk_articolo = 3, .descrizione_articolo = "Olio extravergine", .um = "KG", .peso_netto = 91.6, .importo_netto = 1000, .fk_iva = 1}))
        Assert.True(mng.conferma_transazione())
        mng.chiudi_connessione()
    End Sub

    <Fact>
    Public Sub Intrastat_elenca_le_righe_con_l_articolo()
        Dim cs = nuovo_db()
        cessione_intra(cs)
        Dim f As New qualera.view_lista_intrastat
        f.Show()
        f.txtdal.Text = "01/03/2024"
        f.txtal.Text = "31/03/2024"
        f.btnfiltra.PerformClick()
        Assert.Equal("Olio extravergine", f.dtgrid.Item(4, 0).Value)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub Intrastat_raggruppa_le_cessioni_e_genera_scambi_cee()
        Dim cs = nuovo_db()
        cessione_intra(cs)
        Dim f As New qualera.view_lista_intrastat
        f.Show()
        f.txtdal.Text = "01/03/2024"
        f.txtal.Text = "31/03/2024"
        f.chkraggruppa.Checked = True
        ' Setting Checked from code does not raise Click, so the checkbox's click handler is run
        ' by hand before filtering.
        esegui(f, "chkraggruppa_Click", f.chkraggruppa, EventArgs.Empty)
        f.btnfiltra.PerformClick()
        ' One row per customer and nomenclature: column 1 is the VAT number, column 4 the code,
        ' and column 6 the amount, 1000.
        Assert.Equal(1, f.dtgrid_rag.RowCount)
        Assert.Equal("DE123456789", f.dtgrid_rag.Item(1, 0).Value)
        Assert.Equal("15091020", f.dtgrid_rag.Item(4, 0).Value)
        Assert.Equal(1000, CInt(f.dtgrid_rag.Item(6, 0).Value))

        ' "Genera file": the folder chosen in the folder dialog receives scambi.cee.
        Dim cartella = Path.Combine(Path.GetTempPath(), "intra_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(cartella)
        ' The folder dialog is modal. The timer finds the form whose type is named DialogForm,
        ' takes its first private field holding a CommonDialog, and writes the
        ' FolderBrowserDialog's private selectedPath field. It then answers OK, so the form reads
        ' this folder as the chosen one.
        Dim scelta As New Timer With {.Interval = 200}
        AddHandler scelta.Tick, Sub()
                                    For Each dialogo In Application.OpenForms.Cast(Of Form)().Where(Function(d) d.GetType().Name = "DialogForm").ToList()
                                        Dim campo = dialogo.GetType().GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).First(Function(c) GetType(CommonDialog).IsAssignableFrom(c.FieldType))
                                        Dim cartelle = CType(campo.GetValue(dialogo), FolderBrowserDialog)
                                        GetType(FolderBrowserDialog).GetField("selectedPath", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(cartelle, cartella)
                                        ' The timer stops once it has answered. Every later Genera
                                        ' file therefore restarts it first, otherwise the dialog
                                        ' would stay open and block the test.
                                        scelta.Stop()
                                        dialogo.DialogResult = DialogResult.OK
                                    Next
                                End Sub
        scelta.Start()
        f.ToolStripButton1.PerformClick()

        ' Splitting on CRLF and dropping empty entries gives one record per line: the header
        ' first, then the detail.
        Dim righe = File.ReadAllText(cartella & "/scambi.cee").Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
        Assert.Equal(2, righe.Length)
        ' Header: company VAT number, declaration 000001, March 2024 monthly, one invoice of 1000 euro, no adjustments.
        Assert.Equal("EUROY01234567890000001000000C24M03012345678900000000000000000010000000001000000000000000000000000000000000000000000000000000000000", righe(0))
        ' Detail: the German customer, 1000 euro, nomenclature 15091020, 92 kg, the company's province.
        Assert.Equal("EUROY01234567890000001100001DEDE123456789 0000000001000115091020000000009200000000000000000000000 0DEBA", righe(1))
        ' After one generation the declaration counter reads 1, both on the form and as stored for
        ' the company. Each later generation writes the next number in its header.
        Assert.Equal("1", f.txtintra.Text)
        Assert.Equal(1, New manager_tabella_azienda(cs).dettagli_intra())
        ' A credit note of 7 euro as well: the one-digit adjustment leaves 0 and the letter of 7 ("w").
        f.dtgrid_rag.Rows.Add("Nota accredito", "DE123456789", "OELMUEHLE GMBH", "Olio extravergine", "15091020", 6, 7, 8, "DE")
        scelta.Start()
        f.ToolStripButton1.PerformClick()
        Assert.Equal("EUROY01234567890000002000000C24M03012345678900000000000000000010000000001000" & "00001000000000000w000000000000000000000000000000000000",
                     File.ReadAllLines(cartella & "/scambi.cee")(0))
        ' Declared for January, the credit note adjusts December of the year before (month 12, no quarter, 23).
        f.txtdal.Text = "01/01/2024"
        scelta.Start()
        f.ToolStripButton1.PerformClick()
        Assert.Equal("EUROY01234567890000003200001" & "12" & "0" & "23" & "DEDE123456789 -0000000000007100000000" & "0000000000000", File.ReadAllLines(cartella & "/scambi.cee")(2))
        ' Quarterly, first quarter: it adjusts the fourth quarter of the year before.
        f.chktrim.Checked = True
        ' Index 1 of the quarter list is the first quarter, the one the next record refers back
        ' from.
        f.txttrimestre.SelectedIndex = 1
        scelta.Start()
        f.ToolStripButton1.PerformClick()
        Assert.Equal("EUROY01234567890000004200001" & "00" & "4" & "23" & "DEDE123456789 -0000000000007100000000", File.ReadAllLines(cartella & "/scambi.cee")(2))
        ' Without adjustments the quarterly header has the quarter in two digits as well, so every later field keeps its place.
        f.dtgrid_rag.Rows.RemoveAt(1)
        scelta.Start()
        f.ToolStripButton1.PerformClick()
        Assert.Equal("EUROY01234567890000005000000C24T01012345678900000000000000000010000000001000" & New String("0"c, 54), File.ReadAllLines(cartella & "/scambi.cee")(0))
        ' Six generations in all must finish without a single message.
        Assert.Empty(Dialoghi.Messaggi)
        f.Dispose()
    End Sub

    ''' <summary>
    ''' A pending-fruit contract through its own form: the header saved first, then a delivery line
    ''' (what the seller and article pickers hand over is put where they put it).
    ''' </summary>
    Private Shared Function contratto_fondo(cs As String) As qualera.view_dettagli_fondi_pendenti
        ' The current year is set before the form is created.
        qualera.My.MySettings.Default.anno_esercizio_incorso = 2024
        sql(cs, "INSERT INTO anagrafica (id_anagrafica,denominazione) VALUES (7,'BIANCHI ANNA')")
        Assert.True(New manager_tabella_articoli(cs).inserimento_record(New tabella_articoli With {.id_prodotto = 3, .descrizione = "Olive Coratina", .fk_idiva = 1}))
        ' The setup messages are cleared, so the caller sees only the form's two saves.
        Dialoghi.Messaggi.Clear()
        Dim f As New qualera.view_dettagli_fondi_pendenti
        f.Show()
        ' The form's private header object is taken by reflection, and the seller and article ids
        ' are written into it directly.
        Dim testata = CType(f.GetType().GetField("info_testata", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), tabella_testata_fondi)
        testata.fksoggetto = 7
        testata.fkarticolo = 3
        f.txtcod.Text = "FP1"
        f.txtdataacquisto.Text = "10/10/2024"
        f.txtvalore.Text = "500"
        ' The header is saved first; the delivery line added after it is stored by the second
        ' save.
        f.btnsalva.PerformClick()
        f.btnnuovopag.PerformClick()
        ' The row is filled positionally with 15 values, one per grid column. It carries the
        ' delivery date 12/10/2024, 10 boxes and a quantity of 250.
        f.dtgrid.Rows(0).SetValues("", "12/10/2024", "5", "", "10", "250", "", False, False, "", "", "", "", "", "")
        f.btnsalva.PerformClick()
        Return f
    End Function

    ''' <summary>At the form's own size the Prodotto row lies inside its table and the labels are one line each.</summary>
    <Fact>
    Public Sub Frutti_pendenti_mostra_il_prodotto_alla_misura_della_finestra()
        nuovo_db()
        Dim f As New qualera.view_dettagli_fondi_pendenti
        f.Show()
        For Each etichetta As Label In {f.LinkLabel3, f.Label21}
            ' A label whose height equals its PreferredHeight takes one line. Its bottom must also
            ' stay inside the client area of its parent.
            Assert.True(etichetta.Height = etichetta.PreferredHeight AndAlso etichetta.Bottom <= etichetta.Parent.ClientSize.Height, etichetta.Text & " " & etichetta.Bounds.ToString())
        Next
        ' The article combo must start inside its parent's client area, so it is visible at the
        ' form's own size.
        Assert.True(f.cmbartcarico.Top < f.cmbartcarico.Parent.ClientSize.Height, f.cmbartcarico.Bounds.ToString())
        f.Dispose()
    End Sub

    <Fact>
    Public Sub Frutti_pendenti_contratto_e_consegna_caricano_il_magazzino()
        Dim cs = nuovo_db()
        Dim f = contratto_fondo(cs)

        ' Each message is cut after its first ": ". If a message had no ": ", IndexOf would return
        ' −1 and only its first character would be dropped.
        Assert.Equal({"Inserimento avvenuto con successo", "Salvataggio avvenuto con successo"}, Dialoghi.Messaggi.Select(Function(m) m.Substring(m.IndexOf(": ") + 2)).ToArray())
        Assert.Equal("FP1", valore(cs, "SELECT contatore FROM testata_fondi1"))
        Assert.Equal(250.0, valore(cs, "SELECT qta FROM righe_fondi1"))
        ' The delivery is a stock load of the article in the default warehouse, for the seller, tied to the line.
        Assert.Equal(250.0, valore(cs, "SELECT carico FROM magazzino WHERE fk_articolo=3 AND fk_anagrafica=7 AND fk_nomeclatore=-7"))
        ' The field shows 2, which is the value 500 divided by the delivered 250.
        Assert.Equal(2.0, CDbl(f.txtpzmd.Text))
        f.Dispose()

        ' The list finds the contract with its quantity and value.
        Dim lista As New qualera.view_lista_fondi_pendenti
        lista.Show()
        lista.txtdal.Text = "01/01/2024"
        lista.txtal.Text = "31/12/2024"
        lista.btnfiltra.PerformClick()
        Assert.Equal(1, lista.dtgrid.RowCount)
        Assert.Equal("FP1", lista.dtgrid.Item(2, 0).Value)
        ' The list's label reports the contract's whole quantity, 250.
        Assert.Contains("Totale Qta. 250", lista.Label8.Text)
        lista.Dispose()
    End Sub

    ''' <summary>The stock alignment of pending fruit rebuilds a delivery's load, numbered from the movement counter, even when its article was deleted since.</summary>
    <Fact>
    Public Sub Frutti_pendenti_allineamento_magazzino_con_articolo_eliminato()
        Dim cs = nuovo_db()
        contratto_fondo(cs).Dispose()
        ' Deleting every article leaves the delivery's load without its article row when the
        ' alignment runs.
        sql(cs, "DELETE FROM articoli")
        Dialoghi.Messaggi.Clear()
        ' The id of the delivery's current stock row is kept, to check the id the rebuild gives
        ' it.
        Dim id_consegna = CInt(valore(cs, "SELECT id_magazzino FROM magazzino WHERE fkfondipendenti>0"))

        Assert.True(New manager_tabella_righe_fondi(cs).sistema_magazzino())
        Assert.Empty(Dialoghi.Messaggi)
        Assert.Equal(250.0, valore(cs, "SELECT carico FROM magazzino WHERE fk_articolo=3 AND fk_anagrafica=7 AND fk_nomeclatore=-7"))
        ' The rebuilt row takes the next id, one more than before. The movement counter in indici
        ' is left at that same value.
        Assert.Equal(id_consegna + 1, CInt(valore(cs, "SELECT id_magazzino FROM magazzino WHERE fkfondipendenti>0")))
        Assert.Equal(id_consegna + 1, CInt(valore(cs, "SELECT numeroindice FROM indici WHERE idindice=30")))
    End Sub

    ''' <summary>The stock alignment of documents rebuilds a packaged packaging-only line as a packaging load on a carico document and as a packaging unload on a scarico one.</summary>
    <Fact>
    Public Sub Allineamento_magazzino_documenti_imballi_confezionati_in_carico_e_scarico()
        Dim cs = nuovo_db()
        ' Types 14 (Carico) and 15 (Scarico), each with one line of 10 packed boxes of packaging 1 and no article.
        Dim documenti = {documento(cs, 14, 1, New Date(2024, 5, 2), "ROSSI MARIO", 0), documento(cs, 15, 1, New Date(2024, 5, 2), "ROSSI MARIO", 0)}
        Dim mng As New manager_tabella_righe_documenti_righe_magazzino(cs)
        Assert.True(mng.apri_connessione())
        For Each doc In documenti
            ' The line id is set to the document type, 14 or 15, so the two lines never share an
            ' id. Each line has 10 packed boxes of packaging 1 and no article.
            Assert.True(mng.esegui_transazione_inserisci_rigo(New tabella_righe_documenti With {.id_riga = doc.fk_tipodoc, .fk_testata = doc.id_testata, .anno = 2024,
                .fk_imballo = 1, .descrizione_imballo = "CASSETTA", .colli = 10, .confezionato = True}))
        Next
        mng.conferma_transazione()
        mng.chiudi_connessione()

        ' The alignment rebuilds stock from the stored lines. The type-14 document must then load
        ' 10 packages and unload none, and the type-15 document the reverse.
        Assert.True(New manager_tabella_righe_documenti(cs).sistema_magazzino())
        Assert.Equal({10.0, 0.0}, {CDbl(valore(cs, "SELECT caricoimb FROM magazzino WHERE fktipodoc=14")), CDbl(valore(cs, "SELECT scaricoimb FROM magazzino WHERE fktipodoc=14"))})
        Assert.Equal({0.0, 10.0}, {CDbl(valore(cs, "SELECT caricoimb FROM magazzino WHERE fktipodoc=15")), CDbl(valore(cs, "SELECT scaricoimb FROM magazzino WHERE fktipodoc=15"))})
    End Sub

    <Fact>
    Public Sub Riepilogo_frutti_pendenti_somma_casse_e_quantita_del_periodo()
        Dim cs = nuovo_db()
        contratto_fondo(cs).Dispose()

        Dim f As New qualera.view_riepilogo_frutti_pendeti
        f.Show()
        f.txtdal.Text = "01/10/2024"
        f.txtal.Text = "31/10/2024"
        f.btnfiltra.PerformClick()

        Assert.Equal(1, f.dtgrid2.RowCount)
        ' The one summary row is the delivery of 12/10/2024. The totals line sums its 10 boxes and
        ' its quantity of 250.
        Assert.Equal(New Date(2024, 10, 12), CDate(f.dtgrid2.Item(2, 0).Value))
        Assert.Equal("Totale casse= 10 Totale Qtà= 250", f.TextBox1.Text)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub Riepilogo_frutti_pendenti_non_stampa_il_filtro_precedente_dopo_un_periodo_vuoto()
        Dim cs = nuovo_db()
        contratto_fondo(cs).Dispose()
        Dim f As New qualera.view_riepilogo_frutti_pendeti
        f.Show()
        f.txtdal.Text = "01/10/2024"
        f.txtal.Text = "31/10/2024"
        f.btnfiltra.PerformClick()
        f.txtdal.Text = "01/11/2024"
        f.txtal.Text = "30/11/2024"
        ' The second search, over November, finds nothing and must clear the grid, which the print
        ' below relies on.
        f.btnfiltra.PerformClick()
        Assert.Equal(0, f.dtgrid2.RowCount)

        ' "Stampa": the preview, if one opens, is read and closed.
        Dim righe_stampate As Integer = 0
        Dim anteprima As New Timer With {.Interval = 200}
        AddHandler anteprima.Tick, Sub()
                                       Dim v = Application.OpenForms.OfType(Of qualera.view_anteprima)().FirstOrDefault()
                                       If v Is Nothing Then Return
                                       anteprima.Stop()
                                       Dim rapporto = v.Controls.OfType(Of Microsoft.Reporting.WinForms.ReportViewer)().First().LocalReport
                                       righe_stampate = CType(rapporto.DataSources(0).Value, DataTable).Rows.Count
                                       v.Close()
                                   End Sub
        anteprima.Start()
        f.ToolStripButton4.PerformClick()
        ' The timer is disposed after the click, so a preview that never opened leaves nothing
        ' polling.
        anteprima.Dispose()
        Assert.Equal(0, righe_stampate)
        f.Dispose()
    End Sub

    ''' <summary>The upgrade copy of the pending-fruit headers: a row of testata_fondi, made by its crea_tabella, reaches testata_fondi1.</summary>
    <Fact>
    Public Sub Frutti_pendenti_copia_la_testata_creata_da_crea_tabella()
        Dim cs = nuovo_db()
        Dim m As New manager_tabella_testata_fondi(cs)
        ' The old table is built by the manager's own crea_tabella, so the copy reads the columns
        ' that method creates.
        Assert.True(m.crea_tabella())
        ' fkcul left NULL, as on a row stored before the column was added.
        sql(cs, "INSERT INTO testata_fondi (idtestata,fk_soggetto,fk_prodotto,anno,stima,valore,numero_fattura,fk_tipopagamento,fk_banca,fk_lotto,particella,qta_totale,media,pagato,fatturato,nome_fondo,annota,fkfondo,contatore,fkmag1) " &
                "VALUES (5,7,3,2024,0,500,'',0,0,0,'',250,2,0,0,'','',0,'FP9',2)")

        ' The copy's result is converted with CBool and must be True.
        Assert.True(CBool(m.crea_copia_tabella()))

        ' The row's counter and fkmag1 must reach testata_fondi1 unchanged, even though fkcul was
        ' left NULL.
        Assert.Equal("FP9", valore(cs, "SELECT contatore FROM testata_fondi1 WHERE idtestata=5"))
        Assert.Equal(2, CInt(valore(cs, "SELECT fkmag1 FROM testata_fondi1 WHERE idtestata=5")))
    End Sub

End Class
