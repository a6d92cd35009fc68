Imports System.Reflection
Imports ixtelio
Imports Xunit

''' <summary>
''' The document editor, the document list and the movement register driven through their own
''' handlers, as the user drives them.
''' </summary>
Public Class DocumentiTests

    ''' <summary>
    ''' Reads an instance field by name whatever its visibility, so a test can reach state the form
    ''' keeps private. Static fields are not searched. GetField returns Nothing for a name that does
    ''' not exist, so a misspelt name ends in a NullReferenceException on GetValue, not in a message
    ''' naming the field.
    ''' </summary>
    Private Shared Function membro(oggetto As Object, nome As String) As Object
        Return oggetto.GetType().GetField(nome, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(oggetto)
    End Function

    ''' <summary>
    ''' Calls a handler or private routine by name with exactly the arguments given, so the sender
    ''' and event args are the ones the test chooses. GetMethod throws AmbiguousMatchException if
    ''' the name is overloaded. An exception inside the called method reaches the test wrapped in a
    ''' TargetInvocationException. It returns the method's result, or Nothing for a Sub.
    ''' </summary>
    Private Shared Function esegui(oggetto As Object, nome As String, ParamArray argomenti() As Object) As Object
        Return oggetto.GetType().GetMethod(nome, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(oggetto, argomenti)
    End Function

    ''' <summary>
    ''' Inserts a bare document header through the manager, with no form involved. The id comes from
    ''' the year's record counter, and the year from the program's current fiscal-year setting. The
    ''' document number is taken as given, not from the type's counter.
    ''' </summary>
    Private Shared Function nuovo_documento(cs As String, tipo As Integer, numero As Integer) As tabella_testata_documenti
        Dim anno As Integer = qualera.My.Settings.anno_esercizio_incorso
        Dim man As New manager_tabella_testata_documenti(cs)
        ' The document date is today at midnight. The operation date keeps the time.
        Dim tst As New tabella_testata_documenti With {.id_testata = man.contatore_record(anno), .anno = anno, .fk_tipodoc = tipo,
                                                        .data_documento = Date.Today, .data_operazione = Date.Now, .numero_documento = numero}
        ' A failed insert stops the test here, before any form opens on a header that does not
        ' exist.
        Assert.True(man.inserimento_record(tst))
        Return tst
    End Function

    ''' <summary>
    ''' Adds a customer with a fixed code and name, flagged as a customer, with its id taken from
    ''' the table counter before the insert.
    ''' </summary>
    Private Shared Function nuovo_cliente(cs As String) As tabella_anagrafica
        Dim cliente As New tabella_anagrafica With {.codice = "C1", .denominazione = "OLEIFICIO ROSSI", .cliente = True}
        cliente.id_anagrafica = New manager_tabella_anagrafica(cs).contatore_record()
        Assert.True(New manager_tabella_anagrafica(cs).inserimento_record(cliente))
        Return cliente
    End Function

    ''' <summary>A sale document of the given type with two lines typed in the editor and saved.</summary>
    Friend Shared Function documento_con_due_righe(cs As String, tipo As Integer) As tabella_testata_documenti
        ' The header is numbered 1, so a test that calls this twice gets two documents that share
        ' number 1 and differ by type and id.
        Dim tst = nuovo_documento(cs, tipo, 1)
        Dim f As New qualera.view_dettagli_testata_documento(tst.id_testata, tst.anno, True)
        ' The form is never shown, so its Load handler is run by hand to fill the grid and the
        ' lookups before lines are typed.
        esegui(f, "view_dettagli_testata_documento_Load", f, EventArgs.Empty)
        ' Each array holds code, description, quantity, price, VAT rate id, rate percentage and
        ' article id. Worked through: 10 × 5,00 = 50,00 at 22% gives 11,00, and 2 × 3,50 = 7,00 at
        ' 10% gives 0,70. The document therefore has a taxable amount of 57,00, VAT of 11,70 and a
        ' total of 68,70.
        For Each rigo In {New Object() {"OL1", "OLIO EVO LATTA", 10.0, 5.0, 1, 22.0, 1}, New Object() {"SA2", "SANSA VERGINE", 2.0, 3.5, 2, 10.0, 2}}
            ' The new-line menu adds a row and moves the current cell onto it, so the row index is
            ' read back from the current cell.
            esegui(f, "RigoToolStripMenuItem1_Click", f, EventArgs.Empty)
            Dim r = f.DataGridView1.CurrentCell.RowIndex
            f.DataGridView1(1, r).Value = rigo(0)
            f.DataGridView1(9, r).Value = rigo(1)
            ' The article id the article list fills in when the user picks the article.
            f.DataGridView1(11, r).Value = rigo(6)
            ' Column 18 takes the quantity and column 19 the price; the two VAT cells follow.
            f.DataGridView1(18, r).Value = rigo(2)
            f.DataGridView1(19, r).Value = rigo(3)
            f.DataGridView1(24, r).Value = rigo(4)
            f.DataGridView1(25, r).Value = rigo(5)
            ' Ends the edit as if the user had left the price cell. After this handler the line
            ' amount and the document totals show the new values.
            esegui(f, "DataGridView1_CellEndEdit", f.DataGridView1, New DataGridViewCellEventArgs(19, r))
        Next
        ' Salva counts the VAT summary and writes it with the document; its question is answered.
        esegui(f, "ToolStripButton2_Click", f, EventArgs.Empty)
        ' Disposing the form does not save; the save ran above.
        f.Dispose()
        ' The lock is held because the watch adds messages from its timer thread. Assert.All also
        ' passes on an empty list, so the exit question is the only box tolerated. Clearing the
        ' list lets the caller start counting its own boxes from zero.
        SyncLock Dialoghi.Messaggi
            Assert.All(Dialoghi.Messaggi, Sub(m) Assert.Contains("Sei sicuro di voler uscire", m))
            Dialoghi.Messaggi.Clear()
        End SyncLock
        Return tst
    End Function

    ''' <summary>
    ''' Types two lines in a new sale invoice, checks the totals the editor shows, saves and reads
    ''' the saved header and lines back. It then checks that a manager on a missing database reports
    ''' failure instead of throwing.
    ''' </summary>
    <Fact>
    Public Sub Fattura_di_vendita_con_due_righe_totali_e_iva_salvati()
        ' Each test works on its own fresh copy of the database. The global connection string is
        ' set because the forms read it from Module1 and not from the test.
        Dim cs = TestDb.Connessione(TestDb.NuovaCopia())
        qualera.Module1.stringa_di_connesione = cs
        Dim tst = nuovo_documento(cs, 2, 1)

        Dim f As New qualera.view_dettagli_testata_documento(tst.id_testata, tst.anno, True)
        esegui(f, "view_dettagli_testata_documento_Load", f, EventArgs.Empty)
        ' 10 kg at 5,00 with VAT 22% (rate id 1) and 2 pieces at 3,50 with VAT 10% (rate id 2), each
        ' typed on a new line.
        For Each rigo In {New Double() {10, 5, 1, 22}, New Double() {2, 3.5, 2, 10}}
            esegui(f, "RigoToolStripMenuItem1_Click", f, EventArgs.Empty)
            Dim r = f.DataGridView1.CurrentCell.RowIndex
            f.DataGridView1(18, r).Value = rigo(0)
            f.DataGridView1(19, r).Value = rigo(1)
            f.DataGridView1(24, r).Value = CInt(rigo(2))
            f.DataGridView1(25, r).Value = rigo(3)
            esegui(f, "DataGridView1_CellEndEdit", f.DataGridView1, New DataGridViewCellEventArgs(19, r))
        Next
        ' 10 × 5,00 + 2 × 3,50 = 50,00 + 7,00.
        Assert.Equal(57.0, CDbl(f.txttotimponibile.Text))
        ' 22% of 50,00 is 11,00 and 10% of 7,00 is 0,70.
        Assert.Equal(11.7, CDbl(f.txttotale_iva.Text))
        ' Taxable amount plus VAT: 57,00 + 11,70.
        Assert.Equal(68.7, CDbl(f.txttotale_documento.Text))

        ' The private save routine is called directly rather than through the toolbar button, so
        ' no question box stands in the way.
        esegui(f, "salva_tutto")
        ' The header is read back by its key, id and year, into a fresh object, so the values come
        ' from the database and not from the form.
        Dim letto = New manager_tabella_testata_documenti(cs).dettagli_record(New tabella_testata_documenti With {.id_testata = tst.id_testata, .anno = tst.anno})
        ' The third argument compares to two decimal places.
        Assert.Equal(68.7, letto.totale_documento, 2)
        Assert.Equal(11.7, letto.totale_iva, 2)
        Assert.Equal(2, New manager_tabella_righe_documenti(cs).elenco_record(New tabella_righe_documenti With {.fk_testata = tst.id_testata, .anno = tst.anno}).Count)
        f.Dispose()

        ' A database that cannot be opened: the error is shown and the call fails, it does not crash.
        Dim assente As New manager_tabella_righe_documenti(TestDb.Connessione(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"), "db.mdb")))
        ' The path is inside a folder with a random name that is never created. The counter
        ' answers -1 after showing the error.
        Assert.Equal(-1, assente.contatore_record(tst.anno))
        Assert.False(assente.rimuovi_righe_movimenti_da_magazzino(New tabella_righe_documenti With {.fk_testata = tst.id_testata, .anno = tst.anno, .id_riga = 1}))
        ' Each failing call showed one box. A call returns only after the watch has closed its
        ' box, and the watch records the text before closing it. Both texts are therefore in the
        ' list by the time this line runs.
        Assert.Equal(2, Dialoghi.Messaggi.Where(Function(m) m.Contains("Could not find file")).Count())
    End Sub

    ''' <summary>
    ''' Imports an advance invoice and a deferred invoice into a new sale invoice through the
    ''' attached-documents list, and expects the advance's lines to come in negative so that they
    ''' cancel the deferred invoice.
    ''' </summary>
    <Fact>
    Public Sub Fattura_importa_un_acconto_e_un_documento_e_detrae_l_acconto_dal_totale()
        Dim cs = TestDb.Connessione(TestDb.NuovaCopia())
        qualera.Module1.stringa_di_connesione = cs
        Dim cliente = nuovo_cliente(cs)
        ' An advance invoice (type 5 as TD02) yesterday, then a deferred invoice today, both of 57,00 to the customer.
        Dim acconto = documento_con_due_righe(cs, 5)
        documento_con_due_righe(cs, 3)
        ' The sale invoice that receives the import.
        Dim tst = nuovo_documento(cs, 2, 1)
        ' Settings no form exposes here are written with plain SQL on a separate connection,
        ' closed before the editor opens.
        Using cn As New System.Data.OleDb.OleDbConnection(cs)
            cn.Open()
            ' Gives type 5 the document code TD02, which is what the test name calls an advance.
            Call New System.Data.OleDb.OleDbCommand("UPDATE tipi_documenti SET tpdcfe='TD02' WHERE id_tipodoc=5", cn).ExecuteNonQuery()
            ' The UPDATE has no WHERE clause, so all three headers, the target included, belong to
            ' the one customer.
            Call New System.Data.OleDb.OleDbCommand("UPDATE testata_documenti SET fk_anagrafica=" & cliente.id_anagrafica, cn).ExecuteNonQuery()
            ' The date goes in as a positional OleDb parameter. Only the advance is moved to
            ' yesterday.
            Dim ieri As New System.Data.OleDb.OleDbCommand("UPDATE testata_documenti SET data_documento=? WHERE id_testata=" & acconto.id_testata, cn)
            ieri.Parameters.AddWithValue("@data", Date.Today.AddDays(-1))
            ieri.ExecuteNonQuery()
        End Using

        Dim f As New qualera.view_dettagli_testata_documento(tst.id_testata, tst.anno, True)
        esegui(f, "view_dettagli_testata_documento_Load", f, EventArgs.Empty)
        ' The user ticks both documents in the list and imports them.
        Dim utente As New Timer With {.Interval = 200}
        ' Windows Forms timer ticks run on the UI thread, inside the modal loop of the list the
        ' import opens. That is how the simulated user acts while the import call below is still
        ' blocked.
        AddHandler utente.Tick,
            Sub()
                ' The handler polls every 200 ms until the attached-documents list is open.
                Dim lista = Application.OpenForms.OfType(Of qualera.view_lista_documenti_allegati)().FirstOrDefault()
                If lista Is Nothing Then Exit Sub
                ' Stopped before acting, so the import click below is made once even if it takes
                ' longer than one interval.
                utente.Stop()
                For r = 0 To lista.dtgrid.RowCount - 1
                    ' Column 10 is the selection tick of each listed document. Every row is
                    ' ticked.
                    lista.dtgrid(10, r).Value = True
                Next
                esegui(lista, "btnimporta_Click", lista.btnimporta, EventArgs.Empty)
            End Sub
        utente.Start()
        ' This call blocks until the list closes. The timer above does the ticking and the import
        ' meanwhile.
        esegui(f, "ImportaDocumentoToolStripMenuItem_Click", f, EventArgs.Empty)
        ' Disposing the timer also stops it if the list never appeared.
        utente.Dispose()

        ' The advance is deducted: its lines count -50,00 and -7,00 against the invoice's.
        Assert.Equal({-50.0, -7.0, 7.0, 50.0}, Enumerable.Range(0, f.DataGridView1.RowCount).Where(Function(r) Not CBool(f.DataGridView1(28, r).Value)).Select(Function(r) CDbl(f.DataGridView1(22, r).Value)).OrderBy(Function(v) v).ToArray())
        ' The advance's 57,00 cancels the deferred invoice's 57,00, so the taxable amount is 0.
        Assert.Equal(0.0, CDbl(f.txttotimponibile.Text))
        Assert.Empty(Dialoghi.Messaggi)
        f.Dispose()
    End Sub

    ''' <summary>
    ''' Saves a deferred invoice with one payment row and checks that the position typed on a line
    ''' reaches the payment summary table.
    ''' </summary>
    <Fact>
    Public Sub Fattura_con_pagamento_salva_le_posizioni_delle_righe_nel_pagamento()
        Dim cs = TestDb.Connessione(TestDb.NuovaCopia())
        qualera.Module1.stringa_di_connesione = cs
        ' Type 3, the deferred invoice, has payments; only the second line has a position.
        Dim tst = nuovo_documento(cs, 3, 1)
        Dim f As New qualera.view_dettagli_testata_documento(tst.id_testata, tst.anno, True)
        esegui(f, "view_dettagli_testata_documento_Load", f, EventArgs.Empty)
        ' The first line gets an empty position and the second "P7", so only one non-empty value
        ' can reach the summary.
        For Each posizione In {"", "P7"}
            esegui(f, "RigoToolStripMenuItem1_Click", f, EventArgs.Empty)
            Dim r = f.DataGridView1.CurrentCell.RowIndex
            ' Each line is 1 × 10,00 at 22% on rate id 1, which gives 12,20, and 24,40 for the two
            ' lines together.
            f.DataGridView1(18, r).Value = 1.0
            f.DataGridView1(19, r).Value = 10.0
            f.DataGridView1(24, r).Value = 1
            f.DataGridView1(25, r).Value = 22.0
            f.DataGridView1(40, r).Value = posizione
            esegui(f, "DataGridView1_CellEndEdit", f.DataGridView1, New DataGridViewCellEventArgs(19, r))
        Next
        ' A single unpaid instalment of 24,40, equal to the document total. The fifth value,
        ' False, is the paid flag, as in the paid instalments of the next test.
        f.dtgridpag.Rows.Add(0, Date.Today, Nothing, 24.4, False, "", "", "", 0)

        esegui(f, "salva_tutto")
        ' posz1 of the saved summary row holds P7, the only position that is not empty.
        Assert.Equal("P7", TestDb.valore(cs, "SELECT posz1 FROM riepilogo_scadenza_pagamento_documenti"))
        f.Dispose()
    End Sub

    ''' <summary>
    ''' Prints, then saves, an invoice whose three paid instalments add up to its total only up to
    ''' floating-point rounding. The save has to accept them and mark the invoice paid.
    ''' </summary>
    <Fact>
    Public Sub Fattura_con_rate_che_fanno_il_totale_si_stampa_e_si_salva()
        Dim cs = TestDb.Connessione(TestDb.NuovaCopia())
        qualera.Module1.stringa_di_connesione = cs
        ' Type 3 with two lines of 10,00 at 22%: 24,40 in three paid instalments of 8,13 + 8,13 + 8,14,
        ' whose sum as doubles is 24,400000000000002.
        Dim tst = nuovo_documento(cs, 3, 1)
        Dim f As New qualera.view_dettagli_testata_documento(tst.id_testata, tst.anno, True)
        esegui(f, "view_dettagli_testata_documento_Load", f, EventArgs.Empty)
        ' Two lines with different descriptions, each 1 × 10,00 at 22%, which gives a total of
        ' 24,40.
        For Each descrizione In {"OLIO EVO LATTA", "OLIO EVO BOTTIGLIA"}
            esegui(f, "RigoToolStripMenuItem1_Click", f, EventArgs.Empty)
            Dim r = f.DataGridView1.CurrentCell.RowIndex
            f.DataGridView1(9, r).Value = descrizione
            f.DataGridView1(18, r).Value = 1.0
            f.DataGridView1(19, r).Value = 10.0
            f.DataGridView1(24, r).Value = 1
            f.DataGridView1(25, r).Value = 22.0
            esegui(f, "DataGridView1_CellEndEdit", f.DataGridView1, New DataGridViewCellEventArgs(19, r))
        Next
        For Each rata In {8.13, 8.13, 8.14}
            ' Each instalment is dated today, with a payment date set and the paid flag True.
            f.dtgridpag.Rows.Add(0, Date.Today, Date.Today, rata, True, "", "", "", 0)
        Next

        ' Printing opens the print form. Single requires exactly one of them, and it is closed
        ' before the save so that it does not count in later tests.
        esegui(f, "btnstampa_Click", f, EventArgs.Empty)
        Application.OpenForms.OfType(Of qualera.view_stampa_documento)().Single().Dispose()
        ' Salva through its toolbar button. The form closes itself afterwards, as the next
        ' assertion checks.
        esegui(f, "ToolStripButton2_Click", f, EventArgs.Empty)
        Assert.True(f.IsDisposed)
        ' All three instalment rows are saved.
        Assert.Equal(3, CInt(TestDb.valore(cs, "SELECT COUNT(*) FROM riepilogo_scadenza_pagamento_documenti")))
        ' Salva finds the three saved instalments paid: nothing is due, the invoice is paid.
        Assert.True(CBool(TestDb.valore(cs, "SELECT pagato FROM testata_documenti")))
        ' No "non coincide" box appears, so the mismatch check accepts 24,400000000000002 against
        ' 24,40.
        Assert.DoesNotContain(Dialoghi.Messaggi, Function(m) m.Contains("non coincide"))
    End Sub

    ''' <summary>The menu's "Autofatture Sdi" notice counts only the self-invoices not yet sent to SDI.</summary>
    <Fact>
    Public Sub Autofatture_da_inviare_sdi_non_conta_quelle_gia_inviate()
        ' A fresh database copy is needed because the counter reads the whole header table.
        Dim cs = TestDb.Connessione(TestDb.NuovaCopia())
        qualera.Module1.stringa_di_connesione = cs
        ' Self-invoice number 1, left unsent.
        nuovo_documento(cs, 12, 1)
        ' Self-invoice number 2, which is flagged as sent below.
        Dim inviata = nuovo_documento(cs, 12, 2)
        inviata.inviata_sdi = True
        Dim man As New manager_tabella_testata_documenti(cs)
        ' Only the electronic-invoice status of the second document is written, through its own
        ' update method.
        Assert.True(man.aggiornamento_record_stato_fattura_elettronica(inviata))

        ' Two self-invoices, one of them sent, leave one to send.
        Assert.Equal(1, man.conta_documenti_autofattura_da_inviare_sdi())
    End Sub

    ''' <summary>
    ''' Loads the document list, filters it by document type 6 and expects only that document, shown
    ''' with its type description.
    ''' </summary>
    <Fact>
    Public Sub Elenco_documenti_filtrato_per_tipo()
        Dim cs = TestDb.Connessione(TestDb.NuovaCopia())
        qualera.Module1.stringa_di_connesione = cs
        ' A type 2 document is added as well, so that the filter has something to leave out.
        nuovo_documento(cs, 2, 1)
        nuovo_documento(cs, 6, 1)

        ' The list is never shown, so Load is run by hand to fill the type combo before the
        ' filter.
        Dim lista As New qualera.view_lista_documenti
        esegui(lista, "view_lista_documenti_Load", lista, EventArgs.Empty)
        ' Finds the combo item whose value is 6 through a late-bound member. If none matches, the
        ' selection stays as Load left it.
        For i = 0 To lista.cmbtipodoc.Items.Count - 1
            If lista.cmbtipodoc.Items(i).value = 6 Then lista.cmbtipodoc.SelectedIndex = i
        Next
        esegui(lista, "btnfiltra_Click", lista.btnfiltra, EventArgs.Empty)

        ' Only the type 6 document passes the filter.
        Assert.Equal(1, lista.dtgrid.RowCount)
        ' Column 2 shows the type's description, not its id.
        Assert.Equal("Documento di trasporto", CStr(lista.dtgrid.Item(2, 0).Value))
        lista.Dispose()
    End Sub

    ''' <summary>Elenco documenti, Duplica con cambio soggetto: the user confirms, then closes the customer list
    ''' without choosing; no copy is saved.</summary>
    <Fact>
    Public Sub Duplica_con_cambio_soggetto_annullato_non_salva_la_copia()
        ' A single header is the document to be duplicated. The count below shows whether a copy
        ' was added.
        Dim cs = TestDb.Connessione(TestDb.NuovaCopia())
        qualera.Module1.stringa_di_connesione = cs
        nuovo_documento(cs, 2, 1)
        Dim lista As New qualera.view_lista_documenti
        ' Show raises Load, so no explicit Load call is needed before the filter here.
        lista.Show()
        esegui(lista, "btnfiltra_Click", lista.btnfiltra, EventArgs.Empty)
        ' The menu action works on the current row, so the first cell of row 0 is made current.
        lista.dtgrid.CurrentCell = lista.dtgrid(2, 0)
        ' Both helpers are disposed together at End Using. scegli gets -1, so unless a row's first
        ' cell holds -1 nothing is double-clicked and the customer list is closed with Cancel.
        Using si = MagazzinoTests.rispondi_ai_messaggi(), annulla = scegli(Of qualera.view_lista_anagrafica)(-1)
            esegui(lista, "DuplicaConCambioSoggettoToolStripMenuItem_Click", lista, EventArgs.Empty)
        End Using
        lista.Dispose()

        ' Still one header: the cancelled choice left no copy behind.
        Assert.Equal(1, CInt(TestDb.valore(cs, "SELECT COUNT(*) FROM testata_documenti")))
    End Sub

    ''' <summary>Elenco documenti: a document without VAT number, exported in xml and imported again "Come copia", is not
    ''' saved; the import says so instead of reporting success.</summary>
    <Fact>
    Public Sub Importa_xml_come_copia_non_dice_riuscito_il_documento_non_salvato()
        ' Exports a document to XML through the list, imports the file again as a copy, and checks
        ' both the saved records and the messages shown.
        Dim cs = TestDb.Connessione(TestDb.NuovaCopia())
        qualera.Module1.stringa_di_connesione = cs
        ' The document has no customer and so no VAT number. The import is therefore expected to
        ' refuse it.
        documento_con_due_righe(cs, 2)
        ' A folder of its own, so the export and the import see only this test's file.
        Dim cartella = Path.Combine(Path.GetTempPath(), "xml_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(cartella)
        Dim lista As New qualera.view_lista_documenti
        esegui(lista, "view_lista_documenti_Load", lista, EventArgs.Empty)
        esegui(lista, "btnfiltra_Click", lista.btnfiltra, EventArgs.Empty)
        ' Column 1 is the selection tick the export reads. Only the first row is ticked.
        lista.dtgrid.Item(1, 0).Value = True
        Using MagazzinoTests.rispondi_con_percorso(cartella)
            esegui(lista, "EsportaInFormatoXmlDatiToolStripMenuItem_Click", lista, EventArgs.Empty)
        End Using
        Using MagazzinoTests.rispondi_con_percorso(cartella, False)
            esegui(lista, "ComeCopiaToolStripMenuItem_Click", lista, EventArgs.Empty)
        End Using
        lista.Dispose()

        ' The import saved nothing, so only the original header is in the table.
        Assert.Equal(1, CInt(TestDb.valore(cs, "SELECT COUNT(*) FROM testata_documenti")))
        SyncLock Dialoghi.Messaggi
            ' The reason is shown, success is not claimed, and the count of unsaved documents is
            ' reported.
            Assert.Contains(Dialoghi.Messaggi, Function(m) m.Contains("non è presente la partita Iva"))
            Assert.DoesNotContain(Dialoghi.Messaggi, Function(m) m.Contains("Importazione terminata con successo"))
            Assert.Contains(Dialoghi.Messaggi, Function(m) m.Contains("1 documenti non salvati"))
        End SyncLock
    End Sub

    ''' <summary>A document line duplicated with warehouse use writes its warehouse entry under the id it carries, with the client and flags in their own columns.</summary>
    <Fact>
    Public Sub Duplica_documento_scrive_committente_e_conto_terzi_nelle_loro_colonne()
        ' Calls the line manager's duplication with a warehouse movement and checks how the
        ' movement's client and flags are stored.
        Dim cs = TestDb.Connessione(TestDb.NuovaCopia())
        qualera.Module1.stringa_di_connesione = cs
        Dim tst = nuovo_documento(cs, 2, 1)
        Dim rigo As New tabella_righe_documenti With {.id_riga = 1, .fk_testata = tst.id_testata, .anno = tst.anno, .fk_articolo = 1, .qta = 10}
        Dim mov As New tabella_movimenti_magazzino With {.usa_magazzino_da_documenti = True, .anno = tst.anno, .data_operazione = Date.Today,
            .fk_testata_documento = tst.id_testata, .fk_rigo_documento = 1, .fk_articolo = 1, .fk_magazzino = 1, .scarico = 10,
            .fkcommittente = 7, .conto_terzi = True, .in_conversione = False}
        ' The movement's id comes from the warehouse counter for the document's year before the
        ' call.
        mov.id_magazzino = New manager_tabella_movimenti_magazzino(cs).contatore_record(tst.anno)
        Assert.True(New manager_tabella_righe_documenti(cs).duplica_documento(rigo, mov))

        ' The three columns are joined with spaces in one value: 7 is the client, 1 is conto_terzi
        ' True and 0 is in_conversione False.
        Assert.Equal("7 1 0", CStr(TestDb.valore(cs, "SELECT fkcommittente || ' ' || ctz || ' ' || incvz FROM magazzino WHERE fk_rigo_documento=1 AND id_magazzino=" & mov.id_magazzino)))
    End Sub

    <Fact>
    Public Sub Registro_movimenti_filtrato_per_trasportatore_scelto()
        ' Two loads, one with a carrier and one without, are filtered in the movement register by
        ' a carrier picked through its lookup, then by no carrier.
        Dim cs = TestDb.Connessione(TestDb.NuovaCopia())
        qualera.Module1.stringa_di_connesione = cs
        Dim anno As Integer = qualera.My.Settings.anno_esercizio_incorso
        Dim anagrafica As New manager_tabella_anagrafica(cs)
        ' The carrier is flagged trasportatore, so the carrier lookup can find it.
        Dim vettore As New tabella_anagrafica With {.codice = "T1", .denominazione = "TRASPORTI VERDI", .trasportatore = True}
        vettore.id_anagrafica = anagrafica.contatore_record()
        Assert.True(anagrafica.inserimento_record(vettore))
        Dim articoli As New manager_tabella_articoli(cs)
        ' An article on VAT rate 1, the one both movements load.
        Dim olio As New tabella_articoli With {.codice = "OL1", .descrizione = "OLIO EVO", .fk_idiva = 1}
        olio.id_prodotto = articoli.contatore_record()
        Assert.True(articoli.inserimento_record(olio))
        ' Both movements go to the default warehouse.
        Dim deposito = New manager_tabella_magazzini(cs).record_predefinito()
        Dim movimenti As New manager_tabella_movimenti_magazzino(cs)
        ' Carrier 0 stands for no carrier. The second movement carries the new carrier's id.
        For Each trasportatore In {0, vettore.id_anagrafica}
            Dim carico As New tabella_movimenti_magazzino With {.id_magazzino = movimenti.contatore_record(anno), .anno = anno, .carico = 100,
                                                               .data_operazione = Date.Now, .fk_magazzino = deposito.id_magazzino, .fk_articolo = olio.id_prodotto,
                                                               .fk_trasportatore = trasportatore}
            ' Nothing is passed as the first argument of the insert.
            Assert.True(movimenti.inserimento_record(Nothing, carico))
        Next

        Dim registro As New qualera.view_lista_movimenti_magazzino
        ' The Load handler's name differs from the class name; it is run by hand because the form
        ' is not shown.
        esegui(registro, "view_lista_magazzino_Load", registro, EventArgs.Empty)
        ' With no filter, both movements are listed.
        Assert.Equal(2, registro.dtgrid.RowCount)

        ' While the carrier search waits on ShowDialog, the user looks the carrier up and double-clicks it.
        Dim utente As New Timer With {.Interval = 200}
        ' Counts ticks so the timer stops by itself after 50 of them, about ten seconds at 200 ms,
        ' if the lookup never opens.
        Dim attese As Integer = 0
        AddHandler utente.Tick,
            Sub()
                attese += 1
                For Each f As Form In Application.OpenForms
                    Dim scelta = TryCast(f, qualera.view_lista_anagrafica)
                    If scelta Is Nothing Then Continue For
                    utente.Stop()
                    ' Search both customers and suppliers, by name, for names that contain the
                    ' text.
                    scelta.rbentrambi.Checked = True
                    scelta.rbdenominazione.Checked = True
                    scelta.rbcontengono.Checked = True
                    scelta.txtcerca.Text = "VERDI"
                    ' The search routine runs directly, so the grid is filled before the
                    ' double-click.
                    esegui(scelta, "carica_anagrafica")
                    If scelta.dtgrid.RowCount > 0 Then
                        ' The double-clicked row is made current first, as it would be for a user.
                        scelta.dtgrid.CurrentCell = scelta.dtgrid.Item(1, 0)
                        esegui(scelta, "dtgrid_CellDoubleClick", scelta.dtgrid, New DataGridViewCellEventArgs(1, 0))
                    End If
                    ' If the double-click did not end the dialog with OK, Cancel is set so that
                    ' ShowDialog returns anyway.
                    If scelta.DialogResult <> DialogResult.OK Then scelta.DialogResult = DialogResult.Cancel
                    Exit For
                Next
                If attese > 50 Then utente.Stop()
            End Sub
        utente.Start()
        ' Button3 opens the carrier lookup and waits in it until the timer closes it.
        esegui(registro, "Button3_Click", registro.Button3, EventArgs.Empty)
        utente.Dispose()
        ' The chosen carrier's name is copied into the register's carrier box.
        Assert.Equal("TRASPORTI VERDI", registro.txttrasp.Text)

        ' Filtra runs filtra_movimenti once the filter tab is shown.
        esegui(registro, "filtra_movimenti")
        ' Only the movement with the chosen carrier remains.
        Assert.Equal(1, registro.dtgrid.RowCount)
        ' Clearing the carrier lists both movements again.
        esegui(registro, "Button10_Click", registro.Button10, EventArgs.Empty)
        ' Run by hand again after Button10, as after the pick.
        esegui(registro, "filtra_movimenti")
        Assert.Equal(2, registro.dtgrid.RowCount)
        registro.Dispose()
    End Sub

    <Fact>
    Public Sub Gestione_documenti_apre_il_documento_scelto_nell_elenco()
        ' Opens a document from Gestione documenti through the list and checks that the detail
        ' view holds it in update mode.
        Dim cs = TestDb.Connessione(TestDb.NuovaCopia())
        qualera.Module1.stringa_di_connesione = cs
        ' Number 7 makes the number box below tell this document apart from any default.
        nuovo_documento(cs, 2, 7)

        Dim gestione As New qualera.viewdocumentiGest
        ' The period the Generale filter proposes: the whole current year.
        Dim filtro As New qualera.model_testata_documento With {.dal = New Date(Date.Today.Year, 1, 1), .al = New Date(Date.Today.Year, 12, 31)}
        ' The private filter field is set by reflection in place of the filter form, and then the
        ' list loads with it.
        gestione.GetType().GetField("infoTestatadocumento", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(gestione, filtro)
        esegui(gestione, "carica_documenti")
        ' The only header falls inside the year's range.
        Assert.Equal(1, gestione.dtgrid.RowCount)
        gestione.dtgrid.CurrentCell = gestione.dtgrid.Item(1, 0)
        ' The detail button opens the document on the current row.
        esegui(gestione, "tlsdettagli_Click", gestione.tlsdettagli, EventArgs.Empty)

        ' The number box shows the opened document's number.
        Assert.Equal("7", gestione.txtnum.Text)
        ' An opened document is updated, not inserted again.
        Assert.False(gestione.tlsinserisci.Available)
        Assert.True(gestione.tlsmodifica.Available)
        gestione.Dispose()
    End Sub

    <Fact>
    Public Sub Fattura_accompagnatoria_stampata_in_pdf_con_le_sue_righe()
        ' Prints a two-line fattura accompagnatoria (type 4) to the fixed PDF path, then searches
        ' the page contents for the lines, the type and the VAT figures.
        Dim cs = TestDb.Connessione(TestDb.NuovaCopia())
        qualera.Module1.stringa_di_connesione = cs
        Dim tst = documento_con_due_righe(cs, 4)
        ' The printing writes to this fixed path, not to one the test can choose.
        Dim pdf = "C:\dratezo_basedati\documento.pdf"
        ' A file left by an earlier run is removed, so only this run's output can pass.
        If File.Exists(pdf) Then File.Delete(pdf)

        qualera.Module1.avvia_stampa_documento(tst.id_testata, tst.anno, True)

        Assert.Empty(Dialoghi.Messaggi)
        ' The reader works on bytes read into memory.
        Dim lettore As New iTextSharp.text.pdf.PdfReader(File.ReadAllBytes(pdf))
        Dim testo As New System.Text.StringBuilder
        For pagina = 1 To lettore.NumberOfPages
            ' ISO-8859-1 maps each byte to one character, so the PDF's text operators, with their
            ' strings in parentheses, can be searched as text.
            testo.Append(System.Text.Encoding.GetEncoding("ISO-8859-1").GetString(lettore.GetPageContent(pagina)))
        Next
        lettore.Close()
        ' The table of lines (the stand-in wraps the descriptions in their narrow column) and the VAT summary.
        For Each atteso In {"(OL1)", "(OLIO EVO)", "(50)", "(SA2)", "(SANSA)", "(7)", "(tipodoc: Fattura accompagnatoria )", "(totapagare: 68,7)", "(impst1: 11)"}
            Assert.Contains(atteso, testo.ToString())
        Next
    End Sub

    <Fact>
    Public Sub Fattura_elettronica_xml_con_righe_e_totali()
        ' The path is kept because the demo start below needs the file itself, not just the
        ' connection string.
        Dim percorso = TestDb.NuovaCopia()
        Dim cs = TestDb.Connessione(percorso)
        ' The company saved in Azienda, then the menu's own start in demo mode, which loads it for the invoice.
        Dim aziende As New manager_tabella_azienda(cs)
        Dim azienda = aziende.dettagli_record(New tabella_azienda With {.id_azienda = 1})
        ' RF01 is saved on the company, and the XML is expected to carry it.
        azienda.regime_fiscale = "RF01"
        Assert.True(aziende.aggiornamento_record(azienda))
        AvvioTests.Menu_in_demo(percorso)
        ' Two lines with a total of 68,70, as for the PDF above.
        Dim tst = documento_con_due_righe(cs, 2)
        ' A pension fund (cassa) whose contribution is VAT exempt (N4).
        TestDb.sql(cs, "UPDATE testata_documenti SET tipocassa='TC22 - INPS',perccassa=4,perciva_1=0,codiva_1='N4',rifammcassa='esenti' WHERE id_testata=" & tst.id_testata)
        ' A folder of its own, so the checks read only this invoice.
        Dim cartella = Path.Combine(Path.GetTempPath(), "fe_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(cartella)

        ' The stylesheet the program copies beside the invoice, where it looks for it next to the running executable.
        Dim foglio = "Schema_del_file_xml_FatturaPA_versione_1.2.xsl"
        File.Copy(Path.Combine(TestDb.CartellaProgetto(), "qualera", "src", "report", foglio), Application.StartupPath & "\report\" & foglio, True)
        ' Writes the invoice with the given file name into the folder. True means it was written.
        Assert.True(qualera.Module1.stampa_fattura_elettronica1(tst.id_testata, tst.anno, "IT01234567890_00001.xml", cartella, 1, ""))

        Assert.Empty(Dialoghi.Messaggi)
        Dim x = XDocument.Parse(File.ReadAllText(Path.Combine(cartella, "IT01234567890_00001.xml")))
        Dim righe = x.Descendants("DettaglioLinee").ToList()
        ' The two lines in typed order.
        Assert.Equal({"OLIO EVO LATTA", "SANSA VERGINE"}, righe.Select(Function(r) r.Element("Descrizione").Value))
        ' Line totals of 10 × 5,00 and 2 × 3,50, with a dot and two decimals as in the XML.
        Assert.Equal({"50.00", "7.00"}, righe.Select(Function(r) r.Element("PrezzoTotale").Value))
        ' The document total: 57,00 plus 11,70 VAT.
        Assert.Equal("68.70", x.Descendants("ImportoTotaleDocumento").Single().Value)
        Assert.Equal("RF01", x.Descendants("RegimeFiscale").Single().Value)
        ' The pension fund block holds only the schema's elements, in its order.
        Assert.Equal({"TipoCassa", "AlCassa", "ImportoContributoCassa", "ImponibileCassa", "AliquotaIVA", "Natura"},
                     x.Descendants("DatiCassaPrevidenziale").Single().Elements().Select(Function(e) e.Name.LocalName))
        ' The same from the documents' management (viewdocumentiGest).
        Dim gestione As New qualera.viewdocumentiGest
        ' The same invoice is written again by the management form's own private routine, under a
        ' second name, so the two writers are checked against one order.
        Assert.True(esegui(gestione, "scrivi_fattura_elettronica", tst.id_testata, tst.anno, "IT01234567890_00002.xml", cartella, False))
        gestione.Dispose()
        Assert.Equal({"TipoCassa", "AlCassa", "ImportoContributoCassa", "ImponibileCassa", "AliquotaIVA", "Natura"},
                     XDocument.Load(Path.Combine(cartella, "IT01234567890_00002.xml")).Descendants("DatiCassaPrevidenziale").Single().Elements().Select(Function(e) e.Name.LocalName))
    End Sub

    <Fact>
    Public Sub Scarica_riscrive_la_fattura_elettronica_generata_in_demo()
        ' The path is kept for the demo start below.
        Dim percorso = TestDb.NuovaCopia()
        Dim cs = TestDb.Connessione(percorso)
        AvvioTests.Menu_in_demo(percorso)
        ' Generated in demo mode, where the company has no VAT number until activation: the name is IT_00001.xml.
        Dim tst = documento_con_due_righe(cs, 2)
        ' The stored file name is the demo-mode name: no VAT number, progressive 00001.
        tst.nome_fattura_elettronica = "IT_00001.xml"
        ' Only the file-name column of the header is updated.
        Assert.True(New manager_tabella_testata_documenti(cs).aggiornamento_record_file_fattura_elettronica(tst))
        Dim foglio = "Schema_del_file_xml_FatturaPA_versione_1.2.xsl"
        ' The stylesheet sits where the program copies it from.
        File.Copy(Path.Combine(TestDb.CartellaProgetto(), "qualera", "src", "report", foglio), Application.StartupPath & "\report\" & foglio, True)
        Dim cartella = Path.Combine(Path.GetTempPath(), "fe_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(cartella)

        ' The list is loaded, filtered and its first row ticked, as the user would do before the
        ' menu action.
        Dim lista As New qualera.view_lista_documenti
        esegui(lista, "view_lista_documenti_Load", lista, EventArgs.Empty)
        esegui(lista, "btnfiltra_Click", lista.btnfiltra, EventArgs.Empty)
        lista.dtgrid.Item(1, 0).Value = True
        Using MagazzinoTests.rispondi_con_percorso(cartella)
            ' The dialog helper answers the folder question with the test's folder.
            esegui(lista, "ScaricaFattureElettronicheToolStripMenuItem_Click", lista, EventArgs.Empty)
        End Using

        ' Exported into the picked folder: the invoice and its stylesheet are inside it.
        Assert.True(File.Exists(Path.Combine(cartella, foglio)))
        ' The file keeps the stored name.
        Dim x = XDocument.Parse(File.ReadAllText(Path.Combine(cartella, "IT_00001.xml")))
        ' ProgressivoInvio in the rewritten invoice is 00001, the progressive of the stored name.
        Assert.Equal("00001", x.Descendants("ProgressivoInvio").Single().Value)
        ' The same total of 68,70 as in the invoice generated by stampa_fattura_elettronica1.
        Assert.Equal("68.70", x.Descendants("ImportoTotaleDocumento").Single().Value)
        lista.Dispose()
    End Sub

    <Fact>
    Public Sub Elenco_documenti_invia_per_email_le_fatture_elettroniche_spuntate()
        ' The path is kept for the demo start below.
        Dim percorso = TestDb.NuovaCopia()
        Dim cs = TestDb.Connessione(percorso)
        AvvioTests.Menu_in_demo(percorso)
        ' Invoices n. 1 and n. 2, generated as IT_00001.xml and IT_00002.xml.
        Dim testate As New manager_tabella_testata_documenti(cs)
        For n = 1 To 2
            ' The header returned by the helper is read back in full before it is changed, so the
            ' update below writes every column from the database's values.
            Dim tst = testate.dettagli_record(documento_con_due_righe(cs, 2))
            ' Both documents were created with number 1. Renumbering them 1 and 2 lets each
            ' attachment be matched to its invoice.
            tst.numero_documento = n
            tst.nome_fattura_elettronica = "IT_0000" & n & ".xml"
            ' The header update and the file-name update are separate calls, and both must
            ' succeed.
            Assert.True(testate.aggiornamento_record(tst, Nothing))
            Assert.True(testate.aggiornamento_record_file_fattura_elettronica(tst))
        Next
        Dim foglio = "Schema_del_file_xml_FatturaPA_versione_1.2.xsl"
        File.Copy(Path.Combine(TestDb.CartellaProgetto(), "qualera", "src", "report", foglio), Application.StartupPath & "\report\" & foglio, True)
        ' The drafts folder under temp. The files already in it are listed, so that only the draft
        ' made here is read.
        Dim bozze = Path.Combine(Path.GetTempPath(), "outlook_bozze")
        Directory.CreateDirectory(bozze)
        Dim prima = Directory.GetFiles(bozze)

        Dim lista As New qualera.view_lista_documenti
        esegui(lista, "view_lista_documenti_Load", lista, EventArgs.Empty)
        esegui(lista, "btnfiltra_Click", lista.btnfiltra, EventArgs.Empty)
        ' Both rows are ticked in column 1, the selection the send action reads.
        lista.dtgrid.Item(1, 0).Value = True
        lista.dtgrid.Item(1, 1).Value = True
        esegui(lista, "InviaTramiteEmailToolStripMenuItem_Click", lista, EventArgs.Empty)

        ' Each attachment part of the draft: its name, then the file base64 after its headers.
        Dim bozza = File.ReadAllText(Directory.GetFiles(bozze).Except(prima).Single())
        ' The draft is split on its boundary, and only parts with a filename are kept. The key is
        ' the first quoted text in the part. The value is the text after the first blank line,
        ' with its line breaks removed, decoded from base64 and loaded as XML.
        Dim allegati = bozza.Split({"------=_bozza_"}, StringSplitOptions.None).Where(Function(p) p.Contains("filename=")).ToDictionary(
            Function(p) p.Split(""""c)(1), Function(p) XDocument.Load(New MemoryStream(Convert.FromBase64String(p.Substring(p.IndexOf(vbCrLf & vbCrLf)).Replace(vbCrLf, "")))))
        ' Exactly the two ticked invoices are attached, under their stored names.
        Assert.Equal({"IT_00001.xml", "IT_00002.xml"}, allegati.Keys.OrderBy(Function(k) k))
        For n = 1 To 2
            ' Each attachment carries its own invoice's number, so the files were not swapped.
            Assert.Equal(CStr(n), allegati("IT_0000" & n & ".xml").Descendants("DatiGeneraliDocumento").Single().Element("Numero").Value)
        Next
        Assert.Empty(Dialoghi.Messaggi)
        lista.Dispose()
    End Sub

    ''' <summary>While the form waits on ShowDialog, the user double-clicks the row of <paramref name="id"/> in the lookup of type T.</summary>
    Friend Shared Function scegli(Of T As Form)(id As Integer) As Timer
        ' The caller disposes the returned timer, usually through Using, which also stops it if
        ' the lookup never opened.
        Dim utente As New Timer With {.Interval = 200}
        AddHandler utente.Tick,
            Sub()
                Dim vista = Application.OpenForms.OfType(Of T)().FirstOrDefault()
                ' Polls until a form of type T is open.
                If vista Is Nothing Then Exit Sub
                ' Stopped at once: there is one attempt per lookup.
                utente.Stop()
                ' The grid is found by name anywhere inside the form. If there is none, indexing
                ' the empty result throws.
                Dim griglia As DataGridView = vista.Controls.Find("dtgrid", True)(0)
                For r = 0 To griglia.RowCount - 1
                    ' Column 0 is compared with the id. Every matching row is double-clicked.
                    If CInt(griglia(0, r).Value) = id Then
                        ' The cell in column 1 of the matching row is made current before the
                        ' double-click handler runs.
                        griglia.CurrentCell = griglia(1, r)
                        esegui(vista, "dtgrid_CellDoubleClick", griglia, New DataGridViewCellEventArgs(1, r))
                    End If
                Next
                ' If no row matched, or the handler left no OK, Cancel is set so that the waiting
                ' ShowDialog returns.
                If vista.DialogResult <> DialogResult.OK Then vista.DialogResult = DialogResult.Cancel
            End Sub
        utente.Start()
        ' Returned already running. The tick finds the lookup once the caller's click opens it.
        Return utente
    End Function

    <Fact>
    Public Sub Nuova_testata_dal_menu_numerata_dal_contatore_del_tipo_apre_il_documento()
        ' Creates a new header from the main menu: type 2, a customer from the lookup, Salva. The
        ' new document opens numbered from the type's counter and is left with Esci.
        Dim cs = TestDb.Connessione(TestDb.NuovaCopia())
        qualera.Module1.stringa_di_connesione = cs
        Dim cliente = nuovo_cliente(cs)
        ' Type 2 has already numbered 41 documents.
        Dim tipi As New manager_tabella_tipo_documenti(cs)
        ' The type's counter is set to 41, so the next document of this type should be 42.
        Dim tipo = tipi.dettagli_record(New tabella_tipo_documenti With {.id_tipodocumento = 2})
        tipo.numero_documento = 41
        Assert.True(tipi.aggiornamento_record(tipo))

        ' The menu form is created but not shown; its button handler is called directly.
        Dim menu As New qualera.view_menu
        ' The button opens the new-header form, and Single expects exactly one open.
        esegui(menu, "btndocumenti_Click", menu.btndocumenti, EventArgs.Empty)
        Dim testata = Application.OpenForms.OfType(Of qualera.view_testata_documento)().Single()
        ' The index of the combo item whose value is 2. First throws if there is none.
        testata.cmbtipodoc.SelectedIndex = Enumerable.Range(0, testata.cmbtipodoc.Items.Count).First(Function(i) testata.cmbtipodoc.Items(i).value = 2)
        ' Committing the selection runs the same handler a user's pick in the combo would run.
        esegui(testata, "cmbtipodoc_SelectionChangeCommitted", testata.cmbtipodoc, EventArgs.Empty)
        ' The user looks the customer up and double-clicks it; Salva opens the new document, left with Esci.
        Dim aperto As String = Nothing
        Dim utente As New Timer With {.Interval = 200}
        AddHandler utente.Tick,
            Sub()
                ' Stopped on entry and started again at the end, so the handler keeps polling
                ' until it reaches the editor.
                utente.Stop()
                ' Only visible forms count, so a lookup already closed but still in the open-forms
                ' list is skipped.
                Dim scelta = Application.OpenForms.OfType(Of qualera.view_lista_anagrafica)().FirstOrDefault(Function(f) f.Visible)
                Dim editor = Application.OpenForms.OfType(Of qualera.view_dettagli_testata_documento)().FirstOrDefault(Function(f) f.Visible)
                If scelta IsNot Nothing Then
                    scelta.rbentrambi.Checked = True
                    scelta.rbdenominazione.Checked = True
                    ' The customer is searched by its full name.
                    scelta.txtcerca.Text = "OLEIFICIO ROSSI"
                    esegui(scelta, "carica_anagrafica")
                    If scelta.dtgrid.RowCount > 0 Then esegui(scelta, "dtgrid_CellDoubleClick", scelta.dtgrid, New DataGridViewCellEventArgs(1, 0))
                    ' Cancel is set if the pick did not end the dialog with OK, so that the lookup
                    ' never leaves the test waiting.
                    If scelta.DialogResult <> DialogResult.OK Then scelta.DialogResult = DialogResult.Cancel
                ElseIf editor IsNot Nothing Then
                    ' The editor's number box and customer box, joined with a space.
                    aperto = editor.txtnum.Text & " " & editor.txtanagrafica.Text
                    ' Esci, which asks the exit question the watch records.
                    esegui(editor, "ToolStripButton10_Click", editor.ToolStripButton10, EventArgs.Empty)
                    ' Returns without restarting: the editor was the last form to wait for.
                    Return
                End If
                utente.Start()
            End Sub
        utente.Start()
        ' Opens the customer lookup, which the timer answers.
        esegui(testata, "btnlista_listino_Click", testata.btnlista_listino, EventArgs.Empty)
        ' Salva opens the new document's editor, which the timer reads and leaves.
        esegui(testata, "btnsalva_Click", testata.btnsalva, EventArgs.Empty)
        utente.Dispose()
        menu.Dispose()

        ' The number is 41 + 1, and the chosen customer's name is shown.
        Assert.Equal("42 OLEIFICIO ROSSI", aperto)
        Using cn As New OleDb.OleDbConnection(cs)
            cn.Open()
            Using dr = New OleDb.OleDbCommand("SELECT fk_tipodocumento, fk_anagrafica, denominazione, numero_documento FROM testata_documenti", cn).ExecuteReader()
                Assert.True(dr.Read())
                ' Type 2, the chosen customer's id and name, and number 42 are saved. The next
                ' Read shows there is one header only.
                Assert.Equal({"2", CStr(cliente.id_anagrafica), "OLEIFICIO ROSSI", "42"}, {CStr(dr(0)), CStr(dr(1)), CStr(dr(2)), CStr(dr(3))})
                Assert.False(dr.Read())
            End Using
        End Using
        ' The type's counter has moved to 42.
        Assert.Equal(42, tipi.dettagli_record(New tabella_tipo_documenti With {.id_tipodocumento = 2}).numero_documento)
        SyncLock Dialoghi.Messaggi
            ' The exit question is the single box shown.
            Assert.Contains("Sei sicuro di voler uscire dal documento", Assert.Single(Dialoghi.Messaggi))
        End SyncLock
    End Sub

    ''' <summary>Nuova testata: the user picks OLEIFICIO ROSSI (price list 2, payment 3, bank 4, a plafond) from the list, then
    ''' the portal order W-17 of FRANTOIO VERDI, whose reference ORD-01234567890-17 holds its VAT number and a number that
    ''' is no VAT number: the document is saved for FRANTOIO VERDI with its own terms.</summary>
    <Fact>
    Public Sub Nuova_testata_dall_ordine_del_portale_prende_il_cliente_dell_ordine_con_le_sue_condizioni()
        ' Picks one customer, then a portal order whose reference carries another customer's VAT
        ' number. The saved document belongs to the order's customer, with that customer's empty
        ' terms.
        Dim cs = TestDb.Connessione(TestDb.NuovaCopia())
        qualera.Module1.stringa_di_connesione = cs
        Dim anagrafiche As New manager_tabella_anagrafica(cs)
        ' The first customer has a price list, payment, bank, plafond and declaration, so that any
        ' carry-over of these would show in the saved header.
        Dim rossi As New tabella_anagrafica With {.codice = "C1", .denominazione = "OLEIFICIO ROSSI", .cliente = True, .partita_iva = "11111111111",
                                                  .fk_listino = 2, .fk_pagamento = 3, .fk_banca = 4, .plafon = 1000, .descrizione_dichiarazione_intendo = "DICHIARAZIONE 1/2026"}
        rossi.id_anagrafica = anagrafiche.contatore_record()
        Assert.True(anagrafiche.inserimento_record(rossi))
        ' The order's customer has a VAT number and no terms of its own.
        Dim verdi As New tabella_anagrafica With {.codice = "C2", .denominazione = "FRANTOIO VERDI", .cliente = True, .partita_iva = "01234567890"}
        verdi.id_anagrafica = anagrafiche.contatore_record()
        Assert.True(anagrafiche.inserimento_record(verdi))
        ' The orders file is a SQLite file under an .mdb name.
        Dim ordini = Path.Combine(Path.GetTempPath(), "ordini_" & Guid.NewGuid().ToString("N") & ".mdb")
        Using cn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & ordini)
            cn.Open()
            ' One order of today, numbered W-17, whose reference contains the second customer's
            ' VAT number.
            Using cmd As New Mono.Data.Sqlite.SqliteCommand("CREATE TABLE testata (id INTEGER, data DATETIME, numero TEXT, idfiscale TEXT, denominazione TEXT, totfattura DOUBLE, indirizzo TEXT, cap TEXT, citta TEXT, prov TEXT);" &
                    "INSERT INTO testata VALUES (1, '" & Date.Today.ToString("yyyy-MM-dd") & " 00:00:00', 'W-17', 'ORD-01234567890-17', 'FRANTOIO VERDI', 122.5, 'VIA ULIVI 1', '70100', 'BARI', 'BA')", cn)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        ' The orders file is set on the company by SQL, with the path put straight into the
        ' statement.
        TestDb.sql(cs, "UPDATE azienda SET pathordini='" & ordini & "' WHERE id_azienda=1")

        Dim menu As New qualera.view_menu
        esegui(menu, "btndocumenti_Click", menu.btndocumenti, EventArgs.Empty)
        Dim testata = Application.OpenForms.OfType(Of qualera.view_testata_documento)().Single()
        testata.cmbtipodoc.SelectedIndex = Enumerable.Range(0, testata.cmbtipodoc.Items.Count).First(Function(i) testata.cmbtipodoc.Items(i).value = 2)
        esegui(testata, "cmbtipodoc_SelectionChangeCommitted", testata.cmbtipodoc, EventArgs.Empty)
        ' The customer is looked up and double-clicked, the order filtered and double-clicked; Salva opens the document, left with Esci.
        Dim utente As New Timer With {.Interval = 200}
        AddHandler utente.Tick,
            Sub()
                utente.Stop()
                Dim scelta = Application.OpenForms.OfType(Of qualera.view_lista_anagrafica)().FirstOrDefault(Function(f) f.Visible)
                Dim ordine = Application.OpenForms.OfType(Of qualera.view_lista_ordini_portale)().FirstOrDefault(Function(f) f.Visible)
                Dim editor = Application.OpenForms.OfType(Of qualera.view_dettagli_testata_documento)().FirstOrDefault(Function(f) f.Visible)
                If scelta IsNot Nothing Then
                    scelta.rbentrambi.Checked = True
                    scelta.rbdenominazione.Checked = True
                    scelta.txtcerca.Text = "OLEIFICIO ROSSI"
                    esegui(scelta, "carica_anagrafica")
                    If scelta.dtgrid.RowCount > 0 Then esegui(scelta, "dtgrid_CellDoubleClick", scelta.dtgrid, New DataGridViewCellEventArgs(1, 0))
                    If scelta.DialogResult <> DialogResult.OK Then scelta.DialogResult = DialogResult.Cancel
                ElseIf ordine IsNot Nothing Then
                    ' Filters the orders list, then double-clicks the order's number cell in row
                    ' 0.
                    esegui(ordine, "btnfiltra_Click", ordine, EventArgs.Empty)
                    If ordine.dtgrid.RowCount > 0 Then ordine.dtgrid.CurrentCell = ordine.dtgrid(2, 0)
                    esegui(ordine, "dtgrid_CellDoubleClick", ordine.dtgrid, New DataGridViewCellEventArgs(2, 0))
                ElseIf editor IsNot Nothing Then
                    esegui(editor, "ToolStripButton10_Click", editor.ToolStripButton10, EventArgs.Empty)
                    Return
                End If
                utente.Start()
            End Sub
        utente.Start()
        esegui(testata, "btnlista_listino_Click", testata.btnlista_listino, EventArgs.Empty)
        ' Button4 opens the orders list after the customer was picked.
        esegui(testata, "Button4_Click", testata.Button4, EventArgs.Empty)
        ' Salva opens the editor, which the timer leaves with Esci.
        esegui(testata, "btnsalva_Click", testata.btnsalva, EventArgs.Empty)
        utente.Dispose()
        menu.Dispose()

        Using cn As New OleDb.OleDbConnection(cs)
            cn.Open()
            Using dr = New OleDb.OleDbCommand("SELECT fk_anagrafica, denominazione, riford, fk_listino, fk_pagamento, fk_banca, usadi, annotazione_anag FROM testata_documenti", cn).ExecuteReader()
                Assert.True(dr.Read())
                ' The order's customer's id and name, and the order number as the reference.
                Assert.Equal({CStr(verdi.id_anagrafica), "FRANTOIO VERDI", "W-17"}, {CStr(dr(0)), CStr(dr(1)), CStr(dr(2))})
                ' Price list, payment and bank are 0: the first customer's 2, 3 and 4 did not
                ' carry over.
                Assert.Equal({0, 0, 0}, {CInt(dr(3)), CInt(dr(4)), CInt(dr(5))})
                ' The flag that was not carried over from the first customer's plafond.
                Assert.False(CBool(dr(6)))
                ' No annotation: the first customer's declaration text is gone as well.
                Assert.Equal("", CStr(dr(7)))
                Assert.False(dr.Read())
            End Using
        End Using
        SyncLock Dialoghi.Messaggi
            ' Only the exit question was shown.
            Assert.Contains("Sei sicuro di voler uscire dal documento", Assert.Single(Dialoghi.Messaggi))
        End SyncLock
    End Sub

    ''' <summary>Gestione documenti as the second menu opens it, on a database with a customer and two articles (OL1, SA2).</summary>
    Private Shared Function gestione_da_menu(ByRef cliente As tabella_anagrafica, ByRef articoli As Integer()) As qualera.viewdocumentiGest
        ' Every call makes a fresh database copy and points Module1 at it.
        Dim cs = TestDb.Connessione(TestDb.NuovaCopia())
        qualera.Module1.stringa_di_connesione = cs
        ' Passed back through ByRef, with the ids of the two articles.
        cliente = nuovo_cliente(cs)
        Dim id As New List(Of Integer)
        ' Both articles are on VAT rate 1.
        For Each articolo In {New tabella_articoli With {.codice = "OL1", .descrizione = "OLIO EVO", .fk_idiva = 1}, New tabella_articoli With {.codice = "SA2", .descrizione = "SANSA VERGINE", .fk_idiva = 1}}
            articolo.id_prodotto = New manager_tabella_articoli(cs).contatore_record()
            Assert.True(New manager_tabella_articoli(cs).inserimento_record(articolo))
            id.Add(articolo.id_prodotto)
        Next
        articoli = id.ToArray()
        ' Messages left from the setup are cleared, so tests count only their own.
        SyncLock Dialoghi.Messaggi
            Dialoghi.Messaggi.Clear()
        End SyncLock
        ' The main window is shown because Gestione documenti opens as its MDI child. Tests close
        ' it through MdiParent.
        Dim menu As New qualera.viewmenu
        menu.Show()
        ' The menu item opens Gestione documenti, and Single expects exactly one.
        menu.DocumentiToolStripMenuItem.PerformClick()
        Return Application.OpenForms.OfType(Of qualera.viewdocumentiGest)().Single()
    End Function

    ''' <summary>Nuovo, Fattura di vendita (type 2) for the customer, each article on a new line at 10 x 5,00 (as tlsarticoli puts it once picked); not yet inserted.</summary>
    Private Shared Sub compila_fattura(gestione As qualera.viewdocumentiGest, cliente As Integer, ParamArray articoli() As Integer)
        ' Nuovo clears the form for a new document.
        gestione.tlsnuovo.PerformClick()
        ' The type lookup opens during the link click, and the timer double-clicks type 2 in it.
        Using scegli(Of qualera.view_tipodocumento)(2)
            esegui(gestione, "lnktipodocumento_LinkClicked", gestione.lnktipodocumento, Nothing)
        End Using
        ' The customer lookup opens during its link click, and the timer picks the given customer.
        Using scegli(Of qualera.viewanagrafica)(cliente)
            esegui(gestione, "lnksoggetto_LinkClicked", gestione.lnksoggetto, Nothing)
        End Using
        For Each articolo In articoli
            ' Each article goes on the grid's new row, column 1.
            gestione.dtgridcorpo.CurrentCell = gestione.dtgridcorpo(1, gestione.dtgridcorpo.NewRowIndex)
            ' The row index used by the steps below comes back from riga_corpo.
            Dim r As Integer = esegui(gestione, "riga_corpo")
            ' The lookup runs between opening and closing the connection. The search object has to
            ' exist before its id is set through membro.
            esegui(gestione, "avvia_connesione_database")
            esegui(gestione, "crea_oggetto_infocercaArticolo")
            membro(gestione, "infoartcerca").id_prodotto = articolo
            esegui(gestione, "esegui_comandi_dettagli_articoli")
            esegui(gestione, "carica_informazioni_articolo_su_griglia", r)
            esegui(gestione, "avvia_chiusura_connesione_database")
            ' Quantity 10 in column 24 and price 5 in column 26, then the edit of the price cell
            ' is ended. That gives 50,00 per line.
            gestione.dtgridcorpo(24, r).Value = 10
            gestione.dtgridcorpo(26, r).Value = 5
            esegui(gestione, "dtgridcorpo_CellEndEdit", gestione.dtgridcorpo, New DataGridViewCellEventArgs(26, r))
        Next
    End Sub

    ''' <summary>The invoice compila_fattura fills in, then Inserisci.</summary>
    Private Shared Sub nuova_fattura(gestione As qualera.viewdocumentiGest, cliente As Integer, ParamArray articoli() As Integer)
        ' The document is filled and then inserted, with no other step between.
        compila_fattura(gestione, cliente, articoli)
        ' Inserisci saves the document.
        gestione.tlsinserisci.PerformClick()
    End Sub

    <Fact>
    Public Sub Gestione_documenti_inserisce_un_documento_nuovo_con_il_suo_rigo()
        Dim cliente As tabella_anagrafica = Nothing, articoli As Integer() = Nothing
        Dim gestione = gestione_da_menu(cliente, articoli)
        ' One line of 10 × 5,00.
        nuova_fattura(gestione, cliente.id_anagrafica, articoli(0))

        SyncLock Dialoghi.Messaggi
            ' The success box is the only one shown.
            Assert.Contains("Operazione avvenuta con successo", Assert.Single(Dialoghi.Messaggi))
        End SyncLock
        Using cn As New OleDb.OleDbConnection(qualera.Module1.stringa_di_connesione)
            cn.Open()
            Dim cmd As New OleDb.OleDbCommand("SELECT t.fk_tipodocumento, t.fk_anagrafica, t.totale_imponibile, r.fk_articolo, r.peso_netto, r.prezzo_netto, r.importo_netto FROM testata_documenti t INNER JOIN righe_documenti r ON r.fk_testata = t.id_testata AND r.anno = t.anno", cn)
            Using dr = cmd.ExecuteReader()
                Assert.True(dr.Read())
                Assert.Equal(2, CInt(dr("fk_tipodocumento")))
                Assert.Equal(cliente.id_anagrafica, CInt(dr("fk_anagrafica")))
                ' 10 × 5,00 = 50,00 taxable.
                Assert.Equal(50.0, CDbl(dr("totale_imponibile")), 2)
                Assert.Equal(articoli(0), CInt(dr("fk_articolo")))
                Assert.Equal(10.0, CDbl(dr("peso_netto")), 2)
                Assert.Equal(5.0, CDbl(dr("prezzo_netto")), 2)
                Assert.Equal(50.0, CDbl(dr("importo_netto")), 2)
                ' One header with one line.
                Assert.False(dr.Read())
            End Using
        End Using
        ' Closing the MDI parent closes Gestione documenti with it.
        gestione.MdiParent.Close()
    End Sub

    <Fact>
    Public Sub Gestione_documenti_numera_le_fatture_una_dopo_l_altra()
        Dim cliente As tabella_anagrafica = Nothing, articoli As Integer() = Nothing
        Dim gestione = gestione_da_menu(cliente, articoli)
        ' The first article for the first invoice, the second for the next.
        nuova_fattura(gestione, cliente.id_anagrafica, articoli(0))
        nuova_fattura(gestione, cliente.id_anagrafica, articoli(1))
        ' Back to the list, loaded again for the current year as the Generale filter proposes.
        gestione.tlsindietro.PerformClick()
        ' Pulisci is clicked before the list is loaded again.
        gestione.tlspulisci.PerformClick()
        ' The private filter is set to the whole current year, as in the test that opens a
        ' document from the list.
        gestione.GetType().GetField("infoTestatadocumento", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(gestione, New qualera.model_testata_documento With {.dal = New Date(Date.Today.Year, 1, 1), .al = New Date(Date.Today.Year, 12, 31)})
        esegui(gestione, "carica_documenti")

        ' Column 5 holds the numbers, sorted here so that the list's order does not matter.
        Assert.Equal({1, 2}, gestione.dtgrid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CInt(r.Cells(5).Value)).OrderBy(Function(n) n))
        ' The waiting panel (over Elimina, Filtra, Annulla) is gone once the list has loaded.
        Assert.False(gestione.Panel7.Visible)
        ' Closing the parent closes the child too.
        gestione.MdiParent.Close()
    End Sub

    <Fact>
    Public Sub Gestione_documenti_non_tiene_la_fattura_il_cui_rigo_viene_da_un_documento_che_non_c_e_piu()
        Dim cliente As tabella_anagrafica = Nothing, articoli As Integer() = Nothing
        Dim gestione = gestione_da_menu(cliente, articoli)
        ' The menu is kept because the test opens Gestione documenti again from it.
        Dim menu = gestione.MdiParent
        ' Both articles, one line each. The second line is changed below.
        compila_fattura(gestione, cliente.id_anagrafica, articoli)
        ' The second line was brought in from document 99 of this year, deleted since.
        gestione.dtgridcorpo(55, 1).Value = 99
        ' Columns 55 and 56 of the second row take document 99 and the current year.
        gestione.dtgridcorpo(56, 1).Value = Date.Today.Year
        ' The insert fails.
        gestione.tlsinserisci.PerformClick()

        ' Nothing of it is kept, and the next invoice saves its line.
        CType(menu, qualera.viewmenu).DocumentiToolStripMenuItem.PerformClick()
        ' The form opened anew is found by Single, and a one-line invoice is inserted in it.
        nuova_fattura(Application.OpenForms.OfType(Of qualera.viewdocumentiGest)().Single(), cliente.id_anagrafica, articoli(0))
        Using cn As New OleDb.OleDbConnection(qualera.Module1.stringa_di_connesione)
            cn.Open()
            ' The newest header has one line, so the new invoice's line was saved.
            Assert.Equal(1, CInt(New OleDb.OleDbCommand("SELECT COUNT(*) FROM testata_documenti t INNER JOIN righe_documenti r ON r.fk_testata = t.id_testata AND r.anno = t.anno WHERE t.id_testata = (SELECT MAX(id_testata) FROM testata_documenti)", cn).ExecuteScalar()))
            ' One header in all: the refused invoice left no header behind.
            Assert.Equal(1, CInt(New OleDb.OleDbCommand("SELECT COUNT(*) FROM testata_documenti", cn).ExecuteScalar()))
        End Using
        SyncLock Dialoghi.Messaggi
            ' The first box reports the failure and the last one reports success.
            Assert.Contains("Operazione non avvenuta con successo", Dialoghi.Messaggi.First())
            Assert.Contains("Operazione avvenuta con successo", Dialoghi.Messaggi.Last())
        End SyncLock
        menu.Close()
    End Sub

    <Fact>
    Public Sub Gestione_documenti_genera_l_xml_della_fattura_spuntata_con_le_sue_righe()
        Dim cliente As tabella_anagrafica = Nothing, articoli As Integer() = Nothing
        Dim gestione = gestione_da_menu(cliente, articoli)
        ' The company record is loaded into the global the generation reads.
        qualera.Module1.idaziendagenerale = New manager_tabella_azienda(qualera.Module1.stringa_di_connesione).dettagli_record(New tabella_azienda With {.id_azienda = 1})
        ' Both articles, 10 × 5,00 each.
        nuova_fattura(gestione, cliente.id_anagrafica, articoli)
        Dim cartella = Path.Combine(Path.GetTempPath(), "fe_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(cartella)
        Dim foglio = "Schema_del_file_xml_FatturaPA_versione_1.2.xsl"
        File.Copy(Path.Combine(TestDb.CartellaProgetto(), "qualera", "src", "report", foglio), Application.StartupPath & "\report\" & foglio, True)

        ' Column 0 is the list's tick.
        gestione.dtgrid.Item(0, 0).Value = True
        Using MagazzinoTests.rispondi_con_percorso(cartella, False)
            gestione.GeneraFileXmlToolStripMenuItem.PerformClick()
        End Using

        ' The invoice and its stylesheet are inside the folder picked.
        Assert.True(File.Exists(Path.Combine(cartella, foglio)))
        ' Named IT_ with progressive 00001: the company has no VAT number here.
        Dim x = XDocument.Parse(File.ReadAllText(Path.Combine(cartella, "IT_00001.xml")))
        Assert.Equal({"OLIO EVO", "SANSA VERGINE"}, x.Descendants("DettaglioLinee").Select(Function(r) r.Element("Descrizione").Value))
        ' 2 × 50,00 = 100,00 plus 22% VAT.
        Assert.Equal("122.00", x.Descendants("ImportoTotaleDocumento").Single().Value)
        gestione.MdiParent.Close()
    End Sub

    <Fact>
    Public Sub Gestione_documenti_F3_mette_l_articolo_trovato_su_una_riga_sola()
        Dim cliente As tabella_anagrafica = Nothing, articoli As Integer() = Nothing
        Dim gestione = gestione_da_menu(cliente, articoli)
        gestione.tlsnuovo.PerformClick()
        ' On the empty line the user types part of the code, F3, and Enter on the article found.
        gestione.dtgridcorpo.CurrentCell = gestione.dtgridcorpo(1, 0)
        ' BeginEdit creates the editing control the text goes into.
        gestione.dtgridcorpo.BeginEdit(True)
        ' Only the code of the second article contains "SA".
        gestione.dtgridcorpo.EditingControl.Text = "SA"
        ' The search handler is called with the editing control as sender and F3 as the key.
        esegui(gestione, "avvia_ricerca_articoli", gestione.dtgridcorpo.EditingControl, New PreviewKeyDownEventArgs(Keys.F3))
        ' One article found.
        Assert.Equal(1, gestione.dtgridarticolitrovati.RowCount)
        gestione.dtgridarticolitrovati.CurrentCell = gestione.dtgridarticolitrovati(1, 0)
        ' Enter on the found row puts the article on the line being edited.
        esegui(gestione, "dtgridarticolitrovati_KeyDown", gestione.dtgridarticolitrovati, New KeyEventArgs(Keys.Enter))
        ' Ending the edit commits the cell.
        gestione.dtgridcorpo.EndEdit()

        ' One line, which holds the found code, besides the grid's new row.
        Assert.Equal({"SA2"}, gestione.dtgridcorpo.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells(1).Value)))
        gestione.MdiParent.Close()
    End Sub

    ''' <summary>A received FatturaPA of FRANTOIO VERDI (VAT 09876543210), number 42, with two lines, in a file of its own.</summary>
    Private Shared Function fattura_passiva() As String
        ' A new folder per call, so each test gets its own file.
        Dim cartella = Path.Combine(Path.GetTempPath(), "fp_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(cartella)
        ' The name is the supplier's country and VAT number with progressive 00042.
        Dim xml = Path.Combine(cartella, "IT09876543210_00042.xml")
        ' Lines: 100 × 0,80 = 80,00 and 1 × 20,00 = 20,00, both at 22%, so 100,00 taxable.
        File.WriteAllText(xml, "<?xml version=""1.0"" encoding=""UTF-8""?><p:FatturaElettronica versione=""FPR12"" xmlns:p=""http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2"">" &
            "<FatturaElettronicaHeader><CedentePrestatore><DatiAnagrafici><IdFiscaleIVA><IdPaese>IT</IdPaese><IdCodice>09876543210</IdCodice></IdFiscaleIVA><Anagrafica><Denominazione>FRANTOIO VERDI</Denominazione></Anagrafica></DatiAnagrafici>" &
            "<Sede><Indirizzo>VIA DEGLI ULIVI 1</Indirizzo><CAP>70100</CAP><Comune>BARI</Comune><Provincia>BA</Provincia></Sede></CedentePrestatore></FatturaElettronicaHeader>" &
            "<FatturaElettronicaBody><DatiGenerali><DatiGeneraliDocumento><TipoDocumento>TD01</TipoDocumento><Data>2026-03-05</Data><Numero>42</Numero></DatiGeneraliDocumento></DatiGenerali><DatiBeniServizi>" &
            "<DettaglioLinee><NumeroLinea>1</NumeroLinea><Descrizione>MOLITURA OLIVE</Descrizione><Quantita>100.00</Quantita><PrezzoUnitario>0.80</PrezzoUnitario><AliquotaIVA>22.00</AliquotaIVA></DettaglioLinee>" &
            "<DettaglioLinee><NumeroLinea>2</NumeroLinea><Descrizione>TRASPORTO</Descrizione><Quantita>1.00</Quantita><PrezzoUnitario>20.00</PrezzoUnitario><AliquotaIVA>22.00</AliquotaIVA></DettaglioLinee>" &
            "</DatiBeniServizi></FatturaElettronicaBody></p:FatturaElettronica>")
        Return xml
    End Function

    <Fact>
    Public Sub Gestione_documenti_importa_la_fattura_passiva_xml_col_suo_fornitore()
        Dim cliente As tabella_anagrafica = Nothing, articoli As Integer() = Nothing
        Dim gestione = gestione_da_menu(cliente, articoli)
        ' The dialog helper answers with the file's path.
        Using MagazzinoTests.rispondi_con_percorso(fattura_passiva(), False)
            gestione.ImportaFilexmlToolStripMeniItem.PerformClick()
        End Using
        ' The user picks Fattura acquisto and saves: the invoice keeps its supplier's number.
        Using scegli(Of qualera.view_tipodocumento)(1)
            ' Type 1 is picked in the type lookup, as the timer double-clicks it.
            esegui(gestione, "lnktipodocumento_LinkClicked", gestione.lnktipodocumento, Nothing)
        End Using
        ' The number box holds the supplier's number from the file.
        Assert.Equal("42", gestione.txtnum.Text)
        gestione.tlsinserisci.PerformClick()

        Using cn As New OleDb.OleDbConnection(qualera.Module1.stringa_di_connesione)
            cn.Open()
            ' Joins the header with its customer or supplier record and counts its lines.
            Dim cmd As New OleDb.OleDbCommand("SELECT t.numero_documento, t.totale_imponibile, t.xmlfp, a.denominazione, a.fornitore, (SELECT COUNT(*) FROM righe_documenti r WHERE r.fk_testata = t.id_testata) AS righe FROM testata_documenti t INNER JOIN anagrafica a ON a.id_anagrafica = t.fk_anagrafica", cn)
            Using dr = cmd.ExecuteReader()
                Assert.True(dr.Read())
                Assert.Equal(42, CInt(dr("numero_documento")))
                ' 80,00 + 20,00.
                Assert.Equal(100.0, CDbl(dr("totale_imponibile")), 2)
                ' The file name is kept on the header.
                Assert.Equal("IT09876543210_00042.xml", CStr(dr("xmlfp")))
                Assert.Equal("FRANTOIO VERDI", CStr(dr("denominazione")))
                ' The record is flagged as a supplier.
                Assert.True(CBool(dr("fornitore")))
                Assert.Equal(2, CInt(dr("righe")))
            End Using
        End Using
        gestione.MdiParent.Close()
    End Sub

    <Fact>
    Public Sub Documento_importa_e_salva_le_righe_della_fattura_xml()
        Dim cs = TestDb.Connessione(TestDb.NuovaCopia())
        qualera.Module1.stringa_di_connesione = cs
        ' A bare sale invoice that receives the lines.
        Dim tst = nuovo_documento(cs, 2, 1)
        ' The same two-line invoice (TD01, as the sale invoice type), sent by an intermediary.
        Dim xml = fattura_passiva()
        ' An IdTrasmittente block is put at the start of the header, so that the file comes from a
        ' sender other than the supplier.
        File.WriteAllText(xml, File.ReadAllText(xml).Replace("<FatturaElettronicaHeader>", "<FatturaElettronicaHeader><DatiTrasmissione><IdTrasmittente><IdPaese>IT</IdPaese><IdCodice>RSSMRA80A01H501U</IdCodice></IdTrasmittente></DatiTrasmissione>"))

        ' In the document the user picks "XML (Dati fattura e Articoli)" and the file.
        Dim f As New qualera.view_dettagli_testata_documento(tst.id_testata, tst.anno, True)
        ' Load is run by hand, as the form is not shown.
        esegui(f, "view_dettagli_testata_documento_Load", f, EventArgs.Empty)
        Using MagazzinoTests.rispondi_con_percorso(xml, False)
            ' The import reads the file the dialog helper answers with.
            esegui(f, "XMLDatiFatturaEArticoliToolStripMenuItem_Click", f, EventArgs.Empty)
        End Using

        ' The lines are read back from the database.
        Dim righe = New manager_tabella_righe_documenti(cs).elenco_record(New tabella_righe_documenti With {.fk_testata = tst.id_testata, .anno = tst.anno})
        Assert.Equal({"MOLITURA OLIVE", "TRASPORTO"}, righe.Select(Function(r) r.descrizione_articolo))
        ' Column 9 of each grid row holds the descriptions, in the file's order.
        Assert.Equal({"MOLITURA OLIVE", "TRASPORTO"}, f.DataGridView1.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells(9).Value)))
        ' 80,00 + 20,00.
        Assert.Equal(100.0, CDbl(f.txttotimponibile.Text))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub La_fattura_passiva_xml_con_cassa_esente_non_conta_il_contributo_come_iva()
        ' No form is involved; only the global connection is set.
        qualera.Module1.stringa_di_connesione = TestDb.Connessione(TestDb.NuovaCopia())
        ' The same invoice (100,00 at 22%) with a 4% pension fund contribution exempt from VAT (N4).
        Dim xml = fattura_passiva()
        ' The pension-fund block goes right after the document number: 4% of 100,00 at rate 0,
        ' nature N4.
        File.WriteAllText(xml, File.ReadAllText(xml).Replace("<Numero>42</Numero>", "<Numero>42</Numero><DatiCassaPrevidenziale><TipoCassa>TC22</TipoCassa><AlCassa>4.00</AlCassa>" &
            "<ImportoContributoCassa>4.00</ImportoContributoCassa><ImponibileCassa>100.00</ImponibileCassa><AliquotaIVA>0.00</AliquotaIVA><Natura>N4</Natura></DatiCassaPrevidenziale>"))
        Dim anagrafica As New qualera.model_anagrafica, testata As New qualera.model_testata_documento
        Dim righe As New List(Of qualera.model_righeDocumenti), pagamenti As New List(Of qualera.model_pagamenti)
        ' Parses the file into the four objects passed in, with amounts rounded to 2 decimals.
        Assert.True(qualera.function_dll.importa_xml(xml, New qualera.model_azienda With {.decimali = 2}, anagrafica, testata, righe, pagamenti))

        ' The contribution of 4,00 lands in ritenuta_enasarco.
        Assert.Equal(4.0, testata.ritenuta_enasarco, 2)
        ' 22% of 100,00 only. The 4,00 is not taxed.
        Assert.Equal(22.0, testata.totale_iva, 2)
        ' 100,00 + 4,00 + 22,00.
        Assert.Equal(126.0, testata.totale_documento, 2)
    End Sub

    <Fact>
    Public Sub Gestione_documenti_mostra_la_fattura_passiva_nei_due_formati_e_il_suo_pdf()
        Dim cliente As tabella_anagrafica = Nothing, articoli As Integer() = Nothing
        Dim gestione = gestione_da_menu(cliente, articoli)
        ' The passive invoice as downloaded from the SDI (its register row and its PDF beside the XML) and imported as a document.
        Dim xml = fattura_passiva()
        ' The manager opens and closes its own connection around the two inserts.
        Dim mng As New qualera.manager_bancadati
        Assert.True(mng.apri_connessione())
        ' A register row with id FP42 for the file, in the data folder's received-invoices folder.
        Assert.True(mng.inserimento_record_tabella_fatture_passive(New qualera.modelFatturePassive With {.id = "FP42", .idsdi = "1042", .xmlname = Path.GetFileName(xml), .pathXml = "C:\dratezo_basedati\xmlPassive", .datacreazione = Date.Today, .data = Date.Today, .anno = Date.Today.Year}))
        ' Header 1, type 1, pointing at the XML file through pathfp and xmlfp.
        Assert.True(mng.inserimento_record_tabella_testataDocumento(New qualera.model_testata_documento With {.id_testata = 1, .anno = Date.Today.Year, .fk_tipodoc = 1, .fk_anagrafica = cliente.id_anagrafica,
                    .numero_documento = 42, .data_documento = Date.Today, .data_operazione = Date.Today, .pathfp = xml, .xmlfp = Path.GetFileName(xml)}))
        mng.chiudi_connessione()
        ' A minimal PDF file named after the register id.
        File.WriteAllText("C:\dratezo_basedati\xmlPassive\FP42.pdf", "%PDF-1.4")
        ' Both stylesheets are put where the program looks for them.
        File.Copy(Path.Combine(TestDb.CartellaProgetto(), "qualera", "src", "report", "Schema_del_file_xml_FatturaPA_versione_1.2.xsl"), Application.StartupPath & "\report\Schema_del_file_xml_FatturaPA_versione_1.2.xsl", True)
        File.Copy(Path.Combine(TestDb.CartellaProgetto(), "qualera", "src", "report", "Schema_del_file_xml_FatturaPA_versione_1.2_1.xsl"), Application.StartupPath & "\report\Schema_del_file_xml_FatturaPA_versione_1.2_1.xsl", True)
        ' The whole year is set as the filter again, and the list is loaded and its first row
        ' ticked.
        gestione.GetType().GetField("infoTestatadocumento", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(gestione, New qualera.model_testata_documento With {.dal = New Date(Date.Today.Year, 1, 1), .al = New Date(Date.Today.Year, 12, 31)})
        esegui(gestione, "carica_documenti")
        gestione.dtgrid.Item(0, 0).Value = True

        ' Each view writes the invoice, with the stylesheet it names, in the data folder and opens it (a program Mono can't start here).
        For Each vista In {Tuple.Create(gestione.VisualizzaInFormatoEgnziaEntrateToolStripMenuItem, "versione_1.2.xsl"), Tuple.Create(gestione.VisualizzaInFormatoAssosoftwareToolStripMenuItem, "versione_1.2_1.xsl")}
            vista.Item1.PerformClick()
            ' Each view writes the invoice into the data folder under its own name.
            Dim visto = File.ReadAllText("C:\dratezo_basedati\IT09876543210_00042.xml")
            ' The written file names the stylesheet of the view used.
            Assert.Contains(vista.Item2, visto)
            Assert.Contains("MOLITURA OLIVE", visto)
            ' The stylesheet is copied beside the file.
            Assert.True(File.Exists("C:\dratezo_basedati\Schema_del_file_xml_FatturaPA_" & vista.Item2))
        Next
        SyncLock Dialoghi.Messaggi
            ' The boxes from the two views are cleared, so that only the PDF view's boxes are
            ' checked.
            Dialoghi.Messaggi.Clear()
        End SyncLock
        gestione.VisualizzaInFormatoPdfToolStripMenuItem.PerformClick()
        ' The pause gives the 500 ms watch a look at any box, and DoEvents runs the pending window
        ' messages.
        Threading.Thread.Sleep(700)
        Application.DoEvents()
        SyncLock Dialoghi.Messaggi
            ' The PDF was found.
            Assert.DoesNotContain(Dialoghi.Messaggi, Function(m) m.Contains("File non trovato"))
        End SyncLock
        gestione.MdiParent.Close()
    End Sub

    <Fact>
    Public Sub Gestione_documenti_nasconde_le_colonne_scelte_e_le_ricorda()
        Dim cliente As tabella_anagrafica = Nothing, articoli As Integer() = Nothing
        Dim gestione = gestione_da_menu(cliente, articoli)
        ' A new document, so the line grid has its columns.
        gestione.tlsnuovo.PerformClick()
        ' In the column list the user ticks Barcode and Utile % and closes it.
        Dim utente As New Timer With {.Interval = 100}
        AddHandler utente.Tick, Sub()
                                    Dim scelta = Application.OpenForms.OfType(Of qualera.viewnascondicolonnedocumento)().FirstOrDefault()
                                    If scelta Is Nothing Then Exit Sub
                                    utente.Stop()
                                    ' Items 0 and 17 are ticked.
                                    scelta.CheckedListBox1.SetItemChecked(0, True)
                                    scelta.CheckedListBox1.SetItemChecked(17, True)
                                    ' Closing the list applies the choice.
                                    scelta.Close()
                                End Sub
        utente.Start()
        ' The choice is saved with the whole configuration, which writes this setting into a number column of
        ' configura.xml; in the test host the settings' Reload (which the forms call) leaves it empty.
        qualera.My.MySettings.Default.versione = "0"
        ' The menu item opens the list modally and returns once the timer has closed it.
        gestione.NacondiColonneToolStripMenuItem.PerformClick()
        utente.Dispose()
        ' The flags are module-level and shared by every test, so the Finally resets them even
        ' when an assertion fails.
        Try
            ' Columns 2 and 35 are hidden, and column 1 is left visible.
            Assert.False(gestione.dtgridcorpo.Columns(2).Visible)
            Assert.False(gestione.dtgridcorpo.Columns(35).Visible)
            Assert.True(gestione.dtgridcorpo.Columns(1).Visible)
            Assert.True(qualera.mdlvariabilidiconfigurazione.NascColBarcodeDoc)
            ' The flag is written to the configuration file in the data folder.
            Assert.Contains("<NascColBarcodeDoc>true</NascColBarcodeDoc>", File.ReadAllText("C:\dratezo_basedati\configura.xml"))
        Finally
            qualera.mdlvariabilidiconfigurazione.NascColBarcodeDoc = False
            qualera.mdlvariabilidiconfigurazione.NascColUtilepercDoc = False
            gestione.MdiParent.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Gestione_documenti_causale_di_dichiarazione_d_intento_e_ritenuta_nei_totali()
        Dim cliente As tabella_anagrafica = Nothing, articoli As Integer() = Nothing
        Dim gestione = gestione_da_menu(cliente, articoli)
        ' The annotation with id 1 is written straight to the database.
        Dim mng As New qualera.manager_bancadati
        Assert.True(mng.apri_connessione())
        Assert.True(mng.inserimento_record_tabella_annotazione_anagrafica(New qualera.model_annotazioni_anagrafica With {.id_annotazione = 1, .descrizione_annotazione = "DICHIARAZIONE D'INTENTO N. 12/2026"}))
        mng.chiudi_connessione()
        ' One line of 50,00.
        nuova_fattura(gestione, cliente.id_anagrafica, articoli(0))

        ' The annotation lookup's id 1 is double-clicked during the link click.
        Using scegli(Of qualera.view_annotazioneanagrafica)(1)
            esegui(gestione, "lnkdichintendo_LinkClicked", gestione.lnkdichintendo, Nothing)
        End Using
        ' The annotation's text is copied into the box.
        Assert.Equal("DICHIARAZIONE D'INTENTO N. 12/2026", gestione.txtannotazioneanagrafica.Text)

        ' The line (50,00) is subject to withholding on all of it: typing 20% the totals follow.
        gestione.dtgridcorpo(49, 0).Value = True
        ' The withholding is worked out on 100% of the line.
        gestione.txtpercimpcalcolo.Text = "100"
        ' Focus goes to the rate box before its text changes, as for a user typing there.
        gestione.txtpercritacc.Focus()
        gestione.txtpercritacc.Text = "20"
        ' 50,00 × 100% × 20% = 10,00.
        Assert.Equal(10.0, CDbl(gestione.txttotritenuta.Text))
        ' 50,00 + 11,00 VAT − 10,00 withheld = 51,00.
        Assert.Equal(51.0, CDbl(gestione.txtnettoapagare.Text))
        gestione.MdiParent.Close()
    End Sub

    <Fact>
    Public Sub Ddt_con_due_righe_scarica_il_magazzino()
        Dim cs = TestDb.Connessione(TestDb.NuovaCopia())
        qualera.Module1.stringa_di_connesione = cs
        Using cn As New System.Data.OleDb.OleDbConnection(cs)
            cn.Open()
            ' Articles 1 and 2 are inserted with the ids the helper's lines carry in their
            ' article-id column.
            Using cmd As New System.Data.OleDb.OleDbCommand("INSERT INTO articoli (id_prodotto,codice,descrizione) VALUES (1,'OL1','OLIO EVO LATTA'),(2,'SA2','SANSA VERGINE')", cn)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        ' Type 6, the transport document, moves the warehouse as an unloading (magazzino=1, scarico=1).
        Dim tst = documento_con_due_righe(cs, 6)

        Dim movimenti As New List(Of String)
        Using cn As New System.Data.OleDb.OleDbConnection(cs)
            cn.Open()
            ' OleDb parameters are bound by position, so the id and year must follow the order of
            ' the question marks.
            Using cmd As New System.Data.OleDb.OleDbCommand("SELECT fk_articolo, scarico, carico FROM magazzino WHERE fk_testata_documento=? AND anno=? ORDER BY fk_articolo", cn)
                cmd.Parameters.AddWithValue("@id", tst.id_testata)
                cmd.Parameters.AddWithValue("@anno", tst.anno)
                Using r = cmd.ExecuteReader()
                    While r.Read()
                        ' A null load counts as 0, so each row reads as article, unloading and
                        ' load.
                        movimenti.Add(r(0) & " " & CDbl(r(1)) & " " & CDbl(If(IsDBNull(r(2)), 0, r(2))))
                    End While
                End Using
            End Using
        End Using
        ' One unloading per line, by the article id the line carries, for the net weight typed.
        Assert.Equal({"1 10 0", "2 2 0"}, movimenti)
    End Sub

    <Fact>
    Public Sub Ordini_del_portale_letti_dal_file_degli_ordini()
        Dim cs = TestDb.Connessione(TestDb.NuovaCopia())
        qualera.Module1.stringa_di_connesione = cs
        ' The portal's orders file, another Access file (here a SQLite file), with one order of today.
        Dim ordini = Path.Combine(Path.GetTempPath(), "ordini_" & Guid.NewGuid().ToString("N") & ".mdb")
        Using cn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & ordini)
            cn.Open()
            Using cmd As New Mono.Data.Sqlite.SqliteCommand("CREATE TABLE testata (id INTEGER, data DATETIME, numero TEXT, idfiscale TEXT, denominazione TEXT, totfattura DOUBLE, indirizzo TEXT, cap TEXT, citta TEXT, prov TEXT);" &
                    "INSERT INTO testata VALUES (1, '" & Date.Today.ToString("yyyy-MM-dd") & " 00:00:00', 'W-17', 'ORD-01234567890', 'FRANTOIO ROSSI', 122.5, 'VIA ULIVI 1', '70100', 'BARI', 'BA')", cn)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        Using cn As New System.Data.OleDb.OleDbConnection(cs)
            cn.Open()
            ' The file's path is set on the company as a parameter.
            Using cmd As New System.Data.OleDb.OleDbCommand("UPDATE azienda SET pathordini=? WHERE id_azienda=1", cn)
                cmd.Parameters.AddWithValue("@pathordini", ordini)
                cmd.ExecuteNonQuery()
            End Using
        End Using

        ' Opened as the document header opens it: the current month, then Filtra.
        Dim f As New qualera.view_lista_ordini_portale
        ' Show raises Load. Filtra is then run directly.
        f.Show()
        esegui(f, "btnfiltra_Click", f, EventArgs.Empty)

        Assert.Empty(Dialoghi.Messaggi)
        ' The grid's new row is left out of the count.
        Assert.Equal(1, f.dtgrid.Rows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.IsNewRow))
        ' Column 2 is the number, column 4 the name and column 5 the total.
        Assert.Equal("W-17", f.dtgrid.Item(2, 0).Value)
        Assert.Equal("FRANTOIO ROSSI", f.dtgrid.Item(4, 0).Value)
        Assert.Equal(122.5, f.dtgrid.Item(5, 0).Value)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub Documento_importa_le_righe_dell_ordine_col_prezzo_ivato()
        Dim cs = TestDb.Connessione(TestDb.NuovaCopia())
        qualera.Module1.stringa_di_connesione = cs
        ' The orders file (Access, here SQLite) with order W-17: 2 pieces at 10,00 with VAT 22%.
        Dim ordini = Path.Combine(Path.GetTempPath(), "ordini_" & Guid.NewGuid().ToString("N") & ".mdb")
        Using cn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & ordini)
            cn.Open()
            ' The order has one line: 2 pieces at 10,00, rate 22.
            Using cmd As New Mono.Data.Sqlite.SqliteCommand("CREATE TABLE testata (id INTEGER, numero TEXT);" &
                    "CREATE TABLE righe (fktestata INTEGER, codice TEXT, descrizione TEXT, um TEXT, qta DOUBLE, prezzo DOUBLE, promo DOUBLE, sconto TEXT, iva DOUBLE, ean TEXT);" &
                    "INSERT INTO testata VALUES (1, 'W-17'); INSERT INTO righe VALUES (1, 'OL1', 'OLIO EVO LATTA', 'PZ', 2, 10, 8, '', 22, '')", cn)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        ' The orders path and provd are set on the company by SQL.
        TestDb.sql(cs, "UPDATE azienda SET pathordini='" & ordini & "', provd='mdb' WHERE id_azienda=1")
        Dim tst = nuovo_documento(cs, 2, 1)

        ' A sale invoice: the user types the order number and picks "TXT da ordini".
        Dim f As New qualera.view_dettagli_testata_documento(tst.id_testata, tst.anno, True)
        esegui(f, "view_dettagli_testata_documento_Load", f, EventArgs.Empty)
        ' The order number the import looks for.
        f.ToolStriptxtriford.Text = "W-17"
        esegui(f, "TXTDaOrdiniToolStripMenuItem1_Click", f, EventArgs.Empty)

        Dim rigo = f.DataGridView1.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CStr(r.Cells(9).Value) = "OLIO EVO LATTA")
        ' Column 19 keeps the price without VAT, 10,00.
        Assert.Equal(10.0, CDbl(rigo.Cells(19).Value))
        ' Column 20: 10,00 × 1,22 = 12,20.
        Assert.Equal(12.2, CDbl(rigo.Cells(20).Value))
        f.Dispose()
    End Sub

    ''' <summary>Stampa documento, Crea fattura elettronica: the first export fails (the folder picked is not there yet), the
    ''' second succeeds. The invoice is IT_00001.xml and the company counter is saved at 1, so the next invoice takes 2.</summary>
    <Fact>
    Public Sub Stampa_documento_dopo_un_esportazione_fallita_salva_il_contatore_della_fattura_elettronica()
        ' The path is kept for the demo start.
        Dim percorso = TestDb.NuovaCopia()
        Dim cs = TestDb.Connessione(percorso)
        AvvioTests.Menu_in_demo(percorso)
        Dim tst = documento_con_due_righe(cs, 2)
        Dim foglio = "Schema_del_file_xml_FatturaPA_versione_1.2.xsl"
        File.Copy(Path.Combine(TestDb.CartellaProgetto(), "qualera", "src", "report", foglio), Application.StartupPath & "\report\" & foglio, True)
        ' Built but not created yet, so the first export fails.
        Dim cartella = Path.Combine(Path.GetTempPath(), "fe_" & Guid.NewGuid().ToString("N"))

        ' Opened on the document as its print form.
        Dim f As New qualera.view_stampa_documento(tst.id_testata, tst.anno, "")
        f.Show()
        Using MagazzinoTests.rispondi_con_percorso(cartella)
            ' The first export, into a folder that does not exist.
            esegui(f, "Button3_Click", f.Button3, EventArgs.Empty)
            ' Created between the two exports.
            Directory.CreateDirectory(cartella)
            ' Answered Yes, the opening of the file written fails under Mono.
            Record.Exception(Sub() esegui(f, "Button3_Click", f.Button3, EventArgs.Empty))
        End Using
        f.Dispose()

        ' The second export wrote the file.
        Assert.True(File.Exists(Path.Combine(cartella, "IT_00001.xml")))
        ' The name is saved on the header.
        Assert.Equal("IT_00001.xml", New manager_tabella_testata_documenti(cs).dettagli_record(tst).nome_fattura_elettronica)
        ' The company counter is 1 after the failed try and the good one.
        Assert.Equal(1, New manager_tabella_azienda(cs).dettagli_record(New tabella_azienda With {.id_azienda = 1}).numerazione_fattura_elettronica)
    End Sub

    <Fact>
    Public Sub Stampa_documento_invia_il_pdf_tramite_outlook_e_tramite_email()
        Dim cs = TestDb.Connessione(TestDb.NuovaCopia())
        qualera.Module1.stringa_di_connesione = cs
        ' Two lines of a sale invoice, number 1.
        Dim tst = documento_con_due_righe(cs, 2)
        ' The customer the header form puts on the document, with one contact marked for mailing.
        Dim cliente = nuovo_cliente(cs)
        Dim testate As New manager_tabella_testata_documenti(cs)
        Dim testata = testate.dettagli_record(tst)
        ' The customer is put on the header, which is then saved.
        testata.fk_anagrafica = cliente.id_anagrafica
        Assert.True(testate.aggiornamento_record(testata, Nothing))
        Dim contatti As New manager_tabella_contatti(cs)
        ' One contact of the customer, ticked for mailing.
        Assert.True(contatti.inserimento_record(New tabella_contatti With {.id_contatto = contatti.contatore_record(), .fk_anagrafica = cliente.id_anagrafica,
                                                                           .referente = "ACQUISTI", .email = "acquisti@example.it", .seleziona = True}))
        Dim bozze = Path.Combine(Path.GetTempPath(), "outlook_bozze")
        Directory.CreateDirectory(bozze)
        ' The files already there, so that only the new draft is read.
        Dim prima = Directory.GetFiles(bozze)
        ' Cleared, so that only boxes from the sends are checked.
        SyncLock Dialoghi.Messaggi
            Dialoghi.Messaggi.Clear()
        End SyncLock

        ' Opened as the editor's Stampa opens it, then "Invia tramite Outlook".
        Dim f As New qualera.view_stampa_documento(tst.id_testata, tst.anno, "")
        ' Show raises Load.
        f.Show()
        ' Button4 writes the draft.
        esegui(f, "Button4_Click", f.Button4, EventArgs.Empty)

        ' Exactly one new file.
        Dim bozza = File.ReadAllText(Directory.GetFiles(bozze).Except(prima).Single())
        ' The ticked contact's address, followed by a semicolon.
        Assert.Contains("To: acquisti@example.it;" & vbCrLf, bozza)
        ' The subject is the document type's description.
        Assert.Contains("Subject: Fattura vendita" & vbCrLf, bozza)
        ' The PDF is attached as documento.pdf.
        Assert.Contains("documento.pdf""" & vbCrLf, bozza)
        ' The body part and the attachment part, each base64 after its headers.
        Dim parti = bozza.Split({"------=_bozza_"}, StringSplitOptions.None).Skip(1).Take(2).Select(Function(p) Convert.FromBase64String(p.Substring(p.IndexOf(vbCrLf & vbCrLf)).Replace(vbCrLf, ""))).ToList()
        ' The body names the type, today's date in the current culture, and number 1.
        Assert.StartsWith("Vi inviamo in allegato Fattura vendita del " & Date.Today & " n. 1", Text.Encoding.UTF8.GetString(parti(0)))
        ' The attachment starts with the PDF signature.
        Assert.StartsWith("%PDF-", Text.Encoding.ASCII.GetString(parti(1)))
        ' No PDF is left in the data folder after the draft.
        Assert.False(File.Exists("C:\dratezo_basedati\documento.pdf"))

        ' "Invia tramite Email": the e-mail form, a child of the main window, filled; its Load (run when
        ' the open main window shows it) attaches the PDF.
        esegui(f, "Button5_Click", f.Button5, EventArgs.Empty)
        ' The default instance of the main window from My.Forms, which is created if it does not
        ' exist yet.
        Dim menu = qualera.My.MyProject.Forms.view_menu
        ' The e-mail form is the main window's single e-mail child.
        Dim invio = menu.MdiChildren.OfType(Of qualera.view_invio_email)().Single()
        ' Load attaches the PDF.
        esegui(invio, "view_invio_email_Load", invio, EventArgs.Empty)
        ' The fields repeat the draft's recipient, subject and body.
        Assert.Equal("acquisti@example.it;", invio.txtdestinario.Text)
        Assert.Equal("Fattura vendita", invio.txtoggetto.Text)
        Assert.Equal(Text.Encoding.UTF8.GetString(parti(0)), invio.txtcorpo.Text)
        ' The attachment box lists the file with a trailing semicolon.
        Assert.Equal("documento.pdf;", invio.txtallegato.Text)
        Assert.Empty(Dialoghi.Messaggi)
        ' Disposing the main window disposes the e-mail form with it.
        menu.Dispose()
        f.Dispose()
        ' Removed, so that the next test's PDF checks start without it.
        File.Delete("C:\dratezo_basedati\documento.pdf")
    End Sub

End Class
