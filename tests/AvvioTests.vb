Imports System.Reflection

''' <summary>
''' The start: Avvia on the start screen (view_avvio), then the login form, then the main menu, which
''' opens in demo mode with the demo tick and hands over to the activation form without it.
''' </summary>
Public Class AvvioTests

    Private Shared Function Aperta(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) Not f.IsDisposed)
    End Function

    Friend Shared Sub Chiudi_tutto()
        For Each f In Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
    End Sub

    Private Shared Sub esegui(oggetto As Object, nome As String, ParamArray argomenti() As Object)
        oggetto.GetType().GetMethod(nome, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(oggetto, argomenti)
    End Sub

    ''' <summary>A double-click on the start screen's icon at that index (0 Avvia, 7 Imposta, 8 Aziende, 9 Log file).</summary>
    Private Shared Sub Doppio_clic(avvio As qualera.view_avvio, indice As Integer)
        Dim maniglia = avvio.ListView1.Handle
        avvio.ListView1.SelectedItems.Clear()
        avvio.ListView1.Items(indice).Selected = True
        esegui(avvio, "ListView1_MouseDoubleClick", avvio.ListView1, Nothing)
    End Sub

    ''' <summary>
    ''' A new database where the start screen keeps it: C:\dratezo_basedati\db.mdb, under Mono a file of that
    ''' name in the working folder, beside the azienda.xml and the backups the start screen makes.
    ''' </summary>
    Private Shared Sub Cartella_di_lavoro()
        Chiudi_tutto()
        Directory.CreateDirectory("C:\dratezo_basedati")
        File.Copy(TestDb.NuovaCopia(), "C:\dratezo_basedati\db.mdb", True)
        qualera.My.MySettings.Default.path_db = "C:\dratezo_basedati\db.mdb"
        ' The start screen's Load reads the settings back from configura.xml, which an earlier test may have left
        ' naming its own database: without the file it writes them anew, this setting into one of its number columns.
        File.Delete("C:\dratezo_basedati\configura.xml")
        qualera.My.MySettings.Default.versione = "0"
    End Sub

    ''' <summary>Avvia on a new database (or the one given), then Accedi with the admin/admin the start pre-fills.</summary>
    Friend Shared Sub Avvia_e_accedi(demo As Boolean, Optional percorso As String = Nothing)
        Chiudi_tutto()
        qualera.My.MySettings.Default.path_db = If(percorso, TestDb.NuovaCopia())
        Accedi(New qualera.view_avvio, demo)
    End Sub

    Private Shared Sub Accedi(avvio As qualera.view_avvio, demo As Boolean)
        avvio.chkdim.Checked = demo
        Doppio_clic(avvio, 0)

        Dim accesso = Aperta(Of qualera.view_accedi_sistema)()
        Assert.NotNull(accesso)
        Assert.Equal("admin", accesso.txtuser.Text)
        accesso.btnaccedi.PerformClick()
    End Sub

    ''' <summary>The menu's own start in demo mode on the given database, in a fresh process (no company record loaded yet).</summary>
    Friend Shared Sub Menu_in_demo(percorso As String)
        qualera.Module1.idaziendagenerale = New ixtelio.tabella_azienda
        Avvia_e_accedi(True, percorso)
        Assert.NotNull(Aperta(Of qualera.view_menu)())
        Chiudi_tutto()
        SyncLock Dialoghi.Messaggi
            Dialoghi.Messaggi.Clear()
        End SyncLock
    End Sub

    <Fact>
    Public Sub Con_la_spunta_dimostrativa_si_apre_il_menu_in_demo()
        Avvia_e_accedi(True)
        Dim menu = Aperta(Of qualera.view_menu)()
        Assert.NotNull(menu)
        Assert.Equal("SI", qualera.Module1.demo_licenza)
        Assert.Contains("Modalità dimostrativa", menu.lblnotpag.Text)
        Assert.Null(Aperta(Of qualera.codice_attivazione)())
        ' The start's and the menu's own queries ran on the template without an error message; the only
        ' messages are the first-access hint, the missing fiscal year, and the templates the menu copies
        ' from the test host's own folder.
        Dim attesi = {"admin/admin", "anno di esercizio", Application.StartupPath}
        Assert.All(Dialoghi.Messaggi, Sub(m) Assert.True(attesi.Any(Function(a) m.Contains(a)), m))
        Chiudi_tutto()
    End Sub

    <Fact>
    Public Sub Senza_spunta_e_senza_codice_si_apre_l_attivazione()
        Avvia_e_accedi(False)
        Assert.Null(Aperta(Of qualera.view_menu)())
        Assert.NotNull(Aperta(Of qualera.codice_attivazione)())
        Chiudi_tutto()
    End Sub

    ''' <summary>
    ''' The program as qualera.exe runs it (My.Application, start screen as main form): once the start
    ''' screen is up, Aziende disposes it and then opens the company list, and the program goes on; the pick
    ''' opens the start screen again; once no window is left the program ends.
    ''' </summary>
    <Fact>
    Public Sub Aziende_apre_l_elenco_e_la_scelta_torna_all_avvio()
        Cartella_di_lavoro()
        Dim visti As New List(Of String)
        Dim su As EventHandler = Sub() If visti.Count = 0 Then visti.Add("avvio")
        AddHandler Application.Idle, su
        Dim utente As New Timer With {.Interval = 300}
        AddHandler utente.Tick,
            Sub()
                Dim elenco = Aperta(Of qualera.view_cerca_aziende)()
                If elenco IsNot Nothing Then
                    visti.Add("elenco")
                    elenco.btnseleziona.PerformClick()
                ElseIf visti.Count = 1 Then
                    Doppio_clic(Aperta(Of qualera.view_avvio)(), 8)
                ElseIf visti.Count > 1 Then
                    visti.Add(Aperta(Of qualera.view_avvio)()?.Name)
                    utente.Stop()
                    Chiudi_tutto()
                End If
            End Sub
        utente.Start()
        Call New qualera.My.MyApplication().Run(New String() {})
        RemoveHandler Application.Idle, su
        utente.Dispose()
        Chiudi_tutto()
        Assert.Equal({"avvio", "elenco", "view_avvio"}, visti)
    End Sub

    ''' <summary>
    ''' A database picked in a folder of its own: the second Avvia compacts it (due once it has accounts) and
    ''' Compatta again; it stays in its folder and nothing is left in the folder's parent.
    ''' </summary>
    <Fact>
    Public Sub Avvia_e_Compatta_lasciano_il_database_scelto_nella_sua_cartella()
        Dim padre = Path.GetDirectoryName(TestDb.NuovaCopia())
        Dim percorso = Path.Combine(Directory.CreateDirectory(Path.Combine(padre, "bianchi")).FullName, "bianchi.mdb")
        File.Move(Path.Combine(padre, "db.mdb"), percorso)
        Avvia_e_accedi(True, percorso)
        Chiudi_tutto()
        Dim avvio As New qualera.view_avvio
        avvio.chkdim.Checked = True
        Doppio_clic(avvio, 0)
        Assert.NotNull(Aperta(Of qualera.view_accedi_sistema)())
        Doppio_clic(New qualera.view_avvio, 5)
        Assert.Contains(Dialoghi.Messaggi, Function(m) m.Contains("avvenuto con successo"))
        Assert.True(File.Exists(percorso))
        Assert.Empty(Directory.GetFiles(padre))
        Chiudi_tutto()
    End Sub

    ''' <summary>
    ''' Molitura C/Terzi > Presa in carico on a default line that is not conto terzi opens the line list; its
    ''' Avvia disposes the list and opens the milling; once that is closed the menu is there and opens
    ''' Anagrafica (as qualera.exe runs it: My.Application and its Mono mends).
    ''' </summary>
    <Fact>
    Public Sub Avvia_della_lista_linee_apre_la_molitura_e_poi_torna_il_menu()
        Cartella_di_lavoro()
        Dim cs = TestDb.Connessione("C:\dratezo_basedati\db.mdb")
        Dim articoli As New ixtelio.manager_tabella_articoli(cs)
        Dim articolo = Function(nome As String)
                           Dim a As New ixtelio.tabella_articoli With {.descrizione = nome, .codice = nome, .fk_idiva = 1}
                           a.id_prodotto = articoli.contatore_record()
                           Assert.True(articoli.inserimento_record(a))
                           Return a.id_prodotto
                       End Function
        Dim linea As New ixtelio.tabella_linea_lavorazione With {.descrizione = "Linea 1", .fkolive = articolo("Olive"), .fk_olio = articolo("Olio EVO"),
            .resa_olio = 15, .predefinito = True, .plafon_lavorazione = 100000}
        linea.id_linea = New ixtelio.manager_tabella_linea_lavorazione(cs).contatore_record()
        Assert.True(New ixtelio.manager_tabella_linea_lavorazione(cs).inserimento_record(linea))
        Dim visti As New List(Of String)
        Dim utente As New Timer With {.Interval = 300}
        AddHandler utente.Tick,
            Sub()
                Dim menu = Aperta(Of qualera.view_menu)(), linee = Aperta(Of qualera.view_linea_lavorazione)()
                If Aperta(Of qualera.view_anagrafica)() IsNot Nothing Then
                    visti.Add("anagrafica")
                    utente.Stop()
                    Chiudi_tutto()
                ElseIf Aperta(Of qualera.view_molitura_olive)() IsNot Nothing Then
                    visti.Add("molitura")
                    Aperta(Of qualera.view_molitura_olive)().Close()
                ElseIf linee IsNot Nothing AndAlso Not visti.Contains("linee") Then
                    visti.Add("linee")
                    linee.BeginInvoke(Sub() esegui(linee, "dtgrid_CellContentClick", linee.dtgrid, New DataGridViewCellEventArgs(19, 0)))
                ElseIf menu IsNot Nothing AndAlso menu.Enabled AndAlso visti.Count = 0 Then
                    visti.Add("menu")
                    menu.BeginInvoke(Sub() menu.PresaincaricoToolStripMenuItem.PerformClick())
                ElseIf menu IsNot Nothing AndAlso menu.Enabled AndAlso visti.Last() = "molitura" Then
                    visti.Add("menu")
                    menu.btnanagrafica.PerformClick()
                ElseIf Aperta(Of qualera.view_accedi_sistema)() IsNot Nothing Then
                    Aperta(Of qualera.view_accedi_sistema)().btnaccedi.PerformClick()
                ElseIf Aperta(Of qualera.view_avvio)() IsNot Nothing Then
                    Aperta(Of qualera.view_avvio)().chkdim.Checked = True
                    Doppio_clic(Aperta(Of qualera.view_avvio)(), 0)
                End If
            End Sub
        utente.Start()
        Call New qualera.My.MyApplication().Run(New String() {})
        utente.Dispose()
        Assert.Equal({"menu", "linee", "molitura", "menu", "anagrafica"}, visti)
    End Sub

    ''' <summary>Imposta saves two names in the azienda.xml the start screen made; Aziende lists both.</summary>
    <Fact>
    Public Sub Imposta_salva_due_nomi_e_aziende_li_elenca()
        Cartella_di_lavoro()
        File.Delete("C:\dratezo_basedati\azienda.xml")
        Dim avvio As New qualera.view_avvio
        avvio.Show()
        Doppio_clic(avvio, 7)
        Dim imposta = Aperta(Of qualera.view_imposta_azienda)()
        For Each nome In {"Frantoio Duplica Srl", "Oleificio Secondo Sas"}
            imposta.txtdenominazione.Text = nome
            imposta.btnsalva.PerformClick()
        Next
        Doppio_clic(avvio, 8)
        Dim elenco = Aperta(Of qualera.view_cerca_aziende)()
        Assert.Equal({"Azienda predefinita", "Frantoio Duplica Srl", "Oleificio Secondo Sas"},
                     elenco.dtgrid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value)))
        Chiudi_tutto()
    End Sub

    ''' <summary>
    ''' Log file lists the backups of two starts; Elimina file deletes the ticked one; a double-click makes
    ''' the other the working database, and Avvia logs into it.
    ''' </summary>
    <Fact>
    Public Sub Log_file_elenca_le_copie_di_avvio_ne_elimina_una_e_apre_l_altra()
        Cartella_di_lavoro()
        For Each f In Directory.GetFiles(".", "C:\dratezo_basedati\copiesicurezza\*.mdb")
            File.Delete(f)
        Next
        Dim avvio As New qualera.view_avvio
        avvio.Show()
        Assert.True(avvio.crea_copia_di_avvio())
        ' The backup is named after the time, to the second.
        Threading.Thread.Sleep(1000)
        Assert.True(avvio.crea_copia_di_avvio())
        Doppio_clic(avvio, 9)
        Dim lista = Aperta(Of qualera.elenco_file_copie_di_sicurezza)()
        Dim nomi = lista.dtgrid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(1).Value)).ToList()
        Assert.Equal(2, nomi.Count)
        lista.dtgrid(0, 1).Value = True
        lista.EliminaFileToolStripMenuItem.PerformClick()
        Assert.False(File.Exists("C:\dratezo_basedati\copiesicurezza\" & nomi(1) & ".mdb"))
        Assert.Equal(1, lista.dtgrid.RowCount)
        esegui(lista, "dtgrid_CellDoubleClick", lista.dtgrid, New DataGridViewCellEventArgs(1, 0))
        Accedi(Aperta(Of qualera.view_avvio)(), True)
        Assert.EndsWith("Database: C:\dratezo_basedati\copiesicurezza\" & nomi(0) & ".mdb", Aperta(Of qualera.view_menu)().Text)
        Chiudi_tutto()
    End Sub

End Class
