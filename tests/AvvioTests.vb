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

    ''' <summary>Avvia on a new database (or the one given), then Accedi with the admin/admin the start pre-fills.</summary>
    Friend Shared Sub Avvia_e_accedi(demo As Boolean, Optional percorso As String = Nothing)
        Chiudi_tutto()
        qualera.My.MySettings.Default.path_db = If(percorso, TestDb.NuovaCopia())
        Dim avvio As New qualera.view_avvio
        avvio.chkdim.Checked = demo
        Dim maniglia = avvio.ListView1.Handle
        avvio.ListView1.Items(0).Selected = True
        GetType(qualera.view_avvio).GetMethod("ListView1_MouseDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).
            Invoke(avvio, New Object() {avvio.ListView1, Nothing})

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

End Class
