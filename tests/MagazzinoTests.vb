Imports System.Reflection
Imports ixtelio

''' <summary>
''' The warehouse jobs (containers, oil purchase and exits, transfers, declassing, losses, stock,
''' SIAN register) driven through the forms' own handlers and the managers they call, on a fresh
''' copy of the template database. Message boxes are answered Yes/OK as a user would.
''' </summary>
Public Class MagazzinoTests

    ''' <summary>
    ''' Reads a member by name through reflection: a field first, then a property with the same
    ''' flags when no field has that name. A name that is neither makes GetProperty return Nothing,
    ''' and the GetValue call then throws.
    ''' </summary>
    Private Shared Function membro(oggetto As Object, nome As String) As Object
        Const tutti = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public
        Dim campo = oggetto.GetType().GetField(nome, tutti)
        If campo Is Nothing Then Return oggetto.GetType().GetProperty(nome, tutti).GetValue(oggetto)
        Return campo.GetValue(oggetto)
    End Function

    ''' <summary>
    ''' Calls a method by name, public or private, and returns its result (Nothing for a Sub).
    ''' Handlers are fired this way with their usual sender and EventArgs, and the arguments must
    ''' match the method's parameters.
    ''' </summary>
    Private Shared Function esegui(oggetto As Object, nome As String, ParamArray argomenti() As Object) As Object
        Return oggetto.GetType().GetMethod(nome, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(oggetto, argomenti)
    End Function

    ''' <summary>Answers every message box (Mono's MessageBoxForm) with Yes/OK while it runs, well before
    ''' Dialoghi's watch (every 500 ms) would close it as Cancel.</summary>
    Friend Shared Function rispondi_ai_messaggi() As Timer
        ' Ticking every 10 ms keeps each answer far ahead of Dialoghi's 500 ms watch.
        Dim utente As New Timer With {.Interval = 10}
        AddHandler utente.Tick,
            Sub()
                For Each f As Form In Application.OpenForms
                    ' The box is recognised by comparing its type name as a string, not by TypeOf.
                    If f.GetType().Name = "MessageBoxForm" Then
                        ' Setting DialogResult closes the modal box with Yes. Exit For answers one
                        ' box per tick.
                        f.DialogResult = DialogResult.Yes
                        Exit For
                    End If
                Next
            End Sub
        utente.Start()
        Return utente
    End Function

    ''' <summary>As rispondi_ai_messaggi (unless <paramref name="messaggi"/> is False: Dialoghi keeps them), and picks <paramref name="percorso"/> in a file or folder dialog (OK).</summary>
    Friend Shared Function rispondi_con_percorso(percorso As String, Optional messaggi As Boolean = True) As Timer
        ' Same 10 ms ticking as rispondi_ai_messaggi, with one timer handling both the message
        ' boxes and the file or folder dialogs.
        Dim utente As New Timer With {.Interval = 10}
        AddHandler utente.Tick,
            Sub()
                For Each f As Form In Application.OpenForms
                    ' With messaggi False this branch never fires, and the message boxes are left
                    ' for Dialoghi.
                    If f.GetType().Name = "MessageBoxForm" And messaggi Then
                        f.DialogResult = DialogResult.Yes
                        Exit For
                    End If
                    ' For a common dialog window, its private owner field holds the dialog
                    ' component. The kind of component decides how the path is handed over.
                    If f.GetType().Name = "DialogForm" Then
                        Dim dialogo = f.GetType().GetField("owner", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f)
                        ' A folder dialog just gets its SelectedPath, then falls through to the OK
                        ' below.
                        If TypeOf dialogo Is FolderBrowserDialog Then CType(dialogo, FolderBrowserDialog).SelectedPath = percorso
                        If TypeOf dialogo Is FileDialog Then
                            ' Types the name in the file name box and presses Open.
                            CType(GetType(FileDialog).GetField("fileNameComboBox", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(dialogo), ComboBox).Text = percorso
                            ' Pressing Open through the file dialog's own handler lets it finish
                            ' by itself. Exit For then skips setting OK on the window.
                            GetType(FileDialog).GetMethod("OnClickOpenSaveButton", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(dialogo, New Object() {dialogo, EventArgs.Empty})
                            Exit For
                        End If
                        ' Any common dialog that is not a file dialog, a folder one included, is
                        ' closed with OK.
                        f.DialogResult = DialogResult.OK
                        Exit For
                    End If
                Next
            End Sub
        utente.Start()
        Return utente
    End Function

    Private Shared Function database() As String
        ' Each call starts from a new copy and points the program's shared connection string at
        ' it.
        Dim cs = TestDb.Connessione(TestDb.NuovaCopia())
        qualera.Module1.stringa_di_connesione = cs
        ' The fiscal year setting is set to this year, the year every movement in these tests is
        ' filed under.
        qualera.My.MySettings.Default.anno_esercizio_incorso = Date.Today.Year
        Return cs
    End Function

    ''' <summary>Bulk oil (register 1, containers allowed), a tank of 5000 kg and a subject.</summary>
    Private Shared Sub anagrafiche(cs As String)
        ' Article 1 has register 1 and the sian flag. Both tanks are registered 30 days back,
        ' before any movement dated today. Subject 1 is flagged as both supplier and customer, so
        ' it fits purchases and exits alike.
        Assert.True(New manager_tabella_articoli(cs).inserimento_record(New tabella_articoli With {.id_prodotto = 1,
            .codice = "OEVO", .descrizione = "Olio extravergine sfuso", .fk_idiva = 1, .fkregistro = 1, .sian = True}))
        Assert.True(New manager_tabella_recipienti(cs).inserimento_record(New tabella_recipienti With {.id_recipiente = 1,
            .codice_recipiente = "S1", .fk_magazzino = 1, .capacita = 5000, .data_registrazione = Date.Today.AddDays(-30)}))
        Assert.True(New manager_tabella_recipienti(cs).inserimento_record(New tabella_recipienti With {.id_recipiente = 2,
            .codice_recipiente = "S2", .fk_magazzino = 1, .capacita = 5000, .data_registrazione = Date.Today.AddDays(-30)}))
        Dim sogg As New tabella_anagrafica With {.id_anagrafica = 1, .codice = "IT001", .denominazione = "OLEIFICIO ROSSI", .fornitore = True, .cliente = True}
        Assert.True(New manager_tabella_anagrafica(cs).inserimento_record(sogg))
    End Sub

    ''' <summary>Fills and saves view_uscita_merce as the menu opens it, from container 1.</summary>
    Private Shared Function movimento_olio(idnomeclatore As Integer, titolo As String, carico As Boolean, qta As String, ora As String) As qualera.view_uscita_merce
        ' The handlers run in the order the form would. The constructor takes the nomenclature
        ' code and title, carico is set before Load, and dettaglio_articolo then picks article 1.
        ' The info_magazzino fields set next stand for what the subject and container lookups
        ' leave.
        Dim form As New qualera.view_uscita_merce(idnomeclatore, titolo)
        form.carico = carico
        esegui(form, "view_uscita_merce_Load", form, EventArgs.Empty)
        esegui(form, "dettaglio_articolo", 1)
        Dim info = membro(form, "info_magazzino")
        info.fk_anagrafica = 1
        info.fk_recipiente = 1
        form.txtidsoggetto.Text = "1"
        form.txtrecscarico.Text = "S1"
        form.txtora.Text = ora
        form.txtqta.Text = qta
        ' The price is typed with a comma and the date as dd/MM/yyyy, as a user of these screens
        ' would type them.
        form.txtprezzo.Text = "4,5"
        form.txtdtdoc.Text = Date.Today.ToString("dd/MM/yyyy")
        ' The form is returned so the caller can read the id of the saved movement from it.
        esegui(form, "btnsalva_Click", form, EventArgs.Empty)
        Return form
    End Function

    Private Shared Function giacenza(cs As String, recipiente As Integer) As Double
        ' The stock is read at 23:00 today, after every movement these tests date today. A missing
        ' row fails the test here rather than in the caller.
        Dim r = New manager_tabella_recipienti(cs).dettagli_giacenza_al(Date.Today.AddHours(23), recipiente, False)
        Assert.NotNull(r)
        Return r.giacenza
    End Function

    <Fact>
    Public Sub Acquisto_olio_carica_il_recipiente()
        Dim cs = database()
        Dim utente = rispondi_ai_messaggi()
        anagrafiche(cs)
        Dim form = movimento_olio(-36, "Acquisto olio da ditta italiana", True, "1000", "08:00")

        Dim movimenti As New manager_tabella_movimenti_magazzino(cs)
        ' ulnm is read from the form after the save and used as the id of the movement just
        ' written.
        Dim letto = movimenti.dettagli_record(New tabella_movimenti_magazzino With {.id_magazzino = CInt(membro(form, "ulnm")), .anno = Date.Today.Year})
        Assert.NotNull(letto)
        Assert.Equal(-36, letto.fk_nomeclatore)
        Assert.Equal(1000.0, letto.carico)
        Assert.Equal(1, letto.fk_recipiente)
        ' Loading 1000 into an empty tank leaves a stock of 1000.
        Assert.Equal(1000.0, giacenza(cs, 1))
        utente.Dispose()
        form.Dispose()
    End Sub

    ''' <summary>A purchase of 1000 kg into container S1, through the movement manager.</summary>
    Private Shared Sub acquisto(cs As String)
        ' The purchase is dated today at midnight, before the 08:00 to 12:00 times the forms use,
        ' and carries SIAN number 1.
        Dim mng As New manager_tabella_movimenti_magazzino(cs)
        Dim mov As New tabella_movimenti_magazzino With {.fk_nomeclatore = -36, .fk_magazzino = 1, .fk_articolo = 1, .fk_anagrafica = 1,
            .fk_recipiente = 1, .anno = Date.Today.Year, .data_operazione = Date.Today, .carico = 1000, .numero_operazioni_sian = 1}
        ' The id comes from the year's counter just before the insert.
        mov.id_magazzino = mng.contatore_record(Date.Today.Year)
        Assert.True(mng.inserimento_record(Nothing, mov))
    End Sub

    ''' <summary>The containers' list (Dismessi unticked, then ticked): a dismissed container without stock is
    ''' listed only among the dismissed ones.</summary>
    <Fact>
    Public Sub Elenco_recipienti_il_dismesso_vuoto_compare_solo_tra_i_dismessi()
        Dim cs = database()
        Dim utente = rispondi_ai_messaggi()
        anagrafiche(cs)
        acquisto(cs)
        ' Container 3 is saved already hidden (dismissed) and never receives a movement.
        Assert.True(New manager_tabella_recipienti(cs).inserimento_record(New tabella_recipienti With {.id_recipiente = 3,
            .codice_recipiente = "S3", .fk_magazzino = 1, .capacita = 5000, .data_registrazione = Date.Today.AddDays(-30), .nascondi_recipiente = True}))
        Dim man As New manager_tabella_recipienti(cs)
        ' Without the hidden flag the list holds 1 and 2: S1 with its 1000 and the empty S2 alike.
        ' The ids are sorted because the list's order is not part of the check.
        Dim in_uso = man.elenco_record(New tabella_recipienti With {.fk_magazzino = 1, .data_giacenza = Date.Today.AddHours(23)})
        Assert.Equal({1, 2}, in_uso.Select(Function(r) r.id_recipiente).OrderBy(Function(id) id).ToArray())
        ' With the flag set, only the dismissed and empty S3 comes back.
        Dim dismessi = man.elenco_record(New tabella_recipienti With {.fk_magazzino = 1, .data_giacenza = Date.Today.AddHours(23), .nascondi_recipiente = True})
        Assert.Equal({3}, dismessi.Select(Function(r) r.id_recipiente).ToArray())
        utente.Dispose()
    End Sub

    ''' <summary>While the focus is in another window (as after a lookup has closed), a click on the Data Doc box
    ''' gives it the focus, so the typed date lands there.</summary>
    <Fact>
    Public Sub Uscita_merce_la_data_documento_prende_il_fuoco_al_clic()
        database()
        Dim form As New qualera.view_uscita_merce(-9, "Uscita olio")
        ' The form is shown so its text boxes have windows for the message below.
        form.Show()
        caselle_come_all_avvio()
        Dim altra As New Form
        altra.Show()
        ' The focus goes to a different window, as after a lookup has closed.
        altra.Focus()
        ' &H201 is the Win32 left-button-down message, sent straight to the date box's WndProc.
        ' wParam 1 is the left-button flag, and lParam packs x in the low word and y in the high
        ' word, so 5 + (5 << 16) = 327685 is a press at (5, 5).
        esegui(form.txtdtdoc, "WndProc", Message.Create(form.txtdtdoc.Handle, &H201, New IntPtr(1), New IntPtr(5 + (5 << 16))))
        Assert.True(form.txtdtdoc.Focused)
        altra.Dispose()
        form.Dispose()
    End Sub

    <Fact>
    Public Sub Vendita_olio_scarica_il_recipiente()
        Dim cs = database()
        Dim utente = rispondi_ai_messaggi()
        anagrafiche(cs)
        acquisto(cs)
        ' A sale of 300 at 09:00, after the midnight purchase.
        Dim form = movimento_olio(-9, "Uscita olio", False, "300", "09:00")

        Dim letto = New manager_tabella_movimenti_magazzino(cs).dettagli_record(New tabella_movimenti_magazzino With {.id_magazzino = CInt(membro(form, "ulnm")), .anno = Date.Today.Year})
        Assert.NotNull(letto)
        Assert.Equal(-9, letto.fk_nomeclatore)
        Assert.Equal(300.0, letto.scarico)
        ' 1000 bought minus 300 sold leaves 700 in S1.
        Assert.Equal(700.0, giacenza(cs, 1))
        utente.Dispose()
        form.Dispose()
    End Sub

    <Fact>
    Public Sub Restituzione_olio_conto_terzi_scarica_il_recipiente_del_soggetto()
        Dim cs = database()
        Dim utente = rispondi_ai_messaggi()
        anagrafiche(cs)
        acquisto(cs)
        ' S1 holds the subject's oil, so it is the container the return may come from.
        Dim form = movimento_olio(-32, "Restituzione olio conto terzi", False, "300", "09:00")

        Dim letto = New manager_tabella_movimenti_magazzino(cs).dettagli_record(New tabella_movimenti_magazzino With {.id_magazzino = CInt(membro(form, "ulnm")), .anno = Date.Today.Year})
        Assert.NotNull(letto)
        Assert.Equal(-32, letto.fk_nomeclatore)
        Assert.Equal(300.0, letto.scarico)
        ' The same arithmetic as the sale: 1000 − 300 = 700.
        Assert.Equal(700.0, giacenza(cs, 1))
        utente.Dispose()
        form.Dispose()
    End Sub

    <Fact>
    Public Sub Trasferimento_sansa_altro_deposito_scarica_e_carica_il_magazzino_di_destinazione()
        Dim cs = database()
        Dim utente = rispondi_ai_messaggi()
        anagrafiche(cs)
        ' Warehouse 2 is the destination deposit and article 3 the pomace, which has no register.
        Assert.True(New manager_tabella_magazzini(cs).inserimento_record(New tabella_magazzini With {.id_magazzino = 2, .denominazione = "Deposito sansa"}))
        Assert.True(New manager_tabella_articoli(cs).inserimento_record(New tabella_articoli With {.id_prodotto = 3,
            .codice = "SANSA", .descrizione = "Sansa vergine", .fk_idiva = 1}))
        Dim form As New qualera.view_uscita_merce(-33, "Trasferimento sansa altro deposito")
        esegui(form, "view_uscita_merce_Load", form, EventArgs.Empty)
        esegui(form, "dettaglio_articolo", 3)
        ' Only the subject is set on info_magazzino. The destination comes from the warehouse box,
        ' and no container is set on either side.
        membro(form, "info_magazzino").fk_anagrafica = 1
        form.txtidsoggetto.Text = "1"
        form.txtidmagcarico.Text = "2"
        form.txtora.Text = "10:00"
        form.txtqta.Text = "2000"
        form.txtprezzo.Text = "0"
        form.txtdtdoc.Text = Date.Today.ToString("dd/MM/yyyy")
        esegui(form, "btnsalva_Click", form, EventArgs.Empty)

        Dim mng As New manager_tabella_movimenti_magazzino(cs)
        Dim scarico = mng.dettagli_record(New tabella_movimenti_magazzino With {.id_magazzino = CInt(membro(form, "ulnm")), .anno = Date.Today.Year})
        ' The messages Dialoghi collected become the failure text, so a refused save shows what
        ' the form said.
        Assert.True(scarico IsNot Nothing, String.Join(" | ", Dialoghi.Messaggi))
        Assert.Equal(-33, scarico.fk_nomeclatore)
        Assert.Equal(2000.0, scarico.scarico)
        Assert.Equal(1, scarico.fk_magazzino)
        ' The unload row points at its load row through id_operazione_precedente. The load is
        ' expected in warehouse 2, with the same 2000 and article 3.
        Dim carico = mng.dettagli_record(New tabella_movimenti_magazzino With {.id_magazzino = scarico.id_operazione_precedente, .anno = Date.Today.Year})
        Assert.NotNull(carico)
        Assert.Equal(2000.0, carico.carico)
        Assert.Equal(2, carico.fk_magazzino)
        Assert.Equal(3, carico.fk_articolo)
        utente.Dispose()
        form.Dispose()
    End Sub

    <Fact>
    Public Sub Travaso_sposta_olio_da_un_recipiente_all_altro()
        Dim cs = database()
        Dim utente = rispondi_ai_messaggi()
        anagrafiche(cs)
        acquisto(cs)
        ' As the container list opens it on S1, with its whole stock proposed.
        Dim form As New qualera.view_sposta("S1", 1, 1, "Magazzino", "Olio extravergine sfuso", "", "", 1000, 1, "")
        ' Load runs by reflection without the form being shown.
        esegui(form, "view_sposta_Load", form, EventArgs.Empty)
        form.txtora.Text = "10:00"
        ' The load container S2, picked in the container list (empty: it takes the unload article, so the
        ' transfer causal is the template's one with SIAN code M1).
        Using DocumentiTests.scegli(Of qualera.view_lista_recipienti)(2)
            ' The pick set up by scegli is held for this handler call, which opens the container
            ' list.
            esegui(form, "Button1_Click", form.Button1, EventArgs.Empty)
        End Using
        Assert.Equal("S2", form.txtreccarico.Text)
        ' The quantity is typed after the load container has been chosen.
        form.txtqtascarico.Text = "100"
        esegui(form, "btnsalva_Click", form, EventArgs.Empty)

        ' 1000 − 100 = 900 is left in S1, and the empty S2 now holds 100.
        Assert.Equal(900.0, giacenza(cs, 1))
        Assert.Equal(100.0, giacenza(cs, 2))
        utente.Dispose()
        form.Dispose()
    End Sub

    ''' <summary>A load container of another article with no bulk oil rule for the pair is not kept under the
    ''' causal of the container picked before it.</summary>
    <Fact>
    Public Sub Travaso_verso_un_articolo_senza_regola_non_salva_con_la_causale_precedente()
        Dim cs = database()
        Dim utente = rispondi_ai_messaggi()
        anagrafiche(cs)
        acquisto(cs)
        Assert.True(New manager_tabella_articoli(cs).inserimento_record(New tabella_articoli With {.id_prodotto = 2,
            .codice = "OV", .descrizione = "Olio vergine sfuso", .fk_idiva = 1, .fkregistro = 1}))
        Assert.True(New manager_tabella_recipienti(cs).inserimento_record(New tabella_recipienti With {.id_recipiente = 3,
            .codice_recipiente = "S3", .fk_magazzino = 1, .capacita = 5000, .data_registrazione = Date.Today.AddDays(-30)}))
        ' S2 holds 500 of the other article.
        Dim mng As New manager_tabella_movimenti_magazzino(cs)
        ' Before the transfer, S2 receives 500 of article 2 with SIAN number 2.
        Dim mov As New tabella_movimenti_magazzino With {.fk_nomeclatore = -36, .fk_magazzino = 1, .fk_articolo = 2, .fk_anagrafica = 1,
            .fk_recipiente = 2, .anno = Date.Today.Year, .data_operazione = Date.Today, .carico = 500, .numero_operazioni_sian = 2}
        mov.id_magazzino = mng.contatore_record(Date.Today.Year)
        Assert.True(mng.inserimento_record(Nothing, mov))
        Dim form As New qualera.view_sposta("S1", 1, 1, "Magazzino", "Olio extravergine sfuso", "", "", 1000, 1, "")
        esegui(form, "view_sposta_Load", form, EventArgs.Empty)
        form.txtora.Text = "10:00"
        ' The empty S3 first (causal M1 and its number), then S2.
        Using DocumentiTests.scegli(Of qualera.view_lista_recipienti)(3)
            ' Each pick is held for its own Button1 call on the same form.
            esegui(form, "Button1_Click", form.Button1, EventArgs.Empty)
        End Using
        Using DocumentiTests.scegli(Of qualera.view_lista_recipienti)(2)
            esegui(form, "Button1_Click", form.Button1, EventArgs.Empty)
        End Using
        form.txtqtascarico.Text = "100"
        esegui(form, "btnsalva_Click", form, EventArgs.Empty)

        ' Neither stock changes: S1 keeps its 1000 and S2 its 500, so the save is expected not to
        ' happen.
        Assert.Equal(1000.0, giacenza(cs, 1))
        Assert.Equal(500.0, giacenza(cs, 2))
        utente.Dispose()
        form.Dispose()
    End Sub

    ''' <summary>Cerca on the load half of a transfer leaves the screen for a new transfer, which is then saved.</summary>
    <Fact>
    Public Sub Travaso_dopo_la_ricerca_del_rigo_di_carico_il_nuovo_travaso_si_salva()
        Dim cs = database()
        Dim utente = rispondi_ai_messaggi()
        anagrafiche(cs)
        acquisto(cs)
        Dim form As New qualera.view_sposta("S1", 1, 1, "Magazzino", "Olio extravergine sfuso", "", "", 1000, 1, "")
        esegui(form, "view_sposta_Load", form, EventArgs.Empty)
        form.txtora.Text = "10:00"
        Using DocumentiTests.scegli(Of qualera.view_lista_recipienti)(2)
            esegui(form, "Button1_Click", form.Button1, EventArgs.Empty)
        End Using
        form.txtqtascarico.Text = "100"
        esegui(form, "btnsalva_Click", form, EventArgs.Empty)
        ' The load half of the first transfer is the only row with carico 100, so its id is read
        ' with a plain query.
        Dim carico = CInt(TestDb.valore(cs, "SELECT id_magazzino FROM magazzino WHERE carico=100"))
        ' Cerca picks the load row: "Specificare il rigo di scarico".
        Using DocumentiTests.scegli(Of qualera.view_lista_movimenti_magazzino)(carico)
            ' The pick of that load row is held while Cerca opens the movement list.
            esegui(form, "btncerca_Click", form.btncerca, EventArgs.Empty)
        End Using
        form.txtora.Text = "11:00"
        Using DocumentiTests.scegli(Of qualera.view_lista_recipienti)(1)
            ' The unload container S1 is chosen again through its own button, then S2 as the load
            ' container.
            esegui(form, "btncercarecscar_Click", form.btncercarecscar, EventArgs.Empty)
        End Using
        Using DocumentiTests.scegli(Of qualera.view_lista_recipienti)(2)
            esegui(form, "Button1_Click", form.Button1, EventArgs.Empty)
        End Using
        form.txtqtascarico.Text = "100"
        esegui(form, "btnsalva_Click", form, EventArgs.Empty)

        ' Two transfers of 100 each: 1000 − 100 − 100 = 800 left in S1.
        Assert.Equal(800.0, giacenza(cs, 1))
        utente.Dispose()
        form.Dispose()
    End Sub

    ''' <summary>Allinea composizioni (by date): a transfer out of a container with no running stock leaves the
    ''' other containers' stock and mix as they were.</summary>
    <Fact>
    Public Sub Allinea_composizioni_lo_scarico_da_un_recipiente_senza_giacenza_non_tocca_gli_altri()
        Dim cs = database()
        Dim anno = Date.Today.Year
        ' id, causal, container, destination container, load, unload, hour: S1 loads 1000 and unloads 100, then
        ' 300 leave S2 (which holds nothing) for S1, then S1 unloads 200.
        Dim righe = New Integer()() {New Integer() {1, -36, 1, 0, 1000, 0, 8}, New Integer() {2, -9, 1, 0, 0, 100, 9},
            New Integer() {3, -12, 2, 1, 0, 300, 10}, New Integer() {4, -9, 1, 0, 0, 200, 11}}
        ' The rows go in with plain SQL, so their stock and mix columns are left at their defaults
        ' for allinea_composizioni_copia to fill.
        Using cn As New System.Data.OleDb.OleDbConnection(cs)
            cn.Open()
            For Each r In righe
                ' Warehouse and article are fixed at 1. The positional parameters follow the
                ' column list, so the order (id, year, causal, container, destination, load,
                ' unload, then the date) must not change.
                Dim cmd As New System.Data.OleDb.OleDbCommand("INSERT INTO magazzino (id_magazzino,anno,fk_nomeclatore,fk_recipiente,fk_recdest,carico,scarico,data_operazione,fk_magazzino,fk_articolo) VALUES (?,?,?,?,?,?,?,?,1,1)", cn)
                For Each v In {r(0), anno, r(1), r(2), r(3), r(4), r(5)}
                    cmd.Parameters.AddWithValue("?", v)
                Next
                ' The hour column becomes a time today: 8, 9, 10 and 11 o'clock.
                cmd.Parameters.AddWithValue("?", Date.Today.AddHours(r(6)))
                cmd.ExecuteNonQuery()
            Next
        End Using

        Dim form As New qualera.view_dettagli_recipienti
        ' The realignment runs through the containers' details form, with False passed as it
        ' stands.
        form.allinea_composizioni_copia(False)

        Using cn As New System.Data.OleDb.OleDbConnection(cs)
            cn.Open()
            Dim rd = New System.Data.OleDb.OleDbCommand("SELECT composizione_prima,composizione FROM magazzino WHERE id_magazzino=4", cn).ExecuteReader()
            Assert.True(rd.Read())
            ' Worked through S1: 1000 loaded, then 100 out, gives 900. The 300 sent from the empty
            ' S2 adds nothing, so row 4 opens at 900 and, after its 200 out, closes at 700. Each
            ' value is written as 1#<year>-<quantity>.
            Assert.Equal("1#" & anno & "-900", rd("composizione_prima").ToString())
            Assert.Equal("1#" & anno & "-700", rd("composizione").ToString())
            rd.Close()
        End Using
        form.Dispose()
    End Sub

    <Fact>
    Public Sub Declassamento_cambia_articolo_nello_stesso_recipiente()
        Dim cs = database()
        Dim utente = rispondi_ai_messaggi()
        anagrafiche(cs)
        acquisto(cs)
        Assert.True(New manager_tabella_articoli(cs).inserimento_record(New tabella_articoli With {.id_prodotto = 2,
            .codice = "OV", .descrizione = "Olio vergine sfuso", .fk_idiva = 1, .fkregistro = 1}))
        ' The declassing form is opened on S1 with the same arguments the transfer form gets.
        Dim form As New qualera.view_declassa("S1", 1, 1, "Magazzino", "Olio extravergine sfuso", "", "", 1000, 1, "")
        esegui(form, "view_declassa_Load", form, EventArgs.Empty)
        ' dettaglio_articolo_carico(2) picks article 2 for the load half. Both halves then get
        ' causal -15 before the counter is suggested.
        esegui(form, "dettaglio_articolo_carico", 2)
        Dim scarico = membro(form, "info_scarico")
        Dim carico = membro(form, "info_carico")
        scarico.fk_nomeclatore = -15
        carico.fk_nomeclatore = -15
        esegui(form, "suggerisci_contatore_generale")
        form.txtora.Text = "11:00"
        esegui(form, "btnsalva_Click", form, EventArgs.Empty)

        Dim r = New manager_tabella_recipienti(cs).dettagli_giacenza_al(Date.Today.AddHours(23), 1, False)
        ' After declassing, container 1 reports article 2 with the same 1000: the quantity leaves
        ' and re-enters the same tank under the new article.
        Assert.Equal(2, r.fk_articolo)
        Assert.Equal(1000.0, r.giacenza)
        utente.Dispose()
        form.Dispose()
    End Sub

    <Fact>
    Public Sub Perdita_olio_scarica_il_recipiente()
        Dim cs = database()
        Dim utente = rispondi_ai_messaggi()
        anagrafiche(cs)
        acquisto(cs)
        Dim form As New qualera.view_superi_e_cali_merce(-11, "Perdite cali olio")
        esegui(form, "view_superi_e_cali_merce_Load", form, EventArgs.Empty)
        Dim info = membro(form, "info_magazzino")
        ' The container is set on info_magazzino before dettaglio_articolo runs.
        info.fk_recipiente = 1
        esegui(form, "dettaglio_articolo", 1)
        form.txtora.Text = "12:00"
        form.txtqta.Text = "50"
        esegui(form, "btnsalva_Click", form, EventArgs.Empty)

        ' 1000 − 50 of losses = 950.
        Assert.Equal(950.0, giacenza(cs, 1))
        utente.Dispose()
        form.Dispose()
    End Sub

    ''' <summary>At the form's own size the product row of DATI DI SCARICO and DATI DI CARICO lies inside its table.</summary>
    <Fact>
    Public Sub Movimentazioni_mostra_la_riga_del_prodotto()
        database()
        Dim form As New qualera.view_dettagli_movimenti_magazzino
        ' The form is shown so its layout runs at its own size.
        form.Show()
        For Each casella As Control In {form.cmbartscarico, form.txtqtascarico, form.cmbartcarico, form.txtqtacarico}
            ' Each box must have a height and end inside its parent's client area. The failure
            ' text gives the box's name and bounds.
            Assert.True(casella.Height > 0 AndAlso casella.Bottom <= casella.Parent.ClientSize.Height, casella.Name & " " & casella.Bounds.ToString())
        Next
        form.Dispose()
    End Sub

    <Fact>
    Public Sub Movimentazione_generale_carica_il_recipiente()
        Dim cs = database()
        Dim utente = rispondi_ai_messaggi()
        anagrafiche(cs)
        Dim form As New qualera.view_dettagli_movimenti_magazzino
        esegui(form, "view_dettagli_movimenti_magazzino_Load", form, EventArgs.Empty)
        ' The state the nomenclature code (F1) and the product/container lookups leave.
        Dim nomeclatore = New manager_tabella_nomeclatore_magazzino(cs).dettagli_record(New tabella_nomeclatore_magazzino With {.id_nomeclatore = -36})
        ' The causal record is read and stored in the private info_nomeclatore field, where the
        ' code lookup would leave it.
        form.GetType().GetField("info_nomeclatore", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(form, nomeclatore)
        ' The counter is suggested for causal -36 before the load half is filled.
        esegui(form, "suggerisci_contatore_generale", -36)
        Dim carico = membro(form, "info_magazzino_carico")
        carico.fk_nomeclatore = -36
        carico.fk_magazzino = 1
        carico.fk_articolo = 1
        carico.fk_registro = 1
        carico.fk_recipiente = 1
        carico.fk_anagrafica = 1
        form.txtcercaanagrafica.Text = "OLEIFICIO ROSSI"
        form.txtnum.Text = "7"
        form.txtdatadocumento.Text = Date.Today.ToString("dd/MM/yyyy")
        form.txtdtop.Text = Date.Today.ToString("dd/MM/yyyy")
        form.txtorario.Text = "08:30"
        form.txtqtacarico.Text = "800"
        ' Button1 is this form's save.
        esegui(form, "Button1_Click", form, EventArgs.Empty)

        ' Id 1 is expected because nothing was saved before. The document number is stored as the
        ' text "7".
        Dim letto = New manager_tabella_movimenti_magazzino(cs).dettagli_record(New tabella_movimenti_magazzino With {.id_magazzino = 1, .anno = Date.Today.Year})
        Assert.True(letto IsNot Nothing, String.Join(" | ", Dialoghi.Messaggi))
        Assert.Equal(-36, letto.fk_nomeclatore)
        Assert.Equal(800.0, letto.carico)
        Assert.Equal("7", letto.numero_documento)
        ' 800 into the empty S1.
        Assert.Equal(800.0, giacenza(cs, 1))
        utente.Dispose()
        form.Dispose()
    End Sub

    ''' <summary>A transfer between containers (Travasa, SIAN code M1) draws the day's next SIAN number for its
    ''' unload half, and its load half carries the same number.</summary>
    <Fact>
    Public Sub Movimentazione_generale_travaso_numera_sian_le_due_meta()
        Dim cs = database()
        Dim utente = rispondi_ai_messaggi()
        anagrafiche(cs)
        acquisto(cs)
        Dim form As New qualera.view_dettagli_movimenti_magazzino
        esegui(form, "view_dettagli_movimenti_magazzino_Load", form, EventArgs.Empty)
        ' Causal -12 is stored the same way as -36 in the previous test.
        Dim nomeclatore = New manager_tabella_nomeclatore_magazzino(cs).dettagli_record(New tabella_nomeclatore_magazzino With {.id_nomeclatore = -12})
        form.GetType().GetField("info_nomeclatore", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(form, nomeclatore)
        esegui(form, "suggerisci_contatore_generale", -12)
        Dim scarico = membro(form, "info_magazzino_scarico")
        Dim carico = membro(form, "info_magazzino_carico")
        ' Both halves carry the same causal, warehouse, article and register; only the containers
        ' differ, 1 to 2.
        For Each meta In {scarico, carico}
            meta.fk_nomeclatore = -12
            meta.fk_magazzino = 1
            meta.fk_articolo = 1
            meta.fk_registro = 1
        Next
        scarico.fk_recipiente = 1
        carico.fk_recipiente = 2
        form.txtdtop.Text = Date.Today.ToString("dd/MM/yyyy")
        form.txtorario.Text = "10:00"
        form.txtqtascarico.Text = "100"
        esegui(form, "Button1_Click", form, EventArgs.Empty)

        Dim mng As New manager_tabella_movimenti_magazzino(cs)
        ' The purchase took id 1, so the unload half is expected at id 2. Its load half is reached
        ' through id_operazione_precedente.
        Dim letto_scarico = mng.dettagli_record(New tabella_movimenti_magazzino With {.id_magazzino = 2, .anno = Date.Today.Year})
        Assert.True(letto_scarico IsNot Nothing, String.Join(" | ", Dialoghi.Messaggi))
        Assert.Equal(100.0, letto_scarico.scarico)
        Dim letto_carico = mng.dettagli_record(New tabella_movimenti_magazzino With {.id_magazzino = letto_scarico.id_operazione_precedente, .anno = Date.Today.Year})
        Assert.Equal(100.0, letto_carico.carico)
        ' The day's purchase in the same warehouse holds SIAN number 1.
        Assert.Equal(2, letto_scarico.numero_operazioni_sian)
        Assert.Equal(2, letto_carico.numero_operazioni_sian)
        utente.Dispose()
        form.Dispose()
    End Sub

    ''' <summary>With an unloading container chosen, F1 on the unloading article takes bulk oil (its register requires
    ''' a container), whatever the loading side holds.</summary>
    <Fact>
    Public Sub Movimentazione_generale_articolo_di_scarico_con_il_recipiente_di_scarico()
        Dim cs = database()
        anagrafiche(cs)
        Dim form As New qualera.view_dettagli_movimenti_magazzino
        form.Show()
        ' The unload picture is made visible and container 1 is set: the state after an unload
        ' container has been chosen.
        form.picscarico.Visible = True
        membro(form, "info_magazzino_scarico").fk_recipiente = 1
        Dim utente As New Timer With {.Interval = 10}
        AddHandler utente.Tick,
            Sub()
                For Each f As Form In Application.OpenForms
                    ' The product list is closed with OK only once its grid has a current cell,
                    ' that is once it has rows and one is selected.
                    If TypeOf f Is qualera.view_lista_prodotti_sian AndAlso CType(f, qualera.view_lista_prodotti_sian).dtgrid.CurrentCell IsNot Nothing Then
                        f.DialogResult = DialogResult.OK
                        Exit For
                    End If
                Next
            End Sub
        utente.Start()
        ' The handler runs the product search and returns after the list closes.
        esegui(form, "cercaprodotto__sacricoF7")
        utente.Dispose()

        ' The unload side must now hold article 1, the bulk oil set up by anagrafiche.
        Assert.True(1 = membro(form, "info_magazzino_scarico").fk_articolo, String.Join(" | ", Dialoghi.Messaggi))
        form.Dispose()
    End Sub

    ''' <summary>Ultima op. reopens a saved movement with no certificate date whole: the empty date reaches the masked box as "".</summary>
    <Fact>
    Public Sub Ultima_operazione_riapre_il_movimento_senza_data_certificato()
        Dim cs = database()
        anagrafiche(cs)
        acquisto(cs)
        Dim form As New qualera.view_dettagli_movimenti_magazzino
        esegui(form, "view_dettagli_movimenti_magazzino_Load", form, EventArgs.Empty)
        ' Ultima op. brings back the purchase, the last movement saved.
        esegui(form, "btnultimaop_Click", form, EventArgs.Empty)
        Assert.Equal("1000", form.txtqtacarico.Text)
        ' The masked box keeps its slashes, so they are removed and the rest trimmed to check that
        ' nothing else is left.
        Assert.Equal("", form.txtdatacert.Text.Replace("/", "").Trim())
        ' The handler locks the movement type only once the loader has run to its end.
        Assert.False(form.cmbnomeclatore.Enabled)
        form.Dispose()
    End Sub

    <Fact>
    Public Sub Esportazione_sian_scrive_il_file_delle_operazioni_e_le_segna_esportate()
        Dim cs = database()
        anagrafiche(cs)
        acquisto(cs)
        ' A GUID in the folder name keeps each run's files apart.
        Dim cartella = IO.Path.Combine(IO.Path.GetTempPath(), "sian_" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(cartella)
        Using cn As New System.Data.OleDb.OleDbConnection(cs)
            cn.Open()
            ' Company 1 gets the SIAN folder and the VAT number that starts the file name.
            Dim cmd As New System.Data.OleDb.OleDbCommand("UPDATE azienda SET pathsian=@p, partita_iva=@v WHERE id_azienda=1", cn)
            cmd.Parameters.AddWithValue("@p", cartella)
            cmd.Parameters.AddWithValue("@v", "01234567890")
            cmd.ExecuteNonQuery()
            ' The register code the user gives the purchase operation (Tabelle ▸ Nomeclatore magazzino).
            Dim nom As New System.Data.OleDb.OleDbCommand("UPDATE nomeclatore_sian SET codsian=@c WHERE id_nomeclatore=-36", cn)
            nom.Parameters.AddWithValue("@c", "C2")
            nom.ExecuteNonQuery()
        End Using
        ' The user: Yes/OK to every message, "Crea file Sian" on the export window when it opens.
        Dim esportato As Boolean = False
        Dim utente As New Timer With {.Interval = 10}
        AddHandler utente.Tick,
            Sub()
                For Each f As Form In Application.OpenForms
                    ' Message boxes are answered only once the export has started; before that
                    ' they are left alone.
                    If f.GetType().Name = "MessageBoxForm" AndAlso esportato Then
                        f.DialogResult = DialogResult.Yes
                        Exit For
                    End If
                    ' The first time the export window is seen, the flag is set and Crea file Sian
                    ' is queued with BeginInvoke. It therefore runs from the message loop after
                    ' this tick returns, and the window is then closed.
                    If TypeOf f Is qualera.view_esporta_sian AndAlso Not esportato Then
                        esportato = True
                        Dim esporta = f
                        f.BeginInvoke(New MethodInvoker(
                            Sub()
                                esegui(esporta, "tlsesporta_Click", esporta, EventArgs.Empty)
                                esporta.Close()
                            End Sub))
                        Exit For
                    End If
                Next
            End Sub
        utente.Start()

        Dim lista As New qualera.view_lista_movimenti_magazzino
        ' The Load handler's name differs from the class name and is used as it stands.
        esegui(lista, "view_lista_magazzino_Load", lista, EventArgs.Empty)
        ' The purchase is the only movement listed.
        Assert.Equal(1, lista.dtgrid.RowCount)
        esegui(lista, "InviaToolStripMenuItem_Click", lista, EventArgs.Empty)

        Assert.True(esportato, String.Join(" | ", Dialoghi.Messaggi))
        ' The file is inside the company's SIAN folder.
        Dim file = IO.Path.Combine(cartella, "01234567890_" & Date.Today.ToString("yyyyMMdd") & "_00001_OPERREGI.txt")
        ' The expected name is the VAT number, today as yyyyMMdd, the progressive 00001 and
        ' OPERREGI.txt. The folder must hold that one file and nothing else.
        Assert.Equal({file}, IO.Directory.GetFiles(cartella))
        Dim campi = IO.File.ReadAllText(file).Split(";"c)
        ' Fields are split on ';'. Field 0 is the VAT number padded to 16, field 3 is today as
        ' ddMMyyyy, and field 48 is "I".
        Assert.Equal("01234567890".PadRight(16), campi(0))
        Assert.Equal(Date.Today.ToString("ddMMyyyy"), campi(3))
        Assert.Equal("I", campi(48))
        Dim letto = New manager_tabella_movimenti_magazzino(cs).dettagli_record(New tabella_movimenti_magazzino With {.id_magazzino = 1, .anno = Date.Today.Year})
        ' The exported movement is marked with esportasian.
        Assert.True(letto.esportasian)
        utente.Dispose()
        lista.Dispose()
    End Sub

    <Fact>
    Public Sub Fattura_danea_scarica_i_lotti_venduti()
        Dim cs = database()
        anagrafiche(cs)
        ' Lot 1, code L001, of article 1.
        Assert.True(New manager_tabella_lotti(cs).inserimento_record(New tabella_lotti With {.id_lotto_indice = 1, .codice_lotto = "L001",
            .fk_articolo = 1, .anno = Date.Today.Year, .data_creazione = Date.Today, .annata = "2025/2026"}))
        ' A Danea invoice: one row of 4 cartons of 6 bottles of lot L001.
        Dim xml = IO.Path.Combine(IO.Path.GetTempPath(), "danea_" & Guid.NewGuid().ToString("N") & ".xml")
        ' Number 15 with numbering /A is expected to become document "15/A" in the form.
        IO.File.WriteAllText(xml, "<?xml version=""1.0""?><EasyfattDocuments><Documents><Document>" &
            "<date>" & Date.Today.ToString("yyyy-MM-dd") & "</date><number>15</number><numbering>/A</numbering><CustomerName>OLEIFICIO ROSSI</CustomerName>" &
            "<Rows><Row><Description>Olio EVO cartone 6</Description><qty>4</qty><lot>L001 scad.2027</lot></Row></Rows>" &
            "</Document></Documents></EasyfattDocuments>")
        ' The path is typed into the file dialog that Button1 opens.
        Dim utente = rispondi_con_percorso(xml)
        Dim form As New qualera.view_scarica_fattura_danea
        esegui(form, "view_scarica_fattura_danea_Load", form, EventArgs.Empty)
        esegui(form, "Button1_Click", form, EventArgs.Empty)
        Assert.True(form.dtgrid.RowCount = 1, String.Join(" | ", Dialoghi.Messaggi))
        Assert.Equal("15/A", form.txtndoc.Text)
        ' Column 4 of the only row holds 4 cartons × 6 = 24.
        Assert.Equal(24.0, CDbl(form.dtgrid.Item(4, 0).Value))
        ' Ticked row, the sale causal (F1), the operation date; "Salva".
        form.dtgrid.Item(0, 0).Value = True
        ' Causal -9 is set on infoscar, as the F1 pick would leave it.
        membro(form, "infoscar").fk_nomeclatore = -9
        form.txtdtop.Text = Date.Today.ToString("dd/MM/yyyy")
        esegui(form, "btnsalva_Click", form, EventArgs.Empty)

        Dim letto = New manager_tabella_movimenti_magazzino(cs).dettagli_record(New tabella_movimenti_magazzino With {.id_magazzino = 1, .anno = Date.Today.Year})
        Assert.True(letto IsNot Nothing, String.Join(" | ", Dialoghi.Messaggi))
        Assert.Equal(24.0, letto.scarico)
        ' The row's lot text is expected to resolve to lot 1, and the customer name to subject 1.
        Assert.Equal(1, letto.fk_lotto_confezionato)
        Assert.Equal(1, letto.fk_anagrafica)
        Assert.Equal("15/A", letto.numero_documento)
        utente.Dispose()
        form.Dispose()
    End Sub

    ''' <summary>Numerazione operazioni from 100: the two milling rows (-8) share a number, and a third row that is not
    ''' the pomace load (-16) is numbered on its own; with the pomace load the three share one.</summary>
    <Fact>
    Public Sub Registro_movimenti_numera_le_operazioni_dopo_una_molitura_senza_sansa()
        database()
        Dim lista As New qualera.view_lista_movimenti_magazzino
        esegui(lista, "view_lista_magazzino_Load", lista, EventArgs.Empty)
        ' Eight rows are added straight to the grid, with column 27 set to 0 and column 37 to each
        ' causal. No movement is saved.
        For Each nomeclatore In {-8, -8, -17, -9, -8, -8, -16, -9}
            Dim riga = lista.dtgrid.Rows.Add()
            lista.dtgrid.Item(27, riga).Value = 0
            lista.dtgrid.Item(37, riga).Value = nomeclatore
        Next
        Dim utente As New Timer With {.Interval = 10}
        AddHandler utente.Tick,
            Sub()
                For Each f As Form In Application.OpenForms
                    ' The input box: the starting number typed, then OK.
                    If f.GetType() Is GetType(Form) AndAlso f.AcceptButton IsNot Nothing Then
                        ' The input box is a plain Form, matched by its exact type, with an
                        ' AcceptButton. The starting number goes into its first TextBox and OK is
                        ' clicked.
                        f.Controls.OfType(Of TextBox)().First().Text = "100"
                        f.AcceptButton.PerformClick()
                        Exit For
                    End If
                Next
            End Sub
        utente.Start()
        esegui(lista, "NumerazioneOperazioniToolStripMenuItem_Click", lista, EventArgs.Empty)
        utente.Dispose()

        ' Worked: the two -8 rows share 101, -17 takes 102 and -9 takes 103. The next -8, -8 and
        ' the pomace load -16 share 104, and the last -9 takes 105.
        Assert.Equal({"101", "101", "102", "103", "104", "104", "104", "105"}, lista.dtgrid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(2).Value)).ToArray())
        lista.Dispose()
    End Sub

    <Fact>
    Public Sub Registro_movimenti_esporta_la_lista_in_pdf()
        Dim cs = database()
        Dim utente = rispondi_ai_messaggi()
        anagrafiche(cs)
        acquisto(cs)
        ' The export writes to a fixed name under the program's folder, so any old file is deleted
        ' first.
        Dim pdf = Application.StartupPath & "/lista_movimenti.pdf"
        If IO.File.Exists(pdf) Then IO.File.Delete(pdf)
        Dim lista As New qualera.view_lista_movimenti_magazzino
        esegui(lista, "view_lista_magazzino_Load", lista, EventArgs.Empty)
        Assert.Equal(1, lista.dtgrid.RowCount)
        esegui(lista, "PdfToolStripMenuItem_Click", lista, EventArgs.Empty)

        Assert.True(IO.File.Exists(pdf), String.Join(" | ", Dialoghi.Messaggi))
        ' Under Mono the export's FileStream (FileShare.None) stays open until collected.
        GC.Collect() : GC.WaitForPendingFinalizers()
        ' The PDF is parsed from a byte copy, not from the file itself.
        Dim lettore As New iTextSharp.text.pdf.PdfReader(IO.File.ReadAllBytes(pdf))
        ' ISO-8859-1 maps each byte of page 1's content stream to one character, so text operators
        ' such as (S1)Tj can be searched as strings.
        Dim testo = Text.Encoding.GetEncoding("ISO-8859-1").GetString(lettore.GetPageContent(1))
        lettore.Close()
        ' Cells wrap word by word: one text run per word.
        Assert.Contains("(Codice: IT001)Tj", testo)
        Assert.Contains("(OLEIFICIO)Tj", testo)
        Assert.Contains("(extravergine)Tj", testo)
        Assert.Contains("(S1)Tj", testo)
        ' 1000 in and nothing out, shown with a dot as the thousands separator.
        Assert.Contains("Tot.Carico: 1.000 - Tot.Scarico: 0 = 1.000", testo)
        utente.Dispose()
        lista.Dispose()
    End Sub

    ''' <summary>Filtra ▸ the button beside Dal/Al of a new movement list, while a timer clicks <paramref name="link"/> on the period picker it opens.</summary>
    Private Shared Function periodo_scelto(link As String) As qualera.view_lista_movimenti_magazzino
        ' The list is created but not shown. Button9 opens the period picker, and its handler
        ' returns after the picker closes.
        Dim lista As New qualera.view_lista_movimenti_magazzino
        Dim utente As New Timer With {.Interval = 10}
        Dim periodo As qualera.view_periodo = Nothing
        AddHandler utente.Tick,
            Sub()
                ' periodo keeps the picker found so it can be disposed after the call. If no
                ' picker ever opened, it stays Nothing.
                periodo = Application.OpenForms.OfType(Of qualera.view_periodo)().FirstOrDefault()
                If periodo Is Nothing Then Exit Sub
                utente.Stop()
                ' The link handler is fired with empty link arguments, as a click on that link.
                esegui(periodo, link & "_LinkClicked", periodo, New LinkLabelLinkClickedEventArgs(Nothing))
            End Sub
        utente.Start()
        esegui(lista, "Button9_Click", lista, EventArgs.Empty)
        utente.Dispose()
        ' The picker's window, kept until the next idle, goes now: no later test's message loop destroys it.
        periodo.Dispose()
        Return lista
    End Function

    <Fact>
    Public Sub Lista_movimenti_il_periodo_mese_precedente_va_in_dal_al()
        ' The first day of last month. The expected end is the day before the first of this month.
        Dim inizio = New Date(Date.Today.Year, Date.Today.Month, 1).AddMonths(-1)
        Dim lista = periodo_scelto("lnkmeseprecedente")
        Assert.Equal(inizio, lista.txtdal.Value.Date)
        Assert.Equal(inizio.AddMonths(1).AddDays(-1), lista.txtal.Value.Date)
        lista.Dispose()
    End Sub

    <Fact>
    Public Sub Lista_movimenti_il_periodo_ieri_va_in_dal_al()
        Dim lista = periodo_scelto("LinkLabel2")
        Assert.Equal(Date.Today.AddDays(-1), lista.txtdal.Value.Date)
        Assert.Equal(Date.Today.AddDays(-1), lista.txtal.Value.Date)
        lista.Dispose()
    End Sub

    <Fact>
    Public Sub Lista_movimenti_il_periodo_30_giorni_va_dal_primo_gennaio_a_30_giorni_fa()
        ' The end is 30 days back, and the start is 1 January of that end's year. In early January
        ' that is last year.
        Dim fine = Date.Today.AddDays(-30)
        Dim lista = periodo_scelto("LinkLabel5")
        Assert.Equal(New Date(fine.Year, 1, 1), lista.txtdal.Value.Date)
        Assert.Equal(fine, lista.txtal.Value.Date)
        lista.Dispose()
    End Sub

    <Fact>
    Public Sub Lista_movimenti_il_periodo_settimana_in_corso_va_da_lunedi_a_oggi()
        Dim lista = periodo_scelto("lnksettimanaincorso")
        ' Days back to Monday: DayOfWeek counts from Sunday = 0. So (0 + 6) Mod 7 = 6 on a Sunday,
        ' (1 + 6) Mod 7 = 0 on a Monday and (3 + 6) Mod 7 = 2 on a Wednesday.
        Assert.Equal(Date.Today.AddDays(-((CInt(Date.Today.DayOfWeek) + 6) Mod 7)), lista.txtdal.Value.Date)
        Assert.Equal(Date.Today, lista.txtal.Value.Date)
        lista.Dispose()
    End Sub

    <Fact>
    Public Sub Genera_documento_dal_movimento_crea_fattura_e_la_collega()
        Dim cs = database()
        Dim utente = rispondi_ai_messaggi()
        anagrafiche(cs)
        Dim mng As New manager_tabella_movimenti_magazzino(cs)
        ' 1000 at 4.5 each, worth 4500 net.
        Dim mov As New tabella_movimenti_magazzino With {.fk_nomeclatore = -36, .fk_magazzino = 1, .fk_articolo = 1, .fk_anagrafica = 1,
            .fk_recipiente = 1, .anno = Date.Today.Year, .data_operazione = Date.Today, .carico = 1000, .prezzo_netto = 4.5}
        mov.id_magazzino = mng.contatore_record(Date.Today.Year)
        Assert.True(mng.inserimento_record(Nothing, mov))
        Dim lista As New qualera.view_lista_movimenti_magazzino
        esegui(lista, "view_lista_magazzino_Load", lista, EventArgs.Empty)
        Assert.Equal(1, lista.dtgrid.RowCount)
        ' Ticked movement, "Documenti" panel with the purchase invoice type, "Genera".
        lista.dtgrid.Item(1, 0).Value = True
        ' Column 1 is the tick box, the document type box gets 1, and Button7 is Genera.
        lista.TextBox1.Text = "1"
        esegui(lista, "Button7_Click", lista, EventArgs.Empty)

        Using cn As New System.Data.OleDb.OleDbConnection(cs)
            cn.Open()
            ' Exactly one document header is expected, of type 1, for subject 1, with 4500 taxable
            ' to two decimals.
            Dim rd = New System.Data.OleDb.OleDbCommand("SELECT fk_tipodocumento,fk_anagrafica,totale_imponibile FROM testata_documenti", cn).ExecuteReader()
            Assert.True(rd.Read(), String.Join(" | ", Dialoghi.Messaggi))
            Assert.Equal(1, CInt(rd("fk_tipodocumento")))
            Assert.Equal(1, CInt(rd("fk_anagrafica")))
            Assert.Equal(4500.0, CDbl(rd("totale_imponibile")), 2)
            Assert.False(rd.Read())
        End Using
        Dim letto = mng.dettagli_record(New tabella_movimenti_magazzino With {.id_magazzino = mov.id_magazzino, .anno = mov.anno})
        ' The movement is expected to point at the new header.
        Assert.True(letto.fk_testata_documento > 0)
        utente.Dispose()
        lista.Dispose()
    End Sub

    <Fact>
    Public Sub Esporta_movimenti_in_xml_scrive_le_righe_spuntate()
        Dim cs = database()
        anagrafiche(cs)
        acquisto(cs)
        Dim cartella = IO.Path.Combine(IO.Path.GetTempPath(), "xml_" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(cartella)
        Dim utente = rispondi_con_percorso(cartella)
        Dim lista As New qualera.view_lista_movimenti_magazzino
        esegui(lista, "view_lista_magazzino_Load", lista, EventArgs.Empty)
        ' Only the single movement is ticked.
        lista.dtgrid.Item(1, 0).Value = True
        esegui(lista, "EsportaInXmlToolStripMenuItem_Click", lista, EventArgs.Empty)

        ' The export writes Movimenti_magazzino.xml in the chosen folder.
        Dim file = cartella & "/Movimenti_magazzino.xml"
        Assert.True(IO.File.Exists(file), String.Join(" | ", Dialoghi.Messaggi))
        Dim ds As New DataSet
        ds.ReadXml(file)
        ' One row in the magazzino table, with the purchase's id, causal and quantity.
        Assert.Equal(1, ds.Tables("magazzino").Rows.Count)
        Assert.Equal("1", ds.Tables("magazzino").Rows(0)("id_magazzino").ToString)
        Assert.Equal(-36, CInt(ds.Tables("magazzino").Rows(0)("fk_nomeclatore")))
        Assert.Equal(1000.0, CDbl(ds.Tables("magazzino").Rows(0)("carico")))
        utente.Dispose()
        lista.Dispose()
    End Sub

    <Fact>
    Public Sub Importa_movimenti_xml_come_nuovi_aggiunge_le_righe_esportate()
        Dim cs = database()
        anagrafiche(cs)
        acquisto(cs)
        ' Two purchases are saved, then every movement gets price 4.5 by plain SQL.
        acquisto(cs)
        TestDb.sql(cs, "UPDATE magazzino SET prezzo_netto=4.5")
        Dim cartella = IO.Path.Combine(IO.Path.GetTempPath(), "xml_" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(cartella)
        Dim utente = rispondi_con_percorso(cartella)
        Dim lista As New qualera.view_lista_movimenti_magazzino
        esegui(lista, "view_lista_magazzino_Load", lista, EventArgs.Empty)
        ' Both movements are ticked, so the file holds two rows.
        lista.dtgrid.Item(1, 0).Value = True
        lista.dtgrid.Item(1, 1).Value = True
        esegui(lista, "EsportaInXmlToolStripMenuItem_Click", lista, EventArgs.Empty)
        ' A second file in the folder, a copy of the exported one.
        IO.File.Copy(cartella & "/Movimenti_magazzino.xml", cartella & "/Movimenti_magazzino_2.xml")

        ' "Importa in formato xml dati", "Come nuovi", from the folder of the exported files.
        esegui(lista, "ComeNuovioToolStripMenuItem_Click", lista, EventArgs.Empty)
        ' Then a new movement, numbered by the counter.
        acquisto(cs)

        ' The two purchases, their four copies and the new movement, each with an id of its own.
        Dim id As New List(Of Integer)
        Using cn As New OleDb.OleDbConnection(cs)
            cn.Open()
            ' Selects the rows that have the purchase's load, container and causal.
            Using dr = New OleDb.OleDbCommand("SELECT id_magazzino FROM magazzino WHERE carico=1000 AND fk_recipiente=1 AND fk_nomeclatore=-36", cn).ExecuteReader()
                Do While dr.Read()
                    id.Add(CInt(dr(0)))
                Loop
            End Using
        End Using
        ' Worked: 2 purchases, plus 2 files × 2 rows = 4 copies, plus the new movement = 7.
        Assert.True(id.Count = 7, String.Join(" | ", Dialoghi.Messaggi))
        ' All seven ids are positive and distinct: the copies do not reuse the originals' ids, and
        ' the counter does not reuse theirs.
        Assert.Equal(7, id.Where(Function(n) n > 0).Distinct().Count())
        ' The copies keep the price of 4.5 the file writes as "4.5".
        Assert.Equal(4.5, CDbl(TestDb.valore(cs, "SELECT MAX(prezzo_netto) FROM magazzino")))
        utente.Dispose()
        lista.Dispose()
    End Sub

    <Fact>
    Public Sub Importa_movimenti_xml_legge_i_decimali_col_punto()
        ' "Importa in formato xml dati" and its "Come copia", each from the folder of the file.
        For Each voce In {"ImportaDaXmlToolStripMenuItem_Click", "ComeCopiaToolStripMenuItem_Click"}
            ' A new copy per menu item, so each import checks id 7 on its own database.
            Dim cs = database()
            Dim cartella = IO.Path.Combine(IO.Path.GetTempPath(), "xml_" & Guid.NewGuid().ToString("N"))
            IO.Directory.CreateDirectory(cartella)
            ' A movement written as the export writes it, with the decimals after a point.
            IO.File.WriteAllText(cartella & "/Movimenti_magazzino.xml", "<dtsetmagazzino><magazzino><id_magazzino>7</id_magazzino><anno>" &
                Date.Today.Year & "</anno><carico>12.5</carico><pdne>2.5</pdne></magazzino></dtsetmagazzino>")
            Dim utente = rispondi_con_percorso(cartella)
            Dim lista As New qualera.view_lista_movimenti_magazzino

            ' Neither the list's Load nor Show runs before the import handler.
            esegui(lista, voce, lista, EventArgs.Empty)

            ' 12.5 and 2.5, written with a point, are expected back unchanged.
            Assert.Equal(12.5, CDbl(TestDb.valore(cs, "SELECT carico FROM magazzino WHERE id_magazzino=7")))
            Assert.Equal(2.5, CDbl(TestDb.valore(cs, "SELECT pdne FROM magazzino WHERE id_magazzino=7")))
            utente.Dispose()
            lista.Dispose()
        Next
    End Sub

    <Fact>
    Public Sub Importa_movimenti_xml_dopo_una_scelta_annullata_salva_le_righe()
        Dim cs = database()
        Dim cartella = IO.Path.Combine(IO.Path.GetTempPath(), "xml_" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(cartella)
        IO.File.WriteAllText(cartella & "/Movimenti_magazzino.xml", "<dtsetmagazzino><magazzino><id_magazzino>7</id_magazzino><anno>" &
            Date.Today.Year & "</anno></magazzino></dtsetmagazzino>")
        Dim lista As New qualera.view_lista_movimenti_magazzino
        ' "Importa in formato xml dati": Yes, then Annulla in the folder dialog.
        Dim annulla As New Timer With {.Interval = 10}
        AddHandler annulla.Tick,
            Sub()
                For Each f As Form In Application.OpenForms
                    ' Both cases test the type name and answer one window per tick: Yes to the
                    ' question, Cancel to the folder dialog.
                    If f.GetType().Name = "MessageBoxForm" Then f.DialogResult = DialogResult.Yes : Exit For
                    If f.GetType().Name = "DialogForm" Then f.DialogResult = DialogResult.Cancel : Exit For
                Next
            End Sub
        annulla.Start()
        esegui(lista, "ImportaDaXmlToolStripMenuItem_Click", lista, EventArgs.Empty)
        annulla.Dispose()
        ' Then again, choosing the folder.
        Dim utente = rispondi_con_percorso(cartella)
        esegui(lista, "ImportaDaXmlToolStripMenuItem_Click", lista, EventArgs.Empty)

        ' The row is committed in the database file, as another program (or the next start) reads it.
        Using cn As New Mono.Data.Sqlite.SqliteConnection(cs.Split(";"c)(1) & ";Journal Mode=WAL")
            cn.Open()
            ' COUNT(*) is compared with 1L, the Long the scalar comes back as.
            Assert.Equal(1L, New Mono.Data.Sqlite.SqliteCommand("SELECT COUNT(*) FROM magazzino WHERE id_magazzino=7", cn).ExecuteScalar())
        End Using
        utente.Dispose()
        lista.Dispose()
    End Sub

    ''' <summary>Saves movement <paramref name="id"/> of <paramref name="anno"/>, dated today, in container S1.</summary>
    Private Shared Sub movimento(cs As String, id As Integer, anno As Integer, nomeclatore As Integer, carico As Double, scarico As Double, prezzo As Double)
        ' The caller gives the id and year. Subject, warehouse, article and container are all 1,
        ' and the date is today at midnight.
        Dim mov As New tabella_movimenti_magazzino With {.id_magazzino = id, .fk_nomeclatore = nomeclatore, .fk_magazzino = 1, .fk_articolo = 1, .fk_anagrafica = 1,
            .fk_recipiente = 1, .anno = anno, .data_operazione = Date.Today, .carico = carico, .scarico = scarico, .prezzo_netto = prezzo}
        Assert.True(New manager_tabella_movimenti_magazzino(cs).inserimento_record(Nothing, mov))
    End Sub

    <Fact>
    Public Sub Lista_movimenti_il_prezzo_medio_toglie_il_valore_scaricato()
        Dim cs = database()
        anagrafiche(cs)
        ' 100 in at 5 and 50 out at 6: the 50 left are worth 500 - 300 = 200, 4 each.
        movimento(cs, 1, Date.Today.Year, -36, 100, 0, 5)
        movimento(cs, 2, Date.Today.Year, -9, 0, 50, 6)
        Dim lista As New qualera.view_lista_movimenti_magazzino
        esegui(lista, "view_lista_magazzino_Load", lista, EventArgs.Empty)
        Assert.Equal(2, lista.dtgrid.RowCount)
        ' The average price and total, shown with comma decimals.
        Assert.Contains("Pz.Medio: 4,00 - Totale €.: 200,00", lista.Label10.Text)
        lista.Dispose()
    End Sub

    ''' <summary>A packaging-only movement (no article) in the period does not empty the list of the oil movements.</summary>
    <Fact>
    Public Sub Lista_movimenti_un_movimento_di_soli_imballi_non_svuota_la_lista()
        Dim cs = database()
        anagrafiche(cs)
        movimento(cs, 1, Date.Today.Year, -36, 100, 0, 5)
        ' A packaging movement with no article or container: packaging 1, with 10 cartons in.
        Assert.True(New manager_tabella_movimenti_magazzino(cs).inserimento_record(Nothing, New tabella_movimenti_magazzino With {.id_magazzino = 2,
            .fk_magazzino = 1, .fk_anagrafica = 1, .fkimballo = 1, .colli_carico = 10, .anno = Date.Today.Year, .data_operazione = Date.Today}))
        Dim lista As New qualera.view_lista_movimenti_magazzino
        esegui(lista, "view_lista_magazzino_Load", lista, EventArgs.Empty)
        ' Only the oil movement is listed.
        Assert.True(lista.dtgrid.RowCount = 1, String.Join(" | ", Dialoghi.Messaggi))
        lista.Dispose()
    End Sub

    ''' <summary>Doc. N. from 5 to 10 lists the movement of document 7 and not that of document 12.</summary>
    <Fact>
    Public Sub Lista_movimenti_cerca_i_documenti_da_5_a_10()
        Dim cs = database()
        anagrafiche(cs)
        For Each documento In {7, 12}
            ' Each movement's id equals its document number, which is saved as text.
            Assert.True(New manager_tabella_movimenti_magazzino(cs).inserimento_record(Nothing, New tabella_movimenti_magazzino With {.id_magazzino = documento,
                .fk_nomeclatore = -36, .fk_magazzino = 1, .fk_articolo = 1, .fk_anagrafica = 1, .fk_recipiente = 1, .anno = Date.Today.Year,
                .data_operazione = Date.Today, .carico = 100, .numero_documento = CStr(documento)}))
        Next
        Dim lista As New qualera.view_lista_movimenti_magazzino
        esegui(lista, "view_lista_magazzino_Load", lista, EventArgs.Empty)
        lista.txtndc.Text = "5"
        lista.txtandc.Text = "10"
        ' filtra_movimenti runs the filter directly after the range is typed.
        esegui(lista, "filtra_movimenti")
        Assert.True(lista.dtgrid.RowCount = 1, String.Join(" | ", Dialoghi.Messaggi))
        ' Column 8 holds the document number, expected as the Double 7.
        Assert.Equal(7.0, lista.dtgrid.Item(8, 0).Value)
        lista.Dispose()
    End Sub

    ''' <summary>With the stock of container S1 shown, a movement with no quantity keeps the stock for the rows after it.</summary>
    <Fact>
    Public Sub Lista_movimenti_la_giacenza_passa_oltre_un_movimento_senza_quantita()
        Dim cs = database()
        anagrafiche(cs)
        ' 100 in, then a movement with no quantity, then 30 out: the running stock reads 100, 100
        ' and 70.
        movimento(cs, 1, Date.Today.Year, -36, 100, 0, 0)
        movimento(cs, 2, Date.Today.Year, -36, 0, 0, 0)
        movimento(cs, 3, Date.Today.Year, -9, 0, 30, 0)
        ' Movements without a packaged lot or a vintage (the columns left empty).
        TestDb.sql(cs, "UPDATE magazzino SET fk_lotto_confezionato=NULL,annata=NULL")
        Dim lista As New qualera.view_lista_movimenti_magazzino
        esegui(lista, "view_lista_magazzino_Load", lista, EventArgs.Empty)
        ' The traced view is ticked and the search filter is limited to container 1.
        lista.chktrac.Checked = True
        membro(lista, "infmagacerca").fk_recipiente = 1
        esegui(lista, "filtra_movimenti")
        Assert.True(lista.dtgrid.RowCount = 3, String.Join(" | ", Dialoghi.Messaggi))
        ' Column 21 holds each row's running stock.
        Assert.Equal({100.0, 100.0, 70.0}, Enumerable.Range(0, 3).Select(Function(i) CDbl(lista.dtgrid.Item(21, i).Value)))
        lista.Dispose()

        ' The container check runs through the same rows (no packaged lot, no vintage) without an error.
        Dim visti = Dialoghi.Messaggi.Count
        Call New manager_tabella_movimenti_magazzino(cs).aggiorna_errori_recipienti(Date.Today, Date.Today, 1)
        Assert.Equal(visti, Dialoghi.Messaggi.Count)
        ' The container check cannot run on a database from before the packaging table, and says so.
        TestDb.sql(cs, "DROP TABLE imballi")
        Call New manager_tabella_movimenti_magazzino(cs).aggiorna_errori_recipienti(Date.Today, Date.Today, 1)
        ' With the imballi table dropped, a message naming it is expected.
        Assert.Contains(Dialoghi.Messaggi, Function(m) m.Contains("imballi"))
    End Sub

    ''' <summary>A milled olive load shows its milling's yield in percent: 160 of oil from 1000 of olives is 16,00%.</summary>
    <Fact>
    Public Sub Lista_movimenti_la_resa_della_molitura_in_percentuale()
        Dim cs = database()
        anagrafiche(cs)
        ' Movement 1 loads 1000 of olives under causal -4.
        movimento(cs, 1, Date.Today.Year, -4, 1000, 0, 0)
        ' The milling update names movement 1 by id and year, with 160 of oil; the first four
        ' arguments are Nothing.
        Assert.True(New manager_tabella_movimenti_magazzino(cs).inserimento_molitura(Nothing, Nothing, Nothing, Nothing, New List(Of tabella_movimenti_magazzino) From {
            New tabella_movimenti_magazzino With {.id_magazzino = 1, .anno = Date.Today.Year, .molite = True, .qta_olio = 160, .riferimento_codice_molitura = 1, .data_molitura = Date.Today}}))
        Dim lista As New qualera.view_lista_movimenti_magazzino
        esegui(lista, "view_lista_magazzino_Load", lista, EventArgs.Empty)
        Assert.True(lista.dtgrid.RowCount = 1, String.Join(" | ", Dialoghi.Messaggi))
        ' 160 / 1000 = 0.16, shown as 16,00% beside the oil quantity in column 5.
        Assert.Contains("Qtà Olio: 160 - 16,00%", CStr(lista.dtgrid.Item(5, 0).Value))
        lista.Dispose()
    End Sub

    <Fact>
    Public Sub Esporta_movimenti_in_xml_non_scrive_le_righe_non_spuntate()
        Dim cs = database()
        anagrafiche(cs)
        ' Movements 1 and 2 of this year, movement 1 of last year; 2 of this year and 1 of last year ticked.
        movimento(cs, 1, Date.Today.Year, -36, 1000, 0, 0)
        movimento(cs, 2, Date.Today.Year, -36, 500, 0, 0)
        movimento(cs, 1, Date.Today.Year - 1, -36, 300, 0, 0)
        Dim cartella = IO.Path.Combine(IO.Path.GetTempPath(), "xml_" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(cartella)
        Dim utente = rispondi_con_percorso(cartella)
        Dim lista As New qualera.view_lista_movimenti_magazzino
        esegui(lista, "view_lista_magazzino_Load", lista, EventArgs.Empty)
        Assert.Equal(3, lista.dtgrid.RowCount)
        For i = 0 To lista.dtgrid.RowCount - 1
            ' Column 0 is the id and column 23 the year. The Xor ticks id 2 of this year (True Xor
            ' False) and id 1 of last year (False Xor True), but not id 1 of this year (False Xor
            ' False).
            lista.dtgrid.Item(1, i).Value = (CInt(lista.dtgrid.Item(0, i).Value) = 2) Xor (CInt(lista.dtgrid.Item(23, i).Value) = Date.Today.Year - 1)
        Next
        esegui(lista, "EsportaInXmlToolStripMenuItem_Click", lista, EventArgs.Empty)

        Dim file = cartella & "/Movimenti_magazzino.xml"
        Assert.True(IO.File.Exists(file), String.Join(" | ", Dialoghi.Messaggi))
        Dim ds As New DataSet
        ds.ReadXml(file)
        Dim esportati = ds.Tables("magazzino").Rows.Cast(Of DataRow)().Select(Function(r) r("id_magazzino").ToString & "/" & r("anno").ToString).OrderBy(Function(x) x)
        ' The sorted id/year pairs must be exactly the two ticked ones.
        Assert.Equal({"1/" & (Date.Today.Year - 1), "2/" & Date.Today.Year}, esportati)
        utente.Dispose()
        lista.Dispose()
    End Sub

    <Fact>
    Public Sub Elenco_file_sian_elimina_il_file_e_la_registrazione()
        Dim cs = database()
        Dim utente = rispondi_ai_messaggi()
        Dim cartella = IO.Path.Combine(IO.Path.GetTempPath(), "sian_" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(cartella)
        Using cn As New System.Data.OleDb.OleDbConnection(cs)
            cn.Open()
            Dim cmd As New System.Data.OleDb.OleDbCommand("UPDATE azienda SET pathsian=@p WHERE id_azienda=1", cn)
            cmd.Parameters.AddWithValue("@p", cartella)
            cmd.ExecuteNonQuery()
        End Using
        ' A file sent to the register, as the SIAN export records it.
        Dim nome = "01234567890_" & Date.Today.ToString("yyyyMMdd") & "_00001_OPERREGI.txt"
        Dim file = IO.Path.Combine(cartella, nome)
        IO.File.WriteAllText(file, "x")
        Dim mng As New manager_tabella_invio_sian(cs)
        ' The sending record names the file by name only; the folder comes from the company.
        Assert.True(mng.inserimento_record(New tabella_invio_sian With {.progressivo = 1, .data = Date.Today, .nome_file = nome, .tipo = ""}))
        Dim form As New qualera.view_elenco_invi_sian
        esegui(form, "view_elenco_invi_sian_Load", form, EventArgs.Empty)
        Assert.Equal(nome, form.dtgrid.Item(2, 0).Value.ToString)
        ' The current cell sits on the file name before ToolStripButton1 deletes it.
        form.dtgrid.CurrentCell = form.dtgrid.Item(2, 0)
        esegui(form, "ToolStripButton1_Click", form, EventArgs.Empty)

        Dim resto = mng.elenco_record("", "", "")
        ' Both the register row and the file must be gone. Nothing or an empty list are both
        ' accepted.
        Assert.True(resto Is Nothing OrElse resto.Count = 0, String.Join(" | ", Dialoghi.Messaggi))
        Assert.False(IO.File.Exists(file))
        utente.Dispose()
        form.Dispose()
    End Sub

    <Fact>
    Public Sub Elenco_file_sian_un_file_illeggibile_non_svuota_le_date_dei_seguenti()
        Dim cs = database()
        Dim utente = rispondi_ai_messaggi()
        Dim cartella = IO.Path.Combine(IO.Path.GetTempPath(), "sian_" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(cartella)
        Using cn As New System.Data.OleDb.OleDbConnection(cs)
            cn.Open()
            Dim cmd As New System.Data.OleDb.OleDbCommand("UPDATE azienda SET pathsian=@p WHERE id_azienda=1", cn)
            cmd.Parameters.AddWithValue("@p", cartella)
            cmd.ExecuteNonQuery()
        End Using
        ' Today's file (listed first) cannot be read; yesterday's is a register line as the export writes it.
        Dim mng As New manager_tabella_invio_sian(cs)
        ' Today's file holds only "x".
        IO.File.WriteAllText(IO.Path.Combine(cartella, "oggi.txt"), "x")
        Assert.True(mng.inserimento_record(New tabella_invio_sian With {.progressivo = 1, .data = Date.Today, .nome_file = "oggi.txt", .tipo = ""}))
        ' campi(49) gives 50 empty fields, joined by ';' like an export line. Only field 3, a
        ' ddMMyyyy date, and field 48, the "I" type, are filled.
        Dim campi(49) As String
        campi(3) = "01122025"
        campi(48) = "I"
        IO.File.WriteAllText(IO.Path.Combine(cartella, "ieri.txt"), String.Join(";", campi))
        Assert.True(mng.inserimento_record(New tabella_invio_sian With {.progressivo = 1, .data = Date.Today.AddDays(-1), .nome_file = "ieri.txt", .tipo = ""}))
        Dim form As New qualera.view_elenco_invi_sian
        esegui(form, "view_elenco_invi_sian_Load", form, EventArgs.Empty)
        ' Yesterday's file is row 1, after today's.
        Assert.Equal("ieri.txt", form.dtgrid.Item(2, 1).Value.ToString)
        ' The date is expected with slashes, and field 48's "I" as INSERIMENTO. & "" turns a
        ' Nothing cell into "", so a blank cell fails the compare instead of throwing.
        Assert.Equal("01/12/2025", form.dtgrid.Item(5, 1).Value & "")
        Assert.Equal("INSERIMENTO", form.dtgrid.Item(7, 1).Value & "")
        utente.Dispose()
        form.Dispose()
    End Sub

    <Fact>
    Public Sub Lavorazione_con_resa_scarica_il_grezzo_e_carica_prodotto_e_residuo()
        Dim cs = database()
        Dim utente = rispondi_ai_messaggi()
        anagrafiche(cs)
        Dim articoli As New manager_tabella_articoli(cs)
        ' Olives are article 3 and pomace article 4; the oil is article 1.
        Assert.True(articoli.inserimento_record(New tabella_articoli With {.id_prodotto = 3, .codice = "OLIVE", .descrizione = "Olive", .fk_idiva = 1}))
        Assert.True(articoli.inserimento_record(New tabella_articoli With {.id_prodotto = 4, .codice = "SANSA", .descrizione = "Sansa", .fk_idiva = 1}))
        ' The job: olives in, 20% oil and the rest pomace (the article lookups leave their ids).
        Dim dettagli As New qualera.view_dettagli_tabella_lavorazioni
        esegui(dettagli, "view_dettagli_tabella_lavorazioni_Load", dettagli, EventArgs.Empty)
        Dim info = membro(dettagli, "info")
        ' The raw article is the olives, the product the oil and the second product the pomace,
        ' with a yield of 20.
        info.fkarticolo_grezzo = 3
        info.fkarticolo_prodotto = 1
        info.fkarticolo_prodotto_1 = 4
        dettagli.txtdescrizione.Text = "Molitura olive"
        dettagli.txtresa.Text = "20"
        esegui(dettagli, "tlssalva_Click", dettagli, EventArgs.Empty)
        ' The saved job appears once in the form's own grid.
        Assert.Equal(1, dettagli.dtgrid.RowCount)
        ' "Avvia lavorazioni": 1000 kg of olives.
        Dim lista As New qualera.view_lista_lavorazioni
        esegui(lista, "view_lista_lavorazioni_Load", lista, EventArgs.Empty)
        ' The start list shows the job's 20 in column 3.
        Assert.Equal(20.0, CDbl(lista.dtgrid.Item(3, 0).Value))
        ' 1000 goes into column 2, then a click on column 4 starts the job.
        lista.dtgrid.Item(2, 0).Value = 1000
        esegui(lista, "dtgrid_CellClick", lista, New DataGridViewCellEventArgs(4, 0))

        Dim movimenti As New List(Of String)
        Using cn As New System.Data.OleDb.OleDbConnection(cs)
            cn.Open()
            Dim rd = New System.Data.OleDb.OleDbCommand("SELECT fk_nomeclatore,fk_articolo,carico,scarico FROM magazzino ORDER BY id_magazzino", cn).ExecuteReader()
            While rd.Read()
                movimenti.Add(rd(0).ToString & "/" & rd(1).ToString & "/" & CDbl(rd(2)).ToString & "/" & CDbl(rd(3)).ToString)
            End While
        End Using
        ' Worked: 1000 of olives out under -1. The 20% yield gives 200 of oil in under -2, and the
        ' remaining 800 go in as pomace under -3.
        Assert.Equal(New String() {"-1/3/0/1000", "-2/1/200/0", "-3/4/800/0"}, movimenti.ToArray())
        utente.Dispose()
        lista.Dispose()
        dettagli.Dispose()
    End Sub

    <Fact>
    Public Sub Giacenze_tutte_mostra_la_giacenza_per_articolo()
        Dim cs = database()
        Dim utente = rispondi_ai_messaggi()
        anagrafiche(cs)
        acquisto(cs)
        Dim form As New qualera.view_giacenza_magazzino_registro
        esegui(form, "view_giacenza_magazzino_registro_Load", form, EventArgs.Empty)
        Assert.Equal(1, form.dtgrid.RowCount)
        Assert.Equal(1, CInt(form.dtgrid.Item(0, 0).Value))
        ' Column 4 is article 1's stock, the 1000 bought.
        Assert.Equal(1000.0, CDbl(form.dtgrid.Item(4, 0).Value))
        utente.Dispose()
        form.Dispose()
    End Sub

    <Fact>
    Public Sub Valore_e_media_degli_acquisti_nel_periodo()
        Dim cs = database()
        Dim utente = rispondi_ai_messaggi()
        anagrafiche(cs)
        Dim mng As New manager_tabella_movimenti_magazzino(cs)
        ' Bought at 07:00 today: 1000 at 4.5.
        Dim mov As New tabella_movimenti_magazzino With {.fk_nomeclatore = -36, .fk_magazzino = 1, .fk_articolo = 1, .fk_anagrafica = 1,
            .fk_recipiente = 1, .anno = Date.Today.Year, .data_operazione = Date.Today.AddHours(7), .carico = 1000, .prezzo_netto = 4.5}
        mov.id_magazzino = mng.contatore_record(Date.Today.Year)
        Assert.True(mng.inserimento_record(Nothing, mov))
        ' The purchase operation counts as a purchase (Tabelle ▸ Nomeclatore magazzino, "genera acquisto").
        Using cn As New System.Data.OleDb.OleDbConnection(cs)
            cn.Open()
            Dim nom As New System.Data.OleDb.OleDbCommand("UPDATE nomeclatore_sian SET generaacquisto=@g WHERE id_nomeclatore=-36", cn)
            nom.Parameters.AddWithValue("@g", True)
            nom.ExecuteNonQuery()
        End Using
        Dim form As New qualera.view_valore_e_media
        ' The period runs from today to tomorrow, showing purchases in the detailed view.
        form.txtdal.Value = Date.Today
        form.txtal.Value = Date.Today.AddDays(1)
        form.rbacquisti.Checked = True
        form.rbdettagliato.Checked = True
        esegui(form, "btnfiltra_Click", form, EventArgs.Empty)
        Assert.Equal(1, form.dtgrid_rag.RowCount)
        Assert.Equal(1000.0, CDbl(form.dtgrid_rag.Item(1, 0).Value))
        ' 1000 × 4.5 = 4500, to two decimals.
        Assert.Equal(4500.0, CDbl(form.dtgrid_rag.Item(2, 0).Value), 2)
        utente.Dispose()
        form.Dispose()
    End Sub

    ''' <summary>What the program's Startup does under Mono to the text boxes of each newly opened form.</summary>
    Private Shared Sub caselle_come_all_avvio()
        ' The startup handler runs on a new MyApplication, with Nothing as the sender.
        esegui(New qualera.My.MyApplication, "caselle_delle_finestre", Nothing, EventArgs.Empty)
    End Sub

    ''' <summary>A right click on the read-only Lotto box opens the form's lot menu (generate / assign / search lot).</summary>
    <Fact>
    Public Sub Lavorazione_lotti_il_tasto_destro_sul_lotto_apre_il_menu_dei_lotti()
        database()
        Dim form As New qualera.view_avvio_per_lavorazioni
        form.Show()
        ' Run after Show, so the boxes already have their windows.
        caselle_come_all_avvio()
        ' Mono's own Undo/Cut/Copy menu, were it still there, would open instead and wait for a choice.
        Assert.Null(GetType(Control).GetField("context_menu", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(form.txtlottocar))
        ' &H7B is the Win32 context-menu message. wParam is the box's own window, and lParam -1
        ' asks for the menu from the keyboard rather than at a mouse point.
        esegui(form.txtlottocar, "WndProc", Message.Create(form.txtlottocar.Handle, &H7B, form.txtlottocar.Handle, New IntPtr(-1)))
        Assert.True(form.ContextMenuStrip2.Visible)
        ' The strip is closed before the form is disposed.
        form.ContextMenuStrip2.Close()
        form.Dispose()
    End Sub

    <Fact>
    Public Sub Lavorazione_lotti_scarica_il_lotto_e_carica_il_nuovo()
        Dim cs = database()
        Dim utente = rispondi_ai_messaggi()
        anagrafiche(cs)
        Dim lotti As New manager_tabella_lotti(cs)
        Assert.True(lotti.inserimento_record(New tabella_lotti With {.id_lotto_indice = 1, .codice_lotto = "L001", .fk_articolo = 1, .anno = Date.Today.Year, .data_creazione = Date.Today}))
        ' Lots 1 and 2 of article 1. The movement below loads 100 into L001, with no container.
        Assert.True(lotti.inserimento_record(New tabella_lotti With {.id_lotto_indice = 2, .codice_lotto = "L002", .fk_articolo = 1, .anno = Date.Today.Year, .data_creazione = Date.Today}))
        Dim mng As New manager_tabella_movimenti_magazzino(cs)
        Dim mov As New tabella_movimenti_magazzino With {.fk_nomeclatore = -36, .fk_magazzino = 1, .fk_articolo = 1, .fk_anagrafica = 1,
            .fk_lotto_confezionato = 1, .anno = Date.Today.Year, .data_operazione = Date.Today.AddHours(7), .carico = 100}
        mov.id_magazzino = mng.contatore_record(Date.Today.Year)
        Assert.True(mng.inserimento_record(Nothing, mov))
        Dim form As New qualera.view_avvio_per_lavorazioni
        esegui(form, "view_avvio_per_lavorazioni_Load", form, EventArgs.Empty)
        ' The state the causal (F1), product (F11), new lot and lot search leave: 100 of L001 into L002.
        form.cmbnomeclatore.Text = "Lavorazione"
        Dim carico = membro(form, "info_magazzino_carico")
        Dim scarico = membro(form, "info_magazzino_scarico")
        ' Causal -12 goes on both halves.
        carico.fk_nomeclatore = -12
        scarico.fk_nomeclatore = -12
        carico.fk_articolo = 1
        ' Load side: article 1 into lot 2, shown as L002.
        carico.fk_lotto_confezionato = 2
        form.txtlottocar.Text = "L002"
        ' One source row for L001 with 100, its cells in the positions the lot search fills.
        form.dtgrid.Rows.Add(1, Date.Today, "L001", "Olio extravergine sfuso", "", "", Nothing, Nothing, 100, "KG", "", 1, "L001", 1, 0, 0, 100, 0, "", Nothing)
        ' Button2 saves the job.
        esegui(form, "Button2_Click", form, EventArgs.Empty)

        Dim movimenti As New List(Of String)
        Using cn As New System.Data.OleDb.OleDbConnection(cs)
            cn.Open()
            ' Only the job's -12 rows, in id order.
            Dim rd = New System.Data.OleDb.OleDbCommand("SELECT fk_lotto_confezionato,carico,scarico FROM magazzino WHERE fk_nomeclatore=-12 ORDER BY id_magazzino", cn).ExecuteReader()
            While rd.Read()
                movimenti.Add(rd(0).ToString & " " & CDbl(rd(1)).ToString & "/" & CDbl(rd(2)).ToString)
            End While
        End Using
        Assert.True(movimenti.Count = 2, String.Join(" | ", Dialoghi.Messaggi))
        ' Lot 1 loses 100 and lot 2 gains 100, written as "lot load/unload".
        Assert.Contains("1 0/100", movimenti)
        Assert.Contains("2 100/0", movimenti)
        utente.Dispose()
        form.Dispose()
    End Sub

    ''' <summary>A loose (not packed) package row of a movement's lots per package keeps its count when
    ''' the list is opened again, so saving it again does not write 0.</summary>
    <Fact>
    Public Sub Lotto_per_imballi_la_riga_non_confezionata_riaperta_mostra_i_colli()
        Dim cs = database()
        Dim utente = rispondi_ai_messaggi()
        anagrafiche(cs)
        ' Movement 5 is only a key for the list; no magazzino row is saved for it.
        Dim movimento As New tabella_movimenti_magazzino With {.id_magazzino = 5, .anno = Date.Today.Year, .fk_magazzino = 1, .fk_articolo = 1}
        Dim f As New qualera.view_lista_lotto_per_imballi(movimento)
        f.Show()
        ' Package 1, "Cassa", with 10 in column 4 and False in column 5: the loose row.
        f.dtgrid.Rows.Add(Nothing, 1, "Cassa", "", 10, False)
        f.dtgrid.CurrentCell = f.dtgrid.Item(4, 0)
        ' ToolStripButton2 saves the list.
        esegui(f, "ToolStripButton2_Click", f, EventArgs.Empty)
        f.Dispose()

        ' A new list on the same movement, not shown. Its rows are expected to be there from the
        ' constructor.
        Dim riaperta As New qualera.view_lista_lotto_per_imballi(movimento)
        ' The new-row placeholder is left out of the count.
        Assert.Equal(1, riaperta.dtgrid.Rows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.IsNewRow))
        Assert.Equal(10.0, CDbl(riaperta.dtgrid.Item(4, 0).Value))
        utente.Dispose()
        riaperta.Dispose()
    End Sub

    <Fact>
    Public Sub Lista_lotti_stampa_la_giacenza_del_lotto()
        Dim cs = database()
        anagrafiche(cs)
        Assert.True(New manager_tabella_lotti(cs).inserimento_record(New tabella_lotti With {.id_lotto_indice = 1, .codice_lotto = "L001",
            .fk_articolo = 1, .anno = Date.Today.Year, .data_creazione = Date.Today, .annata = "2025/2026"}))
        Dim mng As New manager_tabella_movimenti_magazzino(cs)
        Dim mov As New tabella_movimenti_magazzino With {.fk_nomeclatore = -36, .fk_magazzino = 1, .fk_articolo = 1, .fk_anagrafica = 1,
            .fk_recipiente = 1, .fk_lotto_confezionato = 1, .anno = Date.Today.Year, .data_operazione = Date.Today, .carico = 250}
        mov.id_magazzino = mng.contatore_record(Date.Today.Year)
        Assert.True(mng.inserimento_record(Nothing, mov))
        ' The user: Yes/OK to messages; the print preview is read (as PDF) and closed.
        Dim stampa As String = Nothing
        Dim utente As New Timer With {.Interval = 10}
        AddHandler utente.Tick,
            Sub()
                For Each f As Form In Application.OpenForms
                    If f.GetType().Name = "MessageBoxForm" Then
                        f.DialogResult = DialogResult.Yes
                        Exit For
                    End If
                    If TypeOf f Is qualera.view_anteprima Then
                        ' The preview's ReportViewer renders its local report as PDF bytes, and
                        ' page 1 is decoded as in the PDF export test.
                        Dim viewer = f.Controls.OfType(Of Microsoft.Reporting.WinForms.ReportViewer)().First()
                        Dim lettore As New iTextSharp.text.pdf.PdfReader(viewer.LocalReport.Render("PDF"))
                        stampa = Text.Encoding.GetEncoding("ISO-8859-1").GetString(lettore.GetPageContent(1))
                        lettore.Close()
                        ' Closing the preview lets the print handler's call return.
                        f.Close()
                        Exit For
                    End If
                Next
            End Sub
        utente.Start()
        Dim lista As New qualera.view_lista_lotti
        ' Reading Handle gives the date box a window before Load.
        Dim finestra = lista.txtdtop.Handle
        esegui(lista, "view_lista_lotti_Load", lista, EventArgs.Empty)
        lista.txtcerca.Text = "L001"
        ' Button1 runs the search for L001.
        esegui(lista, "Button1_Click", lista, EventArgs.Empty)
        Assert.True(lista.dtgrid.RowCount = 1, String.Join(" | ", Dialoghi.Messaggi))
        ' Column 8 is the lot's stock, the 250 loaded.
        Assert.Equal(250.0, CDbl(lista.dtgrid.Item(8, 0).Value))
        esegui(lista, "ListaToolStripMenuItem_Click", lista, EventArgs.Empty)

        Assert.NotNull(stampa)
        Assert.Contains("(L001)", stampa)
        Assert.Contains("(extravergine)Tj", stampa)
        Assert.Contains("(Giacenza al: " & Date.Today.ToString("dd/MM/yyyy") & ")Tj", stampa.Replace("giacenzaal: ", ""))
        Assert.Contains("(250)Tj", stampa)
        utente.Dispose()
        lista.Dispose()
    End Sub

    <Fact>
    Public Sub Riporto_giacenze_chiude_l_anno_e_riapre_il_recipiente()
        Dim cs = database()
        Dim utente = rispondi_ai_messaggi()
        anagrafiche(cs)
        Dim anno = Date.Today.Year
        Dim mng As New manager_tabella_movimenti_magazzino(cs)
        ' Last year's 1000 is loaded in mid-December, with an id from last year's counter.
        Dim mov As New tabella_movimenti_magazzino With {.fk_nomeclatore = -36, .fk_magazzino = 1, .fk_articolo = 1, .fk_anagrafica = 1,
            .fk_recipiente = 1, .anno = anno - 1, .data_operazione = New Date(anno - 1, 12, 15), .carico = 1000}
        mov.id_magazzino = mng.contatore_record(anno - 1)
        Assert.True(mng.inserimento_record(Nothing, mov))
        ' Containers of the default warehouse at 31/12 of last year, then "Riporto Giacenze".
        Dim form As New qualera.view_lista_recipienti(1, "Magazzino")
        ' The date picker gives its text once it has a window, as on screen.
        Dim finestra = form.txtdtop.Handle
        esegui(form, "view_lista_recipienti_Load", form, EventArgs.Empty)
        ' The stock date is 31 December of last year at 00:00.
        form.txtdtop.Value = New Date(anno - 1, 12, 31)
        form.txtora.Text = "00:00"
        esegui(form, "btnfiltra_Click", form, EventArgs.Empty)
        ' S1's row is found by column 1; column 8 shows its 1000.
        Dim riga = form.dtgrid.Rows.Cast(Of DataGridViewRow)().Single(Function(r) r.Cells(1).Value.ToString = "S1")
        Assert.Equal(1000.0, CDbl(riga.Cells(8).Value))
        ' ToolStripButton4 is Riporto Giacenze.
        esegui(form, "ToolStripButton4_Click", form, EventArgs.Empty)

        Dim movimenti As New List(Of String)
        Using cn As New System.Data.OleDb.OleDbConnection(cs)
            cn.Open()
            ' The carry-over rows end their annotation with RIPORTO GIACENZA and are read in year
            ' order.
            Dim rd = New System.Data.OleDb.OleDbCommand("SELECT anno,data_operazione,fk_recipiente,carico,scarico,fk_articolo FROM magazzino WHERE annotazione LIKE '%RIPORTO GIACENZA' ORDER BY anno", cn).ExecuteReader()
            While rd.Read()
                movimenti.Add(rd(0).ToString & " " & CDate(rd(1)).ToString("dd/MM/yyyy") & " " & rd(2).ToString & " " & CDbl(rd(3)).ToString & "/" & CDbl(rd(4)).ToString & " art " & rd(5).ToString)
            End While
        End Using
        ' Expected: last year closes with 1000 out on 31 December, and this year opens with 1000
        ' in on 1 January, both in container 1 for article 1.
        Assert.Equal(New String() {(anno - 1) & " 31/12/" & (anno - 1) & " 1 0/1000 art 1", anno & " 01/01/" & anno & " 1 1000/0 art 1"}, movimenti.ToArray())
        utente.Dispose()
        form.Dispose()
    End Sub

    <Fact>
    Public Sub Tracciabilita_frantoio_associa_le_moliture_alla_vendita()
        Dim cs = database()
        Dim utente = rispondi_ai_messaggi()
        anagrafiche(cs)
        Dim mng As New manager_tabella_movimenti_magazzino(cs)
        ' A milling of 1500 kg of olives giving 300 kg of oil into S1, then a sale of 200 kg from S1.
        Dim molitura As New tabella_movimenti_magazzino With {.fk_nomeclatore = -4, .fk_magazzino = 1, .fk_articolo = 1, .fk_anagrafica = 1,
            .fk_recipiente = 1, .fkrecipiente_per_molitura = 1, .anno = Date.Today.Year, .data_operazione = Date.Today.AddHours(8), .carico = 1500, .qta_olio = 300}
        molitura.id_magazzino = mng.contatore_record(Date.Today.Year)
        Assert.True(mng.inserimento_record(Nothing, molitura))
        Dim vendita As New tabella_movimenti_magazzino With {.fk_nomeclatore = -9, .fk_magazzino = 1, .fk_articolo = 1, .fk_anagrafica = 1,
            .fk_recipiente = 1, .anno = Date.Today.Year, .data_operazione = Date.Today.AddHours(18), .scarico = 200, .numero_documento = "15"}
        vendita.id_magazzino = mng.contatore_record(Date.Today.Year)
        Assert.True(mng.inserimento_record(Nothing, vendita))
        Dim form As New qualera.view_lista_tracciabilità_frantoio
        esegui(form, "view_lista_tracciabilità_frantoio_Load", form, EventArgs.Empty)
        ' The state the document pick (a modal list) leaves: the sale, its container, quantity and key.
        Dim infvendita = mng.dettagli_record(New tabella_movimenti_magazzino With {.id_magazzino = vendita.id_magazzino, .anno = vendita.anno})
        ' The sale read back is placed in infvendita, where the document pick would leave it.
        form.GetType().GetField("infvendita", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(form, infvendita)
        membro(form, "infrecdest").id_recipiente = 1
        form.TextBox1.Text = "200"
        form.txtal.Value = Date.Today
        form.txtorario.Text = "18:00"
        ' rif joins 0, the document number, today's date and the year with @.
        Dim rif = "0@15@" & Date.Today.ToString("dd/MM/yyyy") & "@" & Date.Today.Year
        form.GetType().GetField("rifdoctrac", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(form, rif)
        esegui(form, "btnfiltra_Click", form, EventArgs.Empty)
        Assert.Equal(1, form.dtgrid.RowCount)
        ' Column 6 shows the milling's 300 of oil.
        Assert.Equal(300.0, CDbl(form.dtgrid.Item(6, 0).Value))
        ' Column 12 ticks the milling for the sale.
        form.dtgrid.Item(12, 0).Value = True
        esegui(form, "btnsalva_Click", form, EventArgs.Empty)

        Dim tracciate = New manager_tabella_tracciabilita_frantoio(cs).elenco_record(rif)
        Assert.NotNull(tracciate)
        ' The one traced row must be the milling.
        Assert.Equal(molitura.id_magazzino, tracciate.Single().id_magazzino)
        ' The traced milling no longer appears among those still to trace.
        esegui(form, "btnfiltra_Click", form, EventArgs.Empty)
        Assert.Equal(0, form.dtgrid.RowCount)
        utente.Dispose()
        form.Dispose()
    End Sub

    ''' <summary>The traceability update marks the listed milling as traced with the sale's reference, then the sale.</summary>
    <Fact>
    Public Sub Tracciabilita_aggiornamento_movimenti_segna_molitura_e_vendita()
        Dim cs = database()
        anagrafiche(cs)
        Dim mng As New manager_tabella_movimenti_magazzino(cs)
        Dim molitura As New tabella_movimenti_magazzino With {.fk_nomeclatore = -4, .fk_magazzino = 1, .fk_articolo = 1, .fk_anagrafica = 1,
            .fk_recipiente = 1, .anno = Date.Today.Year, .data_operazione = Date.Today, .carico = 1500, .qta_olio = 300}
        molitura.id_magazzino = mng.contatore_record(Date.Today.Year)
        Assert.True(mng.inserimento_record(Nothing, molitura))
        Dim vendita As New tabella_movimenti_magazzino With {.fk_nomeclatore = -9, .fk_magazzino = 1, .fk_articolo = 1, .fk_anagrafica = 1,
            .fk_recipiente = 1, .anno = Date.Today.Year, .data_operazione = Date.Today, .scarico = 200, .numero_documento = "15"}
        vendita.id_magazzino = mng.contatore_record(Date.Today.Year)
        Assert.True(mng.inserimento_record(Nothing, vendita))
        ' Messages from the inserts are cleared, so only those of the update are checked.
        Dialoghi.Messaggi.Clear()

        ' The milling's key, with the traced flag and the reference "0@15".
        Dim tracciata As New tabella_movimenti_magazzino With {.id_magazzino = molitura.id_magazzino, .anno = Date.Today.Year,
            .molitura_tracciata = True, .riferimento_documento_tracciabilità = "0@15"}
        ' The update gets the list, the sale's id and year, and True as it stands.
        Assert.True(mng.aggiornamento_movimenti_tracciatabilita(New List(Of tabella_movimenti_magazzino) From {tracciata}, vendita.id_magazzino, Date.Today.Year, True))
        Assert.Empty(Dialoghi.Messaggi)
        Assert.Equal("0@15", TestDb.valore(cs, "SELECT rifdoctrac FROM magazzino WHERE moltrac=True AND id_magazzino=" & molitura.id_magazzino))
        ' The sale is expected to be flagged exactly once.
        Assert.Equal(1L, CLng(TestDb.valore(cs, "SELECT COUNT(*) FROM magazzino WHERE vendittracc=True AND id_magazzino=" & vendita.id_magazzino)))
    End Sub

    <Fact>
    Public Sub Situazione_codici_di_uscita_elenca_i_movimenti_con_codice()
        Dim cs = database()
        anagrafiche(cs)
        acquisto(cs)
        Dim mng As New manager_tabella_movimenti_magazzino(cs)
        ' The exit code U7 is what the list under test shows.
        Dim mov As New tabella_movimenti_magazzino With {.fk_nomeclatore = -9, .fk_magazzino = 1, .fk_articolo = 1, .fk_anagrafica = 1,
            .fk_recipiente = 1, .anno = Date.Today.Year, .data_operazione = Date.Today, .data_documento = Date.Today, .scarico = 200, .numero_documento = "15",
            .codice_uscita_operzione_da_magazzino = "U7"}
        mov.id_magazzino = mng.contatore_record(Date.Today.Year)
        Assert.True(mng.inserimento_record(Nothing, mov))
        Dim form As New qualera.Form1
        esegui(form, "Form1_Load", form, EventArgs.Empty)
        ' When the grid allows adding rows, its new-row placeholder is not counted.
        Assert.Equal(1, form.dtgrid.RowCount - If(form.dtgrid.AllowUserToAddRows, 1, 0))
        ' Column 0 holds the code, column 2 the container and column 6 the quantity.
        Assert.Equal("U7", form.dtgrid.Item(0, 0).Value.ToString)
        Assert.Equal("S1", form.dtgrid.Item(2, 0).Value.ToString)
        Assert.Equal(200.0, CDbl(form.dtgrid.Item(6, 0).Value))
        form.Dispose()
    End Sub

    <Fact>
    Public Sub accesso_sian_apre_il_portale_con_utente_e_pin_dell_azienda()
        Dim cs = database()
        Using cn As New OleDb.OleDbConnection(cs)
            cn.Open()
            ' OleDb binds ? placeholders by position, so the parameters must be added in the order
            ' of the ?s; their names are not used.
            Dim cmd As New OleDb.OleDbCommand("UPDATE azienda SET ussian=?, passian=? WHERE id_azienda=1", cn)
            cmd.Parameters.AddWithValue("@ussian", "RSSMRA70A01A662X")
            cmd.Parameters.AddWithValue("@passian", "12345678")
            cmd.ExecuteNonQuery()
        End Using
        Dim menu As New qualera.view_menu
        esegui(menu, "AccessoToolStripMenuItem1_Click", menu, EventArgs.Empty)
        ' Single requires that the menu item opened exactly one portal window.
        Dim portale = Application.OpenForms.OfType(Of qualera.view_webbroswer)().Single()
        ' The user and PIN the timer types into the portal's login page.
        Assert.Equal("RSSMRA70A01A662X", membro(portale, "infaz").usersian)
        ' Both values come from company 1 as updated above.
        Assert.Equal("12345678", membro(portale, "infaz").passwordsian)
        ' No browser engine and no portal here: the page never has the fields, and the timer stops.
        esegui(portale, "Timer1_Tick", portale.Timer1, EventArgs.Empty)
        ' The tick ends with the timer stopped and no message shown.
        Assert.False(portale.Timer1.Enabled)
        Assert.Empty(Dialoghi.Messaggi)
        portale.Dispose()
        menu.Dispose()
    End Sub

    ''' <summary>Magazzino ▸ Uscita biogas while an olive exit is open, then Uscita acqua di vegetazione and Uscita olio,
    ''' open each exit beside the others; Superi di sansa while an oil losses window is open opens the pomace window beside it.</summary>
    <Fact>
    Public Sub Uscita_acqua_si_apre_anche_con_l_uscita_biogas_aperta()
        database()
        Dim menu As New qualera.view_menu
        ' Four exit windows are opened from the menu one after another, olives and biogas first.
        esegui(menu, "tlsvenditaolive_Click", menu, EventArgs.Empty)
        esegui(menu, "tlsuscitabiogas_Click", menu, EventArgs.Empty)
        esegui(menu, "tlsuscitaacua_Click", menu, EventArgs.Empty)
        esegui(menu, "tlsvendol_Click", menu, EventArgs.Empty)
        Dim uscite = Application.OpenForms.OfType(Of qualera.view_uscita_merce)().ToList()
        ' Each window's label carries its own title; they are sorted because their order is not
        ' checked.
        Assert.Equal({"Uscita acqua di vegetazione", "Uscita biogas", "Uscita olio", "Uscita olive"}, uscite.Select(Function(f) f.Label10.Text).OrderBy(Function(t) t).ToArray())
        uscite.ForEach(Sub(f) f.Dispose())
        esegui(menu, "toolstripperditecalioli_Click", menu, EventArgs.Empty)
        esegui(menu, "toolstripsuperidisansa_Click", menu, EventArgs.Empty)
        Dim superi = Application.OpenForms.OfType(Of qualera.view_superi_e_cali_merce)().ToList()
        ' The two windows' titles, sorted.
        Assert.Equal({"Perdite e cali olio", "Superi di sansa"}, superi.Select(Function(f) f.Text).OrderBy(Function(t) t).ToArray())
        superi.ForEach(Sub(f) f.Dispose())
        menu.Dispose()
    End Sub

    <Fact>
    Public Sub Aggiornamento_41_lascia_vuota_dataop1_di_un_movimento_senza_data()
        ' An older database: upgrade 41 (dataop1 from data_operazione) not applied yet, one movement without a date.
        Dim cs = database()
        Using cn As New OleDb.OleDbConnection(cs)
            cn.Open()
            ' The record of step 41 is removed so the step can run again.
            Call New OleDb.OleDbCommand("DELETE FROM aggiornamenti WHERE id=41", cn).ExecuteNonQuery()
            ' A movement with only an id and a year, and no operation date.
            Call New OleDb.OleDbCommand("INSERT INTO magazzino (id_magazzino,anno) VALUES (1,2024)", cn).ExecuteNonQuery()
        End Using
        Dim menu As New qualera.view_menu
        esegui(menu, "aggiorana_data_op1")
        menu.Dispose()
        Using cn As New OleDb.OleDbConnection(cs)
            cn.Open()
            ' dataop1 stays DBNull for the dateless movement.
            Assert.Equal(DBNull.Value, New OleDb.OleDbCommand("SELECT dataop1 FROM magazzino WHERE id_magazzino=1 AND anno=2024", cn).ExecuteScalar())
            ' Step 41 is recorded exactly once after the run.
            Assert.Equal(1, CInt(New OleDb.OleDbCommand("SELECT COUNT(*) FROM aggiornamenti WHERE id=41", cn).ExecuteScalar()))
        End Using
    End Sub

    <Fact>
    Public Sub Aggiornamento_5_aggiunge_le_colonne_dei_tipi_documento_anche_se_annota_non_cambia_tipo()
        ' An older database: step 5 not applied, tipi_documenti without its two columns, and a change of
        ' righe_documenti.annota that fails (here the column is not there).
        Dim cs = database()
        ' Step 5's record and three columns are removed. Dropping annota makes the later change of
        ' that column fail.
        For Each testo In {"DELETE FROM aggiornamenti WHERE id=5", "ALTER TABLE tipi_documenti DROP COLUMN aggpzqta",
                           "ALTER TABLE tipi_documenti DROP COLUMN ndoc1", "ALTER TABLE righe_documenti DROP COLUMN annota"}
            TestDb.sql(cs, testo)
        Next
        Dim menu As New qualera.view_menu
        ' The step runs under its name as it stands.
        esegui(menu, "quinto_step_di_aggiornamenti")
        menu.Dispose()
        ' The query can only run if both columns exist again, and no row matches on them.
        Assert.Equal(0, CInt(TestDb.valore(cs, "SELECT COUNT(*) FROM tipi_documenti WHERE aggpzqta=True OR ndoc1 IS NOT NULL")))
        ' Step 5 is recorded exactly once.
        Assert.Equal(1, CInt(TestDb.valore(cs, "SELECT COUNT(*) FROM aggiornamenti WHERE id=5")))
    End Sub

End Class
