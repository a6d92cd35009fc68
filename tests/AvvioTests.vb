Imports System.Reflection

''' <summary>
''' The start: Avvia on the start screen (view_avvio), then the login form, then the main menu, which
''' opens in demo mode with the demo tick and hands over to the activation form without it.
''' </summary>
Public Class AvvioTests

    Private Shared Function Aperta(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) Not f.IsDisposed)
    End Function

    Private Shared Sub Chiudi_tutto()
        For Each f In Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
    End Sub

    ''' <summary>A double-click on the start screen's icon at that index (0 Avvia, 8 Aziende, 9 Log file).</summary>
    Private Shared Sub Doppio_clic(avvio As qualera.view_avvio, indice As Integer)
        Dim maniglia = avvio.ListView1.Handle
        avvio.ListView1.Items(indice).Selected = True
        GetType(qualera.view_avvio).GetMethod("ListView1_MouseDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).
            Invoke(avvio, New Object() {avvio.ListView1, Nothing})
    End Sub

    ''' <summary>Avvia on a new database, then Accedi with the admin/admin the start pre-fills.</summary>
    Private Shared Sub Avvia_e_accedi(demo As Boolean)
        Chiudi_tutto()
        qualera.My.MySettings.Default.path_db = TestDb.NuovaCopia()
        Dim avvio As New qualera.view_avvio
        avvio.chkdim.Checked = demo
        Doppio_clic(avvio, 0)

        Dim accesso = Aperta(Of qualera.view_accedi_sistema)()
        Assert.NotNull(accesso)
        Assert.Equal("admin", accesso.txtuser.Text)
        accesso.btnaccedi.PerformClick()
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
        Chiudi_tutto()
        Directory.CreateDirectory("C:\dratezo_basedati")
        File.Copy(TestDb.NuovaCopia(), "C:\dratezo_basedati\db.mdb", True)
        qualera.My.MySettings.Default.path_db = "C:\dratezo_basedati\db.mdb"
        ' The start screen's Load writes this setting into a number column of configura.xml.
        qualera.My.MySettings.Default.versione = "0"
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

End Class
