Imports Xunit

''' <summary>
''' The second MDI menu (viewmenu), opened as view_menu's hidden Button1 opens it: every entry that
''' opens a form is clicked in turn and must show its form with no error message.
''' </summary>
Public Class MenuSecondoTests

    ''' <summary>
    ''' Builds the menu over a fresh database and clicks each listed entry in turn. It records a
    ''' line for any entry that opens no form of the expected exact type, raises any message, or
    ''' leaves the menu disposed. The test passes only if no line is recorded, and the assertion
    ''' then lists every failing entry at once.
    ''' </summary>
    <Fact>
    Public Sub Ogni_voce_del_secondo_menu_apre_la_sua_finestra()
        ' The global connection string is pointed at a new copy before the menu is built, so every
        ' entry reads the template data.
        qualera.Module1.stringa_di_connesione = TestDb.Connessione(TestDb.NuovaCopia())
        Dim frm As New qualera.viewmenu
        frm.Show()
        ' Pumps pending window messages so the menu is fully shown before any of its items is
        ' clicked.
        Application.DoEvents()

        ' Pairs each menu entry with the form type it must open; Gestione and Dowload both expect
        ' downloadFatturepassiveSdi.
        Dim voci As New List(Of Tuple(Of ToolStripMenuItem, Type)) From {
            Tuple.Create(frm.SoggettiToolStripMenuItem, GetType(qualera.viewanagrafica)),
            Tuple.Create(frm.IndirizziAggiuntiviToolStripMenuItem, GetType(qualera.view_altriindirizzi)),
            Tuple.Create(frm.ContattiToolStripMenuItem, GetType(qualera.view_contatti)),
            Tuple.Create(frm.FondiToolStripMenuItem, GetType(qualera.view_fondi_soggetto)),
            Tuple.Create(frm.TargheToolStripMenuItem, GetType(qualera.view_targhemezzi)),
            Tuple.Create(frm.ArticoliToolStripMenuItem, GetType(qualera.view_articoli)),
            Tuple.Create(frm.OpportunitàToolStripMenuItem, GetType(qualera.view_lista_opportunita)),
            Tuple.Create(frm.ImballiToolStripMenuItem1, GetType(qualera.viewImballi)),
            Tuple.Create(frm.SottoimballiToolStripMenuItem1, GetType(qualera.viewsottoimballi)),
            Tuple.Create(frm.RecipientiToolStripMenuItem, GetType(qualera.view_dettagli_recipienti)),
            Tuple.Create(frm.LottiToolStripMenuItem, GetType(qualera.view_lotti)),
            Tuple.Create(frm.TipoDocumentiToolStripMenuItem, GetType(qualera.view_tipodocumento)),
            Tuple.Create(frm.DocumentiToolStripMenuItem, GetType(qualera.viewdocumentiGest)),
            Tuple.Create(frm.DowloadToolStripMenuItem, GetType(qualera.downloadFatturepassiveSdi)),
            Tuple.Create(frm.GestioneToolStripMenuItem, GetType(qualera.downloadFatturepassiveSdi)),
            Tuple.Create(frm.AccessoAlPortaleSdiToolStripMenuItem, GetType(qualera.viewFatturepassiveSdi)),
            Tuple.Create(frm.NomeclatoreToolStripMenuItem, GetType(qualera.viewnomeclatore))}

        Dim esiti As New List(Of String)
        For Each voce In voci
            ' Dialoghi.Messaggi is shared with the watch that closes message boxes, so it is
            ' locked on every access; clearing it here ties each message to the entry just
            ' clicked.
            SyncLock Dialoghi.Messaggi
                Dialoghi.Messaggi.Clear()
            End SyncLock
            voce.Item1.PerformClick()
            Application.DoEvents()
            ' Matches on the exact runtime type, so a form of a derived type would count as not
            ' opened.
            Dim aperta = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType() Is voce.Item2)
            ' The watch closes a message box within half a second.
            Threading.Thread.Sleep(700)
            ' A second pump after the wait lets whatever the form did meanwhile run before the
            ' messages are read.
            Application.DoEvents()
            SyncLock Dialoghi.Messaggi
                If aperta Is Nothing OrElse Dialoghi.Messaggi.Count > 0 OrElse frm.IsDisposed Then
                    ' An entry with no window and no messages gives, for example, "Soggetti:
                    ' nessuna finestra " followed by an empty join.
                    esiti.Add(voce.Item1.Text & ": " & If(aperta Is Nothing, "nessuna finestra ", "") & String.Join(" | ", Dialoghi.Messaggi))
                End If
            End SyncLock
            ' Closing the form matters for entries that share a type: a leftover
            ' downloadFatturepassiveSdi would otherwise be found for the next entry.
            If aperta IsNot Nothing Then aperta.Close()
            Application.DoEvents()
            ' Once the menu is gone its items cannot open anything more; the failure is already in
            ' esiti.
            If frm.IsDisposed Then Exit For
        Next

        Assert.Empty(esiti)

        ' Gestione first, then Dowload: Dowload shows a window that downloads.
        frm.GestioneToolStripMenuItem.PerformClick()
        ' Both clicks may leave a window open, so the check only needs one of them to have
        ' abilitaAruba set.
        frm.DowloadToolStripMenuItem.PerformClick()
        Application.DoEvents()
        Dim aperte = Application.OpenForms.OfType(Of qualera.downloadFatturepassiveSdi)().ToList()
        Assert.Contains(aperte, Function(f) f.abilitaAruba)
        ' Closes every matching window before the menu itself.
        aperte.ForEach(Sub(f) f.Close())
        frm.Close()
    End Sub

End Class
