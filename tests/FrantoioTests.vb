Imports System.Reflection
Imports ixtelio

''' <summary>
''' The mill and sale jobs driven through the forms' own handlers (olive intake, milling trial,
''' goods exit, product, counter sale), read back through the ixtelio managers. The message boxes
''' the forms show are answered Yes/OK by a timer, as a user would.
''' </summary>
Public Class FrantoioTests

    ''' <summary>
    ''' Reads a public or non-public instance member by name and returns it as Object, so callers
    ''' set its members late-bound. A field is tried first, then a property of the same name. A name
    ''' that is neither makes GetProperty return Nothing, and the call then throws.
    ''' </summary>
    Private Shared Function membro(oggetto As Object, nome As String) As Object
        Const tutti = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public
        Dim campo = oggetto.GetType().GetField(nome, tutti)
        ' A WithEvents field is a property over a hidden field.
        If campo Is Nothing Then Return oggetto.GetType().GetProperty(nome, tutti).GetValue(oggetto)
        Return campo.GetValue(oggetto)
    End Function

    ''' <summary>
    ''' Writes a field only. Unlike membro it has no property fallback, so it reaches plain fields
    ''' but not a WithEvents name.
    ''' </summary>
    Private Shared Sub imposta(oggetto As Object, nome As String, valore As Object)
        oggetto.GetType().GetField(nome, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).SetValue(oggetto, valore)
    End Sub

    ''' <summary>
    ''' Invokes a method by name alone, public or not, and returns its result, or Nothing for a Sub.
    ''' The forms' Load and Click handlers are run through this, with the arguments their events
    ''' would pass. An overloaded name throws AmbiguousMatchException, and an exception inside the
    ''' method arrives wrapped in TargetInvocationException.
    ''' </summary>
    Private Shared Function esegui(oggetto As Object, nome As String, ParamArray argomenti() As Object) As Object
        Return oggetto.GetType().GetMethod(nome, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(oggetto, argomenti)
    End Function

    ''' <summary>Answers every message box (Mono's MessageBoxForm) with Yes/OK while it runs.</summary>
    Private Shared Function rispondi_ai_messaggi() As Timer
        ' A Windows Forms timer ticks on the thread's message loop. It therefore also fires while
        ' a message box's modal loop runs on the same thread, and can answer that box.
        Dim utente As New Timer With {.Interval = 100}
        AddHandler utente.Tick,
            Sub()
                ' Only one box is answered per tick; a second one shown right after waits for the
                ' next tick, 100 ms later.
                For Each f As Form In Application.OpenForms
                    ' Forms are matched by type name, so the forms under test and any other open
                    ' window are left untouched.
                    If f.GetType().Name = "MessageBoxForm" Then
                        ' Setting DialogResult on a modally shown form ends its modal loop with
                        ' that result.
                        f.DialogResult = DialogResult.Yes
                        Exit For
                    End If
                Next
            End Sub
        ' The timer keeps ticking until the caller disposes it, which every caller does at its
        ' end.
        utente.Start()
        Return utente
    End Function

    Private Shared Function database() As String
        ' Each call points the program's shared connection string and settings at a new copy of
        ' the test database, so it must run before a form is built. The year setting matches the
        ' anno the tests write on movements.
        Dim cs = TestDb.Connessione(TestDb.NuovaCopia())
        qualera.Module1.stringa_di_connesione = cs
        qualera.My.MySettings.Default.anno_esercizio_incorso = Date.Today.Year
        ' The milling lists loads from this many days back; other lists set it (the container list to 0).
        qualera.My.MySettings.Default.visualizza_movimenti_dal = ""
        Return cs
    End Function

    Private Shared Function nuovo_articolo(cs As String, descrizione As String) As tabella_articoli
        ' The id comes from the manager's counter before the insert. The description doubles as
        ' the code, and list 1 holds 2.2 with VAT included, the price the counter sale multiplies.
        Dim man As New manager_tabella_articoli(cs)
        Dim articolo As New tabella_articoli With {.descrizione = descrizione, .codice = descrizione, .fk_idiva = 1, .prezzo1 = 2.2, .ivato_1 = True}
        articolo.id_prodotto = man.contatore_record()
        Assert.True(man.inserimento_record(articolo))
        Return articolo
    End Function

    Private Shared Function nuovo_soggetto(cs As String) As tabella_anagrafica
        Dim man As New manager_tabella_anagrafica(cs)
        ' Each call writes the same code and name, marked both supplier and customer, so it is
        ' called at most once per database copy.
        Dim soggetto As New tabella_anagrafica With {.codice = "IT001", .denominazione = "AZIENDA AGRICOLA VERDI", .fornitore = True, .cliente = True}
        soggetto.id_anagrafica = man.contatore_record()
        Assert.True(man.inserimento_record(soggetto))
        Return soggetto
    End Function

    <Fact>
    Public Sub Carico_olive_salvato_dal_form_si_rilegge_come_carico_A1()
        Dim cs = database()
        Dim utente = rispondi_ai_messaggi()
        Dim olive = nuovo_articolo(cs, "Olive")
        Dim soggetto = nuovo_soggetto(cs)

        ' Causale -4 is the one the menu's Conto Acquisto item opens, as the last test shows; the
        ' saved movement must carry it.
        Dim form As New qualera.view_carico_olive With {.idnomclatore = -4}
        ' Load is run directly with the form as sender. The plot and its products are written
        ' after it, and carica_anagrafica_da_bins reads them when called.
        esegui(form, "Form1_Load", form, EventArgs.Empty)
        ' A plot that is both DOP and organic: one row for each, each with its own product, ceiling and key.
        Dim dop = nuovo_articolo(cs, "Olive DOP")
        Dim bio = nuovo_articolo(cs, "Olive bio")
        Assert.True(New manager_tabella_fondi(cs).inserimento_record(New tabella_fondi With {.id_terreno = 1, .fkanagrafica = soggetto.id_anagrafica,
            .descrizione_fondo = "Fondo Nord", .particella = "12", .fkdop = dop.id_prodotto, .plafon_dop = 500, .fkbio = bio.id_prodotto, .plafon_bio = 300}))
        esegui(form, "carica_anagrafica_da_bins", soggetto.id_anagrafica)
        ' Column 2 joins plot name and product, columns 4 and 5 both start at the ceiling, and
        ' column 7 holds the product id.
        Assert.Equal(2, form.dtgrid.RowCount)
        Assert.Equal({"Fondo Nord" & vbCrLf & "Prodotto: Olive DOP", "500", "500", CStr(dop.id_prodotto)},
                     {form.dtgrid.Item(2, 0).Value, CStr(form.dtgrid.Item(4, 0).Value), CStr(form.dtgrid.Item(5, 0).Value), CStr(form.dtgrid.Item(7, 0).Value)})
        Assert.Equal({"Fondo Nord" & vbCrLf & "Prodotto: Olive bio", "300", "300", CStr(bio.id_prodotto)},
                     {form.dtgrid.Item(2, 1).Value, CStr(form.dtgrid.Item(4, 1).Value), CStr(form.dtgrid.Item(5, 1).Value), CStr(form.dtgrid.Item(7, 1).Value)})
        ' The form's info_magazzino is filled by hand with the olive article instead of through a
        ' lookup.
        Dim info = membro(form, "info_magazzino")
        info.fk_articolo = olive.id_prodotto
        form.txtqta.Text = "1250"
        ' The price is typed with a comma as decimal separator and is read back as 0.55.
        form.txtprezzo.Text = "0,55"
        esegui(form, "btnsalva_Click", form, EventArgs.Empty)

        ' ulnm and uanno, read from the form after the save, form the movement's key.
        Dim letto = New manager_tabella_movimenti_magazzino(cs).dettagli_record(
            New tabella_movimenti_magazzino With {.id_magazzino = CInt(membro(form, "ulnm")), .anno = CInt(membro(form, "uanno"))})
        Assert.NotNull(letto)
        Assert.Equal(-4, letto.fk_nomeclatore)
        Assert.Equal(soggetto.id_anagrafica, letto.fk_anagrafica)
        Assert.Equal(olive.id_prodotto, letto.fk_articolo)
        Assert.Equal(1250.0, letto.carico)
        Assert.Equal(0.55, letto.prezzo_netto)

        ' 120 kg of organic olives and the whole DOP ceiling (500 kg) saved from the plot's rows: the rows and the plot's details agree.
        For Each consegna In {Tuple.Create(1, bio.id_prodotto, "120"), Tuple.Create(0, dop.id_prodotto, "500")}
            ' Each tuple is row, product and typed quantity: row 1 takes 120 kg of bio, and row 0
            ' the full 500 kg DOP ceiling. The rows are reloaded and info_magazzino read again
            ' before each save.
            esegui(form, "carica_anagrafica_da_bins", soggetto.id_anagrafica)
            Dim nuova = membro(form, "info_magazzino")
            nuova.fk_articolo = consegna.Item2
            ' Column 6 takes the quantity, and a click on column 9 of the same row saves that
            ' row's delivery.
            form.dtgrid.Item(6, consegna.Item1).Value = consegna.Item3
            esegui(form, "dtgrid_CellContentClick", form.dtgrid, New DataGridViewCellEventArgs(9, consegna.Item1))
        Next
        esegui(form, "carica_anagrafica_da_bins", soggetto.id_anagrafica)
        ' Column 5 is what remains: DOP 500 minus 500 gives 0, and bio 300 minus 120 gives 180.
        Assert.Equal({"0", "180"}, {CStr(form.dtgrid.Item(5, 0).Value), CStr(form.dtgrid.Item(5, 1).Value)})
        Dim fondo = New manager_tabella_fondi(cs).dettagli_record(New tabella_fondi With {.id_terreno = 1})
        ' The plot's disp_dop and disp_bio hold the same remaining amounts the grid shows.
        Assert.Equal({0.0, 180.0}, {fondo.disp_dop, fondo.disp_bio})
        utente.Dispose()
        form.Dispose()
    End Sub

    ''' <summary>The button beside the harvest time sets the harvest one hour before the operation, the day before past midnight.</summary>
    <Fact>
    Public Sub Carico_olive_raccolta_un_ora_prima_dell_operazione()
        ' Only the shared settings matter here, so the connection string is discarded.
        database()
        Dim form As New qualera.view_carico_olive With {.idnomclatore = -4}
        esegui(form, "Form1_Load", form, EventArgs.Empty)
        ' Dates and times are typed as dd/MM/yyyy and HH:mm text. Half past midnight makes the
        ' one-hour step back cross into the previous day at 23:30.
        form.txtdtop.Text = "15/10/2024"
        form.txtora.Text = "00:30"
        esegui(form, "Button3_Click", form, EventArgs.Empty)
        Assert.Equal("14/10/2024 23:30", form.txtdataraccolta.Text & " " & form.txtoraraccolta.Text)
        form.Dispose()
    End Sub

    <Fact>
    Public Sub Prova_molitura_calcola_l_olio_dei_soli_carichi_c_acquisto_con_la_resa_della_linea()
        Dim cs = database()
        Dim utente = rispondi_ai_messaggi()
        Dim olive = nuovo_articolo(cs, "Olive")
        Dim olio = nuovo_articolo(cs, "Olio EVO")
        Dim linee As New manager_tabella_linea_lavorazione(cs)
        ' The line is the default one (predefinito) with a 14 percent oil yield, which the milling
        ' form shows in txtresa after Load.
        Dim linea As New tabella_linea_lavorazione With {.descrizione = "Linea 1", .fkolive = olive.id_prodotto, .fk_olio = olio.id_prodotto,
            .resa_olio = 14, .predefinito = True, .plafon_lavorazione = 100000}
        linea.id_linea = linee.contatore_record()
        Assert.True(linee.inserimento_record(linea))
        ' A delivery of yesterday, still to mill, and a third party's (Conto Terzi) of the same olives, not for this milling.
        Dim movimenti As New manager_tabella_movimenti_magazzino(cs)
        For Each causale In {-4, -28}
            Dim carico As New tabella_movimenti_magazzino With {.fk_nomeclatore = causale, .fk_magazzino = 1, .fk_articolo = olive.id_prodotto,
                .anno = Date.Today.Year, .data_operazione = Date.Today.AddDays(-1).AddHours(9), .carico = 1000, .qta_da_molire = 1000}
            ' Movement ids come from a per-year counter, read again before each insert so the two
            ' loads get distinct ids.
            carico.id_magazzino = movimenti.contatore_record(Date.Today.Year)
            Assert.True(movimenti.inserimento_record(Nothing, carico))
        Next

        Dim form As New qualera.view_molitura_olive With {.idnomeclatore = -8}
        esegui(form, "view_molitura_olive_Load", form, EventArgs.Empty)
        Assert.Equal(14.0, CDbl(form.txtresa.Text))
        esegui(form, "btnfiltra_Click", form, EventArgs.Empty)
        ' Of the two loads only the -4 one is listed; the -28 Conto Terzi load is left out of this
        ' milling.
        Assert.Equal(1, form.dtgrid.RowCount)
        ' Taking the listed load in gives 1000 kg of olives and 1000 × 14 / 100 = 140 kg of oil.
        esegui(form, "ToolStripButton3_Click", form, EventArgs.Empty)

        Assert.Equal(1000.0, CDbl(form.txtqtaolive.Text))
        Assert.Equal(140.0, CDbl(form.txtqtaolio.Text))
        utente.Dispose()
        form.Dispose()
    End Sub

    <Fact>
    Public Sub Molitura_c_acquisto_scarica_le_olive_e_carica_olio_sansa_acqua_nel_recipiente()
        Dim cs = database()
        Dim utente = rispondi_ai_messaggi()
        Dim olive = nuovo_articolo(cs, "Olive")
        Dim olio = nuovo_articolo(cs, "Olio EVO")
        Dim sansa = nuovo_articolo(cs, "Sansa")
        Dim acqua = nuovo_articolo(cs, "Acqua di vegetazione")
        ' Yields per 100 kg of olives are 14 of oil, 50 of pomace and 30 of vegetation water. On
        ' 1000 kg they give the 140, 500 and 300 checked below.
        Dim linea As New tabella_linea_lavorazione With {.descrizione = "Linea 1", .fkolive = olive.id_prodotto, .fk_olio = olio.id_prodotto,
            .fksansa = sansa.id_prodotto, .fkacqua = acqua.id_prodotto, .resa_olio = 14, .resa_sansa = 50, .resa_acqua = 30,
            .predefinito = True, .plafon_lavorazione = 100000}
        linea.id_linea = New manager_tabella_linea_lavorazione(cs).contatore_record()
        Assert.True(New manager_tabella_linea_lavorazione(cs).inserimento_record(linea))
        ' Container 1 is registered ten days back with 5000 of capacity, ahead of the milling that
        ' fills it.
        Assert.True(New manager_tabella_recipienti(cs).inserimento_record(New tabella_recipienti With {.id_recipiente = 1,
            .codice_recipiente = "S1", .fk_magazzino = 1, .capacita = 5000, .data_registrazione = Date.Today.AddDays(-10)}))
        Dim movimenti As New manager_tabella_movimenti_magazzino(cs)
        Dim carico As New tabella_movimenti_magazzino With {.fk_nomeclatore = -4, .fk_magazzino = 1, .fk_articolo = olive.id_prodotto,
            .anno = Date.Today.Year, .data_operazione = Date.Today.AddDays(-1).AddHours(9), .carico = 1000, .qta_da_molire = 1000}
        carico.id_magazzino = movimenti.contatore_record(Date.Today.Year)
        Assert.True(movimenti.inserimento_record(Nothing, carico))

        Dim form As New qualera.view_molitura_olive With {.idnomeclatore = -8}
        esegui(form, "view_molitura_olive_Load", form, EventArgs.Empty)
        ' Timer1_Tick is called once by hand between Load and the filter, as the conto terzi
        ' helper also does.
        esegui(form, "Timer1_Tick", form, EventArgs.Empty)
        esegui(form, "btnfiltra_Click", form, EventArgs.Empty)
        ' The container S1, as its lookup (Button6) leaves it: empty, 5000 free.
        Dim olio_caricato = membro(form, "infcarolio")
        olio_caricato.fk_recipiente = 1
        olio_caricato.lottorecipiente = ""
        ' The free room in txtdisprec, 5000, covers the 140 kg of oil to load.
        form.txtdisprec.Text = "5000"
        ' The save writes the olive unload, the oil load into the container and the by-product
        ' loads checked below.
        esegui(form, "ToolStripButton1_Click", form, EventArgs.Empty)

        ' The last -8 with an unload is the olive side; the oil load points back to it.
        Dim id_olive = movimenti.ultimo_numero_id_da_magazzino1_e_nomeclatore(Date.Today.Year, -8)
        Dim letto_olive = movimenti.dettagli_record(New tabella_movimenti_magazzino With {.id_magazzino = id_olive, .anno = Date.Today.Year})
        Assert.NotNull(letto_olive)
        Assert.Equal(1000.0, letto_olive.scarico)
        Assert.Equal(olive.id_prodotto, letto_olive.fk_articolo)
        ' id_operazione_precedente on the olive row is the oil row's id in the same year.
        Dim letto_olio = movimenti.dettagli_record(New tabella_movimenti_magazzino With {.id_magazzino = letto_olive.id_operazione_precedente, .anno = Date.Today.Year})
        Assert.Equal(140.0, letto_olio.carico)
        Assert.Equal(1, letto_olio.fk_recipiente)
        ' The original load is read again to check it is now flagged molite.
        Dim molito = movimenti.dettagli_record(New tabella_movimenti_magazzino With {.id_magazzino = carico.id_magazzino, .anno = carico.anno})
        Assert.True(molito.molite)
        ' Stock is taken as of tomorrow, so all the movements written today are counted: 140 kg in
        ' container 1.
        Assert.Equal(140.0, New manager_tabella_recipienti(cs).dettagli_giacenza_al(Date.Now.AddDays(1), 1, False).giacenza)
        Using cn As New System.Data.OleDb.OleDbConnection(cs)
            cn.Open()
            ' The by-products are found through the oil row's id_traccia_molitura. Ascending order
            ' puts -17 first with 300 kg (30 percent, the water yield), then -16 with 500 kg (50
            ' percent, the pomace yield).
            Dim cmd As New System.Data.OleDb.OleDbCommand("SELECT fk_nomeclatore,carico FROM magazzino WHERE idtracciamol=@t AND fk_nomeclatore IN (-16,-17) ORDER BY fk_nomeclatore", cn)
            cmd.Parameters.AddWithValue("@t", letto_olio.id_traccia_molitura)
            Using rd = cmd.ExecuteReader()
                Assert.True(rd.Read())
                Assert.Equal(300.0, CDbl(rd("carico")))
                Assert.True(rd.Read())
                Assert.Equal(500.0, CDbl(rd("carico")))
            End Using
        End Using
        ' The counter for -8, less one, equals 1: a single milling operation is counted.
        Assert.Equal(1, New manager_tabella_nomeclatore_magazzino(cs).contatore_numero_operazione(-8) - 1)
        utente.Dispose()
        form.Dispose()
    End Sub

    ''' <summary>Olives of a third party, milled on the conto terzi line with the form's causale.</summary>
    Private Shared Function molitura_conto_terzi(causale As Integer, ByRef cs As String, ByRef soggetto As tabella_anagrafica) As qualera.view_molitura_olive
        ' Builds the case on a fresh database: 800 kg of the subject's olives loaded yesterday
        ' under -28, and a default line yielding 15 percent, so 800 × 15 / 100 = 120 kg of oil. cs
        ' and soggetto go back ByRef. The form is returned loaded and filtered on the subject, but
        ' not saved.
        cs = database()
        Dim olive = nuovo_articolo(cs, "Olive CT")
        Dim olio = nuovo_articolo(cs, "Olio CT")
        soggetto = nuovo_soggetto(cs)
        Dim linea As New tabella_linea_lavorazione With {.descrizione = "Linea CT", .fkolive = olive.id_prodotto, .fk_olio = olio.id_prodotto,
            .resa_olio = 15, .predefinito = True, .plafon_lavorazione = 100000}
        linea.id_linea = New manager_tabella_linea_lavorazione(cs).contatore_record()
        Assert.True(New manager_tabella_linea_lavorazione(cs).inserimento_record(linea))
        Dim movimenti As New manager_tabella_movimenti_magazzino(cs)
        Dim carico As New tabella_movimenti_magazzino With {.fk_nomeclatore = -28, .fk_magazzino = 1, .fk_articolo = olive.id_prodotto, .fk_anagrafica = soggetto.id_anagrafica,
            .anno = Date.Today.Year, .data_operazione = Date.Today.AddDays(-1).AddHours(9), .carico = 800, .qta_da_molire = 800}
        carico.id_magazzino = movimenti.contatore_record(Date.Today.Year)
        Assert.True(movimenti.inserimento_record(Nothing, carico))
        Dim form As New qualera.view_molitura_olive With {.idnomeclatore = causale}
        esegui(form, "view_molitura_olive_Load", form, EventArgs.Empty)
        esegui(form, "Timer1_Tick", form, EventArgs.Empty)
        form.txtidanaga.Text = soggetto.id_anagrafica
        ' Button10 applies the subject id typed in txtidanaga before the filter runs.
        esegui(form, "Button10_Click", form, EventArgs.Empty)
        esegui(form, "btnfiltra_Click", form, EventArgs.Empty)
        Return form
    End Function

    <Fact>
    Public Sub Molitura_conto_terzi_con_presa_in_carico_carica_l_olio_del_soggetto_nel_recipiente()
        Dim cs As String = Nothing, soggetto As tabella_anagrafica = Nothing
        Dim utente = rispondi_ai_messaggi()
        ' The message timer starts before the helper builds the form, so any box shown during its
        ' load is already answered.
        Dim form = molitura_conto_terzi(-31, cs, soggetto)
        ' Container CT1 is added after the form has loaded and before the save that fills it.
        Assert.True(New manager_tabella_recipienti(cs).inserimento_record(New tabella_recipienti With {.id_recipiente = 1,
            .codice_recipiente = "CT1", .fk_magazzino = 1, .capacita = 5000, .data_registrazione = Date.Today.AddDays(-10)}))
        Dim olio_caricato = membro(form, "infcarolio")
        olio_caricato.fk_recipiente = 1
        olio_caricato.lottorecipiente = ""
        form.txtdisprec.Text = "5000"
        esegui(form, "ToolStripButton1_Click", form, EventArgs.Empty)

        Using cn As New System.Data.OleDb.OleDbConnection(cs)
            cn.Open()
            ' The first -31 row holds 120 kg of the subject's oil in container 1.
            Dim cmd As New System.Data.OleDb.OleDbCommand("SELECT carico,fk_recipiente,fk_anagrafica FROM magazzino WHERE fk_nomeclatore=-31", cn)
            Using rd = cmd.ExecuteReader()
                Assert.True(rd.Read())
                Assert.Equal(120.0, CDbl(rd("carico")))
                Assert.Equal(1, CInt(rd("fk_recipiente")))
                Assert.Equal(soggetto.id_anagrafica, CInt(rd("fk_anagrafica")))
            End Using
        End Using
        Assert.Equal(120.0, New manager_tabella_recipienti(cs).dettagli_giacenza_al(Date.Now.AddDays(1), 1, False).giacenza)
        ' The line has no water article: no empty water row (id 0, anno 0) is written.
        Using cn As New System.Data.OleDb.OleDbConnection(cs)
            cn.Open()
            Assert.Equal(0, CInt(New System.Data.OleDb.OleDbCommand("SELECT COUNT(*) FROM magazzino WHERE anno=0", cn).ExecuteScalar()))
        End Using
        utente.Dispose()
        form.Dispose()
    End Sub

    <Fact>
    Public Sub Molitura_conto_terzi_con_restituzione_immediata_senza_recipiente_restituisce_l_olio()
        Dim cs As String = Nothing, soggetto As tabella_anagrafica = Nothing
        Dim utente = rispondi_ai_messaggi()
        Dim form = molitura_conto_terzi(-30, cs, soggetto)
        ' No container: the menu disables its lookup for the immediate return.
        esegui(form, "ToolStripButton1_Click", form, EventArgs.Empty)

        Using cn As New System.Data.OleDb.OleDbConnection(cs)
            cn.Open()
            ' Under -30 the oil is both loaded and given back to the subject, so loads and unloads
            ' each sum to 120 kg.
            Dim cmd As New System.Data.OleDb.OleDbCommand("SELECT SUM(carico),SUM(scarico) FROM magazzino WHERE fk_nomeclatore=-30 AND fk_anagrafica=@a", cn)
            cmd.Parameters.AddWithValue("@a", soggetto.id_anagrafica)
            Using rd = cmd.ExecuteReader()
                Assert.True(rd.Read())
                Assert.Equal(120.0, CDbl(rd(0)))
                Assert.Equal(120.0, CDbl(rd(1)))
            End Using
        End Using
        utente.Dispose()
        form.Dispose()
    End Sub

    <Fact>
    Public Sub Uscita_olive_salvata_dal_form_scarica_il_magazzino_predefinito()
        Dim cs = database()
        Dim utente = rispondi_ai_messaggi()
        Dim olive = nuovo_articolo(cs, "Olive")
        Dim soggetto = nuovo_soggetto(cs)

        ' The causale -25 goes to the constructor with a text. dettaglio_articolo then selects the
        ' olives by id.
        Dim form As New qualera.view_uscita_merce(-25, "Uscita olive")
        esegui(form, "view_uscita_merce_Load", form, EventArgs.Empty)
        esegui(form, "dettaglio_articolo", olive.id_prodotto)
        Dim info = membro(form, "info_magazzino")
        ' The subject is set both on info_magazzino and in txtidsoggetto before saving.
        info.fk_anagrafica = soggetto.id_anagrafica
        form.txtidsoggetto.Text = soggetto.id_anagrafica
        form.txtqta.Text = "300"
        form.txtdtdoc.Text = Date.Today.ToString("dd/MM/yyyy")
        esegui(form, "btnsalva_Click", form, EventArgs.Empty)

        Dim movimenti As New manager_tabella_movimenti_magazzino(cs)
        ' The saved movement is found as the last id under -25 for the year; the assertions check
        ' it left warehouse 1 with 300 kg.
        Dim id = movimenti.ultimo_numero_id_da_magazzino1_e_nomeclatore(Date.Today.Year, -25)
        Dim letto = movimenti.dettagli_record(New tabella_movimenti_magazzino With {.id_magazzino = id, .anno = Date.Today.Year})
        Assert.NotNull(letto)
        Assert.Equal(1, letto.fk_magazzino)
        Assert.Equal(300.0, letto.scarico)
        Assert.Equal(olive.id_prodotto, letto.fk_articolo)
        utente.Dispose()
        form.Dispose()
    End Sub

    <Fact>
    Public Sub Trasferimento_sansa_salvato_dal_form_da_al_carico_il_tipo_documento_dello_scarico()
        Dim cs = database()
        Dim utente = rispondi_ai_messaggi()
        Dim sansa = nuovo_articolo(cs, "Sansa")
        ' A second warehouse, and the transfer's causale set up with document type 2.
        Using cn As New OleDb.OleDbConnection(cs)
            cn.Open()
            Call New OleDb.OleDbCommand("INSERT INTO magazzini (id_magazzino,descrizione_magazzino,idsian,pred,disattiva) VALUES (2,'Deposito','',0,0)", cn).ExecuteNonQuery()
            Call New OleDb.OleDbCommand("UPDATE nomeclatore_sian SET fktipodocnm=2 WHERE id_nomeclatore=-33", cn).ExecuteNonQuery()
        End Using

        Dim form As New qualera.view_uscita_merce(-33, "Trasferimento sansa")
        esegui(form, "view_uscita_merce_Load", form, EventArgs.Empty)
        esegui(form, "dettaglio_articolo", sansa.id_prodotto)
        ' txtidmagcarico names warehouse 2 as the one that receives the 100 kg.
        form.txtidmagcarico.Text = "2"
        form.txtqta.Text = "100"
        form.txtdtdoc.Text = Date.Today.ToString("dd/MM/yyyy")
        esegui(form, "btnsalva_Click", form, EventArgs.Empty)

        Dim movimenti As New manager_tabella_movimenti_magazzino(cs)
        Dim scarico = movimenti.dettagli_record(New tabella_movimenti_magazzino With {.id_magazzino = CInt(membro(form, "ulnm")), .anno = Date.Today.Year})
        ' The unload's id_operazione_precedente leads to its paired load. That load must sit in
        ' warehouse 2 and carry the same document type 2.
        Dim carico = movimenti.dettagli_record(New tabella_movimenti_magazzino With {.id_magazzino = scarico.id_operazione_precedente, .anno = Date.Today.Year})
        Assert.Equal(2, scarico.fk_tipodocumento)
        Assert.Equal(2, carico.fk_magazzino)
        Assert.Equal(2, carico.fk_tipodocumento)
        utente.Dispose()
        form.Dispose()
    End Sub

    <Fact>
    Public Sub Prodotto_salvato_dal_form_si_rilegge_con_aliquota_e_prezzi()
        Dim cs = database()
        Dim utente = rispondi_ai_messaggi()
        Dim form As New qualera.view_prodotti
        esegui(form, "view_prodotti_Load", form, EventArgs.Empty)
        form.txtdescrzizione.Text = "Olio extravergine 1 l"
        ' Windows Forms raises SelectionChangeCommitted only on a user's choice, not when
        ' SelectedIndex is set in code, so its handler is invoked by hand. Index 1 reads back as
        ' fk_idiva 1.
        form.cmbaliquota.SelectedIndex = 1
        esegui(form, "cmbaliquota_SelectionChangeCommitted", form.cmbaliquota, EventArgs.Empty)
        form.txtpzacq.Text = "5,40"
        ' Cell (3, 0) of the price grid is list 1, saved as prezzo1.
        form.dtgrid.Item(3, 0).Value = 9.5
        esegui(form, "btnsalva_Click", form, EventArgs.Empty)

        ' info_articoli carries the id given at save time.
        Dim letto = New manager_tabella_articoli(cs).dettagli_record(New tabella_articoli With {.id_prodotto = form.info_articoli.id_prodotto})
        Assert.NotNull(letto)
        Assert.Equal("Olio extravergine 1 l", letto.descrizione)
        Assert.Equal(1, letto.fk_idiva)
        Assert.Equal(5.4, letto.prezzo_acquistonetto)
        Assert.Equal(9.5, letto.prezzo1)
        utente.Dispose()
        form.Dispose()
    End Sub

    <Fact>
    Public Sub Prodotto_cercato_con_barcode_vuoto_non_si_trova()
        Dim cs = database()
        ' An article exists, so the Nothing result comes from the empty key, not from an empty
        ' table.
        nuovo_articolo(cs, "Olio extravergine 1 l")
        ' An empty scan (Enter on an empty barcode box) gives no id and no barcode.
        Assert.Null(New manager_tabella_articoli(cs).dettagli_record(New tabella_articoli With {.barcode = ""}))
    End Sub

    <Fact>
    Public Sub Vendita_al_banco_registrata_come_documento_con_righe_e_scarico()
        Dim cs = database()
        Dim utente = rispondi_ai_messaggi()
        Dim olio = nuovo_articolo(cs, "Olio 1 l")
        ' Document type 15 must already exist in the copied database; imposta sets it on the form
        ' after Load.
        Dim tipo = New manager_tabella_tipo_documenti(cs).dettagli_record(New tabella_tipo_documenti With {.id_tipodocumento = 15})
        Assert.NotNull(tipo)

        Dim form As New qualera.view_vendita_al_banco
        esegui(form, "view_vendita_al_banco_Load", form, EventArgs.Empty)
        imposta(form, "info_tipodoc", tipo)
        ' 3 X, then the article: three pieces at the list 1 price (2,20 with VAT).
        esegui(form, "tasto_numerico_Click", form.btn3, EventArgs.Empty)
        esegui(form, "btnper_Click", form.btnper, EventArgs.Empty)
        ' aggiungi_articolo takes the id with three empty texts and adds one grid row for the
        ' three pieces.
        esegui(form, "aggiungi_articolo", olio.id_prodotto, "", "", "")
        Assert.Equal(1, form.dtgrid.RowCount)
        ' registra_vendita returns whether the sale was recorded, and leaves its header in
        ' info_testata.
        Dim registrata = esegui(form, "registra_vendita")
        Assert.True(registrata)

        Dim testata = CType(membro(form, "info_testata"), tabella_testata_documenti)
        Dim letta = New manager_tabella_testata_documenti(cs).dettagli_record(New tabella_testata_documenti With {.id_testata = testata.id_testata, .anno = testata.anno})
        Assert.NotNull(letta)
        Assert.Equal(15, letta.fk_tipodoc)
        ' Three pieces at 2.2 with VAT make 6.6, compared to two decimals; a fresh copy numbers
        ' this first document 1.
        Assert.Equal(6.6, letta.totale_documento, 2)
        Assert.Equal(1, letta.numero_documento)
        ' The stock movement of the line (read with SQL: the movement manager's detail query needs
        ' a SIAN causale on the row, and this document type has none).
        Using cn As New System.Data.OleDb.OleDbConnection(cs)
            cn.Open()
            ' Rows are matched by header id and year; a second Read returning False shows the sale
            ' wrote exactly one movement.
            Dim cmd As New System.Data.OleDb.OleDbCommand("SELECT scarico,fk_articolo FROM magazzino WHERE fk_testata_documento=@id AND anno=@anno", cn)
            cmd.Parameters.AddWithValue("@id", testata.id_testata)
            cmd.Parameters.AddWithValue("@anno", testata.anno)
            Using rd = cmd.ExecuteReader()
                Assert.True(rd.Read())
                Assert.Equal(3.0, CDbl(rd("scarico")))
                Assert.Equal(olio.id_prodotto, CInt(rd("fk_articolo")))
                Assert.False(rd.Read())
            End Using
        End Using
        utente.Dispose()
        form.Dispose()
    End Sub

    ''' <summary>Conto Acquisto from the menu while a Conto Terzi intake window is open opens its own window.</summary>
    <Fact>
    Public Sub Conto_acquisto_dal_menu_con_un_conto_terzi_aperto_apre_il_conto_acquisto()
        database()
        Dim menu As New qualera.view_menu
        ' Conto Terzi is opened first, then Conto Acquisto. Both intake windows stay in
        ' Application.OpenForms in opening order, with causali -28 and -4.
        esegui(menu, "ContoTerziToolStripMenuItem_Click", menu, EventArgs.Empty)
        esegui(menu, "ContoAcquistoToolStripMenuItem_Click", menu, EventArgs.Empty)
        Dim finestre = Application.OpenForms.OfType(Of qualera.view_carico_olive)().ToList()
        Assert.Equal(New Integer() {-28, -4}, finestre.Select(Function(f) f.idnomclatore).ToArray())
        ' Each window the menu opened is disposed here along with the menu.
        For Each f In finestre
            f.Dispose()
        Next
        menu.Dispose()
    End Sub

End Class
