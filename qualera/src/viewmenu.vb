''' <summary>
''' Main MDI window. Each carica_* or gestione_* routine keeps at most one open copy of its form
''' type: if one exists it is brought forward, otherwise a new child is created. The Download entry
''' of the passive invoices reuses only a copy opened with the download enabled.
''' </summary>
Public Class viewmenu
    ''' <summary>
    ''' Carica_anagrafica sets the pattern for every carica_* routine below: scan the open forms for
    ''' the target type, bring a found copy forward, and otherwise create and show a new MDI child.
    ''' Any exception, whether from building the form or from showing it, ends in the catch with a
    ''' message box, and the menu window stays open.
    ''' </summary>
    Private Sub carica_anagrafica()
        Try
            ' Application.OpenForms holds every open form of the application, MDI children
            ' included, so an already open copy is found and no second one is created.
            For Each modulo As Form In Application.OpenForms
                ' TypeOf ... Is also matches classes derived from viewanagrafica, so an open
                ' instance of a subclass would be reused in place of a new viewanagrafica.
                If TypeOf modulo Is viewanagrafica Then
                    ' Setting Normal restores a minimized child so BringToFront makes it visible;
                    ' it also un-maximizes a child that was maximized.
                    modulo.WindowState = FormWindowState.Normal
                    modulo.BringToFront()
                    ' Leaving here skips the creation below, which is what keeps the form to a
                    ' single instance.
                    Exit Sub
                End If
            Next
            ' A new form is built only after the loop has finished, so Application.OpenForms is
            ' not changed while it is being enumerated.
            Dim modulo_anagrafica As New viewanagrafica
            modulo_anagrafica.StartPosition = FormStartPosition.CenterScreen
            ' Assigning MdiParent only works because Load has already made this form an MDI
            ' container; otherwise Windows Forms throws.
            modulo_anagrafica.MdiParent = Me
            modulo_anagrafica.Show()
        Catch ex As Exception
            ' The exception is shown and not rethrown, so a failure to open one child leaves the
            ' menu and the other children usable.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub
    ''' <summary>
    ''' Contatti are matched by form type only, so an open copy is reused whatever record it is
    ''' showing at the moment.
    ''' </summary>
    Private Sub carica_contatti()
        Try
            For Each modulo As Form In Application.OpenForms
                If TypeOf modulo Is view_contatti Then
                    modulo.WindowState = FormWindowState.Normal
                    modulo.BringToFront()
                    Exit Sub
                End If
            Next
            ' If the constructor throws, no child is attached and the catch below reports the
            ' error.
            Dim contatti As New view_contatti
            contatti.StartPosition = FormStartPosition.CenterScreen
            contatti.MdiParent = Me
            contatti.Show()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub
    ''' <summary>
    ''' The type tested in the loop and the type created must be the same class; if they ever
    ''' differ, every click opens another copy, because the new form is never found.
    ''' </summary>
    Private Sub carica_fondi_soggetti()
        Try
            For Each modulo As Form In Application.OpenForms
                If TypeOf modulo Is view_fondi_soggetto Then
                    modulo.WindowState = FormWindowState.Normal
                    modulo.BringToFront()
                    Exit Sub
                End If
            Next
            Dim fondi_soggetti As New view_fondi_soggetto
            fondi_soggetti.StartPosition = FormStartPosition.CenterScreen
            fondi_soggetti.MdiParent = Me
            fondi_soggetti.Show()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub
    ''' <summary>
    ''' Exit Sub inside the loop leaves both the For Each and the Try at once. There is no Finally,
    ''' so nothing else runs once a copy is found.
    ''' </summary>
    Private Sub carica_targhe_mezzi()
        Try
            For Each modulo As Form In Application.OpenForms
                If TypeOf modulo Is view_targhemezzi Then
                    modulo.WindowState = FormWindowState.Normal
                    modulo.BringToFront()
                    Exit Sub
                End If
            Next
            Dim targhemezzi As New view_targhemezzi
            targhemezzi.StartPosition = FormStartPosition.CenterScreen
            targhemezzi.MdiParent = Me
            targhemezzi.Show()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub
    ''' <summary>
    ''' Show is non-modal, so this routine returns as soon as the window appears and the menu stays
    ''' usable beside it.
    ''' </summary>
    Private Sub carica_indirizzi_aggiuntivi()
        Try
            For Each modulo As Form In Application.OpenForms
                If TypeOf modulo Is view_altriindirizzi Then
                    modulo.WindowState = FormWindowState.Normal
                    modulo.BringToFront()
                    Exit Sub
                End If
            Next
            Dim altriindirizzi As New view_altriindirizzi
            altriindirizzi.StartPosition = FormStartPosition.CenterScreen
            altriindirizzi.MdiParent = Me
            altriindirizzi.Show()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try

    End Sub
    ''' <summary>
    ''' Articoli follow the same lookup-or-create steps, keyed on view_articoli.
    ''' </summary>
    Private Sub carica_articoli()
        Try
            For Each modulo As Form In Application.OpenForms
                If TypeOf modulo Is view_articoli Then
                    modulo.WindowState = FormWindowState.Normal
                    modulo.BringToFront()
                    Exit Sub
                End If
            Next
            Dim articoli As New view_articoli
            articoli.StartPosition = FormStartPosition.CenterScreen
            articoli.MdiParent = Me
            articoli.Show()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub
    ''' <summary>
    ''' viewImballi and viewsottoimballi are separate types, so the Imballi and Sottoimballi entries
    ''' can each have one copy open at the same time.
    ''' </summary>
    Private Sub carica_imballi()
        Try
            For Each modulo As Form In Application.OpenForms
                If TypeOf modulo Is viewImballi Then
                    modulo.WindowState = FormWindowState.Normal
                    modulo.BringToFront()
                    Exit Sub
                End If
            Next
            Dim imballi As New viewImballi
            imballi.StartPosition = FormStartPosition.CenterScreen
            imballi.MdiParent = Me
            imballi.Show()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub
    ''' <summary>
    ''' The lookup for sottoimballi matches only viewsottoimballi, never viewImballi.
    ''' </summary>
    Private Sub carica_sottoimballi()
        Try
            For Each modulo As Form In Application.OpenForms
                If TypeOf modulo Is viewsottoimballi Then
                    modulo.WindowState = FormWindowState.Normal
                    modulo.BringToFront()
                    Exit Sub
                End If
            Next
            Dim sottoimballi As New viewsottoimballi
            sottoimballi.StartPosition = FormStartPosition.CenterScreen
            sottoimballi.MdiParent = Me
            sottoimballi.Show()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub
    ''' <summary>
    ''' The Recipienti entry opens view_dettagli_recipienti, and the single-copy check is keyed on
    ''' that type.
    ''' </summary>
    Private Sub carica_recipienti()
        Try
            For Each modulo As Form In Application.OpenForms
                If TypeOf modulo Is view_dettagli_recipienti Then
                    modulo.WindowState = FormWindowState.Normal
                    modulo.BringToFront()
                    Exit Sub
                End If
            Next
            Dim recipienti As New view_dettagli_recipienti
            recipienti.StartPosition = FormStartPosition.CenterScreen
            recipienti.MdiParent = Me
            recipienti.Show()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub
    ''' <summary>
    ''' Lotti is the one list form here whose constructor takes arguments.
    ''' </summary>
    Private Sub carica_lotti()
        Try
            For Each modulo As Form In Application.OpenForms
                ' An open view_lotti is reused whatever arguments it was constructed with. If
                ' another part of the program opened one with other values, this entry brings that
                ' copy forward instead of creating one with (0, 0, 0).
                If TypeOf modulo Is view_lotti Then
                    modulo.WindowState = FormWindowState.Normal
                    modulo.BringToFront()
                    Exit Sub
                End If
            Next
            ' The three zeros are passed as they stand; a new copy is created with them only when
            ' no view_lotti is open.
            Dim lotti As New view_lotti(0, 0, 0)
            lotti.StartPosition = FormStartPosition.CenterScreen
            lotti.MdiParent = Me
            lotti.Show()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub
    ''' <summary>
    ''' Tipo documenti uses the same pattern and the same error title as every other routine here.
    ''' </summary>
    Private Sub carica_tipodocumenti()
        Try
            For Each modulo As Form In Application.OpenForms
                If TypeOf modulo Is view_tipodocumento Then
                    modulo.WindowState = FormWindowState.Normal
                    modulo.BringToFront()
                    Exit Sub
                End If
            Next
            Dim tipodocumenti As New view_tipodocumento
            tipodocumenti.StartPosition = FormStartPosition.CenterScreen
            tipodocumenti.MdiParent = Me
            tipodocumenti.Show()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub
    ''' <summary>
    ''' Nomeclatore keeps one copy of viewnomeclatore.
    ''' </summary>
    Private Sub carica_nomeclatore()
        Try
            For Each modulo As Form In Application.OpenForms
                If TypeOf modulo Is viewnomeclatore Then
                    modulo.WindowState = FormWindowState.Normal
                    modulo.BringToFront()
                    Exit Sub
                End If
            Next
            Dim nomeclatore As New viewnomeclatore
            nomeclatore.StartPosition = FormStartPosition.CenterScreen
            nomeclatore.MdiParent = Me
            nomeclatore.Show()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub
    ''' <summary>
    ''' Opportunita keeps one copy of view_lista_opportunita.
    ''' </summary>
    Private Sub carica_opportunita()
        Try
            For Each modulo As Form In Application.OpenForms
                If TypeOf modulo Is view_lista_opportunita Then
                    modulo.WindowState = FormWindowState.Normal
                    modulo.BringToFront()
                    Exit Sub
                End If
            Next
            Dim opportunita As New view_lista_opportunita
            opportunita.StartPosition = FormStartPosition.CenterScreen
            opportunita.MdiParent = Me
            opportunita.Show()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub
    ''' <summary>
    ''' Documenti keeps one copy of viewdocumentiGest.
    ''' </summary>
    Private Sub carica_documenti()
        Try
            For Each modulo As Form In Application.OpenForms
                If TypeOf modulo Is viewdocumentiGest Then
                    modulo.WindowState = FormWindowState.Normal
                    modulo.BringToFront()
                    Exit Sub
                End If
            Next
            Dim documenti As New viewdocumentiGest
            documenti.StartPosition = FormStartPosition.CenterScreen
            documenti.MdiParent = Me
            documenti.Show()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub
    ''' <summary>
    ''' The Download entry differs from the other routines: it reuses an open copy only when that
    ''' copy has abilitaAruba set.
    ''' </summary>
    Private Sub carica_fatture_passive_sdi()
        Try
            For Each modulo As Form In Application.OpenForms
                ' AndAlso stops the test after a failed TypeOf, so CType runs only on a
                ' downloadFatturepassiveSdi. With And, both sides would be evaluated, and any
                ' other open form would throw an InvalidCastException here.
                If TypeOf modulo Is downloadFatturepassiveSdi AndAlso CType(modulo, downloadFatturepassiveSdi).abilitaAruba Then
                    modulo.WindowState = FormWindowState.Normal
                    modulo.BringToFront()
                    Exit Sub
                End If
            Next
            ' The flag is set before Show, so it is already in place when the form loads.
            Dim documentiFatpasSdi As New downloadFatturepassiveSdi
            ' Only the Download entry sets abilitaAruba, so it reuses only an open copy opened with it:
            ' a copy opened from Gestione has no download, and a new one is opened beside it.
            documentiFatpasSdi.abilitaAruba = True
            documentiFatpasSdi.StartPosition = FormStartPosition.CenterScreen
            documentiFatpasSdi.MdiParent = Me
            documentiFatpasSdi.Show()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub
    ''' <summary>
    ''' Gestione opens the same form class as Download but never sets abilitaAruba, so a copy it
    ''' creates keeps the property's default value.
    ''' </summary>
    Private Sub gestione_fatture_passive_sdi()
        Try
            ' When several downloadFatturepassiveSdi forms are open, for example after Gestione
            ' and then Download were each clicked once, the first match in Application.OpenForms
            ' is the one brought forward.
            For Each modulo As Form In Application.OpenForms
                ' This check finds a form opened from the Download entry as well, and then shows
                ' that one instead of a copy without abilitaAruba.
                If TypeOf modulo Is downloadFatturepassiveSdi Then
                    modulo.WindowState = FormWindowState.Normal
                    modulo.BringToFront()
                    Exit Sub
                End If
            Next
            ' A new copy is made only when no downloadFatturepassiveSdi of either kind is open.
            Dim documentiFatpasSdi As New downloadFatturepassiveSdi
            documentiFatpasSdi.StartPosition = FormStartPosition.CenterScreen
            documentiFatpasSdi.MdiParent = Me
            documentiFatpasSdi.Show()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub
    ''' <summary>
    ''' Accesso al portale keeps one copy of viewFatturepassiveSdi, separate from the download form
    ''' class.
    ''' </summary>
    Private Sub carica_portaleFattureSdi()
        Try
            For Each modulo As Form In Application.OpenForms
                ' The portal uses its own form type, so it can be open at the same time as the
                ' download form.
                If TypeOf modulo Is viewFatturepassiveSdi Then
                    modulo.WindowState = FormWindowState.Normal
                    modulo.BringToFront()
                    Exit Sub
                End If
            Next

            ' No flag is set on the portal form; it is created like the plain list forms.
            Dim documentiFattureSdi As New viewFatturepassiveSdi
            documentiFattureSdi.StartPosition = FormStartPosition.CenterScreen
            documentiFattureSdi.MdiParent = Me
            documentiFattureSdi.Show()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub
    ''' <summary>
    ''' Each menu handler only forwards to its routine, so single-copy behaviour and error reporting
    ''' are the same whichever entry is clicked.
    ''' </summary>
    Private Sub SoggettiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SoggettiToolStripMenuItem.Click
        carica_anagrafica()

    End Sub

    ''' <summary>
    ''' Load runs before the menu can be used, so both assignments are in place before any child
    ''' form is created.
    ''' </summary>
    Private Sub viewmenu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The current year is copied from the user settings once, when the menu loads; later
        ' changes to the setting are not picked up until the next load.
        mdlvariabilidiconfigurazione.annoincorso = My.Settings.anno_esercizio_incorso
        ' This must be true before any menu click, because every child form sets MdiParent = Me.
        Me.IsMdiContainer = True
    End Sub
    ''' <summary>
    ''' The Contatti click is bound through the Handles clause.
    ''' </summary>
    Private Sub ContattiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContattiToolStripMenuItem.Click
        carica_contatti()
    End Sub

    Private Sub FondiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FondiToolStripMenuItem.Click
        carica_fondi_soggetti()
    End Sub

    Private Sub TargheToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TargheToolStripMenuItem.Click
        carica_targhe_mezzi()
    End Sub

    Private Sub IndirizziAggiuntiviToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IndirizziAggiuntiviToolStripMenuItem.Click
        carica_indirizzi_aggiuntivi()
    End Sub

    Private Sub ArticoliToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArticoliToolStripMenuItem.Click
        carica_articoli()
    End Sub

    Private Sub RecipientiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RecipientiToolStripMenuItem.Click
        carica_recipienti()
    End Sub

    ''' <summary>
    ''' Handles binds to the designer field by its exact name, here with the trailing 1. If the menu
    ''' item is renamed, this clause must be updated, or the click does nothing.
    ''' </summary>
    Private Sub ImballiToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImballiToolStripMenuItem1.Click
        carica_imballi()
    End Sub

    ''' <summary>
    ''' Sottoimballi is bound the same way, through a field name with a trailing 1.
    ''' </summary>
    Private Sub SottoimballiToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SottoimballiToolStripMenuItem1.Click
        carica_sottoimballi()
    End Sub

    Private Sub LottiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LottiToolStripMenuItem.Click
        carica_lotti()
    End Sub

    Private Sub TipoDocumentiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TipoDocumentiToolStripMenuItem.Click
        carica_tipodocumenti()
    End Sub

    Private Sub NomeclatoreToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NomeclatoreToolStripMenuItem.Click
        carica_nomeclatore()
    End Sub

    Private Sub OpportunitàToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpportunitàToolStripMenuItem.Click
        carica_opportunita()
    End Sub

    Private Sub DocumentiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DocumentiToolStripMenuItem.Click
        carica_documenti()
    End Sub

    Private Sub GestioneFatturePassiveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' The Dowload item (spelled as the field is named) leads to the copy with the download
    ''' enabled.
    ''' </summary>
    Private Sub DowloadToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DowloadToolStripMenuItem.Click
        carica_fatture_passive_sdi()
    End Sub

    ''' <summary>
    ''' Gestione leads to the copy without the flag, or to any copy already open.
    ''' </summary>
    Private Sub GestioneToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GestioneToolStripMenuItem.Click
        gestione_fatture_passive_sdi()
    End Sub

    ''' <summary>
    ''' The portal entry opens its own form type, independent of the two entries above.
    ''' </summary>
    Private Sub AccessoAlPortaleSdiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AccessoAlPortaleSdiToolStripMenuItem.Click
        carica_portaleFattureSdi()
    End Sub

    ''' <summary>
    ''' This handler reads the stored e-invoicing credentials for company 1 and, when both are
    ''' present, asks managerSDI to run an authentication test with them. Unlike the carica_*
    ''' routines, an error here closes the main window.
    ''' </summary>
    Private Sub TestaUTToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TestaUTToolStripMenuItem.Click
        Try

            ' The SDI manager is created up front, but it is used only in the branch where both
            ' credentials are present.
            Dim oManagerSDI As New managerSDI
            Dim oManagedb As New manager_bancadati
            ' The model serves first as the lookup key and is then replaced by the record that the
            ' database layer returns.
            Dim oModelAzienda As New model_azienda
            ' The company record is always read with id 1, whatever company is in use.
            oModelAzienda.id_azienda = 1
            ' The connection is opened only for the single record read and is closed straight
            ' after.
            oManagedb.apri_connessione()
            Try
                ' The returned object replaces the model, so the credential fields read below come
                ' from the database, not from the instance built above.
                oModelAzienda = oManagedb.dettagli_record_tabella_azienda(oModelAzienda)
            Finally
                ' Finally closes the connection even when the read throws. The exception then
                ' carries on to the outer catch, which closes the window.
                oManagedb.chiudi_connessione()
            End Try

            ' Both user and password must be non-empty. A Nothing value compares equal to "" in
            ' Visual Basic, so missing fields also go to the warning branch. And evaluates both
            ' sides, which is harmless here.
            If oModelAzienda.user_fattura_elettronica <> "" And oModelAzienda.password_fattura_elettronica <> "" Then

                ' Only this branch contacts the e-invoicing service with the stored credentials.
                oManagerSDI.AutentificazioneTest(oModelAzienda.user_fattura_elettronica, oModelAzienda.password_fattura_elettronica)
            Else
                ' Missing credentials only produce a warning; the window stays open and no service
                ' call is made.
                MsgBox("Attenzione configurare user e password", MsgBoxStyle.Critical, "DrateZo")

            End If
        Catch ex As Exception
            ' Every exception in this handler ends here, whether from the database read or from
            ' AutentificazioneTest. It is shown without a title or icon, unlike the other
            ' routines.
            MsgBox(ex.Message)
            ' BeginInvoke queues Close to run after this click handler has returned, so the form
            ' is not closed from inside its own menu event. Closing the MDI parent also closes its
            ' open child forms.
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
        End Try
    End Sub
End Class
