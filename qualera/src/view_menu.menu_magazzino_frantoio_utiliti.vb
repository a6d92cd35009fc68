' Handlers for the main menu form: nearly every menu item or button opens one window of the
' program. Many handlers first scan My.Application.OpenForms for a window of the same type, and
' sometimes also the same label text or id, then restore and raise it instead of opening a second
' copy. Some openings are gated: a default warehouse must exist (read through
' manager_tabella_magazzini.record_predefinito with stringa_di_connesione), the license globals
' must pass three checks in order, or info_account.amministratore must be True. Switching company
' takes a fixed order: decompatta clears the AZIENDA flag, salva_parametri_xml runs, this form is
' disposed, and view_avvio is shown. Timer3 keeps the title bar in step with info_account and
' My.Settings.
Imports ixtelio
Imports ixtelio.tabella_dioptions
Imports System.Data.OleDb
Imports ixtelio.manager_tabella_dioptions
Partial Public Class view_menu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Single-window pattern, reused by many handlers below: the loop stops at the first open
    ''' view_dettagli_movimenti_magazzino, restores it and raises it, and Exit Sub prevents a second
    ''' copy. Only when no such form is open is a new one created. Show is modeless, so the menu
    ''' stays usable while it is open.
    ''' </summary>
    Private Sub GeneraleToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles GeneraleToolStripMenuItem.Click
        For Each n_form As Form In My.Application.OpenForms
            If TypeOf n_form Is view_dettagli_movimenti_magazzino Then
                ' Setting Normal first matters for a minimized window, which BringToFront alone
                ' would leave minimized. A maximized window is also returned to normal size.
                n_form.WindowState = FormWindowState.Normal
                n_form.BringToFront()
                Exit Sub
            End If
        Next
        Dim n_view_dettagli_movimenti_magazzino As New view_dettagli_movimenti_magazzino

        n_view_dettagli_movimenti_magazzino.Show()
    End Sub

    Private Sub RiepilogoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles RiepilogoToolStripMenuItem.Click

    End Sub

    ''' <summary>
    ''' This needs a default warehouse. record_predefinito gives Nothing when none is set, and then
    ''' only the message is shown. Any exception in this handler is caught and its message is shown.
    ''' </summary>
    Private Sub CreaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CreaToolStripMenuItem.Click
        ' The Try covers both the warehouse lookup and the creation of the window, so a database
        ' error or a failing form constructor ends as a message box instead of an unhandled
        ' exception.
        Try
            Dim obj_magazzeno_predefinito As New tabella_magazzini
            Dim manager_obj_magazzeno_predefinito As New manager_tabella_magazzini(stringa_di_connesione)
            obj_magazzeno_predefinito = manager_obj_magazzeno_predefinito.record_predefinito
            If IsNothing(obj_magazzeno_predefinito) = False Then

                ' The reuse check runs only after a default warehouse is found, so with no default
                ' set even an already open view_dettagli_fondi_pendenti is not brought forward.
                For Each n_form As Form In My.Application.OpenForms
                    If TypeOf n_form Is view_dettagli_fondi_pendenti Then
                        n_form.WindowState = FormWindowState.Normal
                        n_form.BringToFront()
                        Exit Sub
                    End If
                Next
                Dim n_view_dettagli_fondi_pendenti As New view_dettagli_fondi_pendenti
                ' ShowDialog makes this window modal, unlike most windows opened here, so the menu
                ' is blocked until it closes. The warehouse record is used only as a gate and is
                ' not passed to the window.
                n_view_dettagli_fondi_pendenti.ShowDialog()


            Else
                MsgBox("Specificare prima un magazzino predefinito", MsgBoxStyle.Exclamation, "Errore")
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore")
        End Try

    End Sub

    ''' <summary>
    ''' This handler has no open-forms check, so each click adds another summary window.
    ''' </summary>
    Private Sub RiepilogoToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles RiepilogoToolStripMenuItem1.Click

        Dim n_view_riepilogo_frutti_pendeti As New view_riepilogo_frutti_pendeti
        n_view_riepilogo_frutti_pendeti.Show()

    End Sub

    Private Sub GiacenzeToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles GiacenzeToolStripMenuItem.Click

    End Sub

    Private Sub toolstripcontabilita_Click(sender As System.Object, e As System.EventArgs) Handles toolstripcontabilita.Click

    End Sub

    Private Sub LavorazioniToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles LavorazioniToolStripMenuItem1.Click

        ' This handler also has no reuse check, so repeated clicks open several copies.
        Dim n_view_dettagli_tabella_lavorazioni As New view_dettagli_tabella_lavorazioni
        n_view_dettagli_tabella_lavorazioni.Show()

    End Sub

    ''' <summary>
    ''' Same single-window pattern as the handler for movements, here for view_imballo.
    ''' </summary>
    Private Sub tlimb_Click(sender As System.Object, e As System.EventArgs) Handles tlimb.Click
        For Each n_form As Form In My.Application.OpenForms
            If TypeOf n_form Is view_imballo Then
                n_form.WindowState = FormWindowState.Normal
                n_form.BringToFront()
                Exit Sub
            End If
        Next

        Dim n_view_imballo As New view_imballo

        n_view_imballo.Show()
    End Sub

    Private Sub FrantoioToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles FrantoioToolStripMenuItem.Click

    End Sub

    Private Sub CaricoOliveToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CaricoOliveToolStripMenuItem.Click

    End Sub

    Private Sub MolituraToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles MolituraToolStripMenuItem.Click

    End Sub

    Private Sub LineaDiLavorazioneToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles LineaDiLavorazioneToolStripMenuItem.Click

        ' Opened fresh on every click, with no scan of open forms.
        Dim n_view_linea_lavorazione As New view_linea_lavorazione
        n_view_linea_lavorazione.Show()
    End Sub

    Private Sub FatturatoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles FatturatoToolStripMenuItem.Click

        Dim n_view_lista_riepilogo_fatturato_mensile As New view_lista_riepilogo_fatturato_mensile
        n_view_lista_riepilogo_fatturato_mensile.Show()

    End Sub

    Private Sub PedaneToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PedaneToolStripMenuItem.Click

        Dim n_view_lista_tipo_pedane As New view_lista_tipo_pedane
        n_view_lista_tipo_pedane.Show()
    End Sub
    ''' <summary>
    ''' Runs UPDATE AZIENDA with no WHERE clause, so compattazione becomes False on every row of the
    ''' table. It uses its own connection built from stringa_di_connesione. Open sits before the
    ''' Try, so a failure to connect reaches the caller. A failure of the UPDATE is caught, the
    ''' connection is closed and the method returns quietly.
    ''' </summary>
    Private Sub decompatta()


        Dim conn As New OleDbConnection(stringa_di_connesione)
        conn.Open()
        Try
            Dim command As New OleDbCommand
            command.CommandText = "UPDATE AZIENDA set compattazione=False"
            command.Connection = conn
            command.ExecuteNonQuery()
            command = Nothing
            conn.Close()
            conn = Nothing

        Catch ex As Exception
            conn.Close()
            conn = Nothing
            Exit Sub
        End Try

    End Sub
    ''' <summary>
    ''' The order matters: the flag is cleared and the parameters are saved while this form still
    ''' exists, and only then is the form disposed. Code after Me.Dispose still runs and opens
    ''' view_avvio. If decompatta throws while opening its connection, nothing after it runs and the
    ''' form stays open.
    ''' </summary>
    Private Sub CambiaAziendaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CambiaAziendaToolStripMenuItem.Click

        decompatta()
        salva_parametri_xml()

        Me.Dispose()

        Dim n_view_avvio As New view_avvio
        n_view_avvio.Show()
    End Sub

    Private Sub AziendaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AziendaToolStripMenuItem.Click
        ' This menu entry opens view_azienda as a modal dialog with no reuse check. btnazienda
        ' below instead reuses an open one and shows it modeless.
        Dim n_view_azienda As New view_azienda
        n_view_azienda.ShowDialog()

    End Sub

    Private Sub EmailToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EmailToolStripMenuItem.Click

        Dim n_view_invio_email As New view_invio_email(False)
        n_view_invio_email.Show()
    End Sub

    ''' <summary>
    ''' Button twin of the Azienda menu entry, using the single-window pattern. A view_azienda
    ''' already opened by either path is found by type and brought forward.
    ''' </summary>
    Private Sub btnazienda_Click(sender As System.Object, e As System.EventArgs) Handles btnazienda.Click
        For Each n_form As Form In My.Application.OpenForms
            If TypeOf n_form Is view_azienda Then
                n_form.WindowState = FormWindowState.Normal
                n_form.BringToFront()
                Exit Sub
            End If
        Next

        Dim n_view_azienda As New view_azienda
        n_view_azienda.Show()
    End Sub

    Private Sub Timer2_Tick(sender As System.Object, e As System.EventArgs) Handles Timer2.Tick

    End Sub

    ''' <summary>
    ''' Single-window pattern for the traceability list.
    ''' </summary>
    Private Sub TracciabilitàToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles TracciabilitàToolStripMenuItem.Click


        For Each n_form As Form In My.Application.OpenForms
            If TypeOf n_form Is view_lista_tracciabilità_frantoio Then
                n_form.WindowState = FormWindowState.Normal
                n_form.BringToFront()
                Exit Sub
            End If
        Next

        Dim n_view_lista_tracciabilità_frantoio As New view_lista_tracciabilità_frantoio
        n_view_lista_tracciabilità_frantoio.Show()


    End Sub

    Private Sub VenditaOlioToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles VenditaOlioToolStripMenuItem.Click

    End Sub

    ''' <summary>
    ''' Single-window pattern for the employee details window.
    ''' </summary>
    Private Sub ToolStripanagdip_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripanagdip.Click


        For Each n_form As Form In My.Application.OpenForms
            If TypeOf n_form Is view_dettagli_dipendenti Then
                n_form.WindowState = FormWindowState.Normal
                n_form.BringToFront()
                Exit Sub
            End If
        Next

        Dim n_view_dettagli_dipendenti As New view_dettagli_dipendenti
        n_view_dettagli_dipendenti.Show()

    End Sub

    Private Sub ToolStriptimbarature_Click(sender As System.Object, e As System.EventArgs) Handles ToolStriptimbarature.Click

        For Each n_form As Form In My.Application.OpenForms
            If TypeOf n_form Is view_lista_timbrature Then
                n_form.WindowState = FormWindowState.Normal
                n_form.BringToFront()
                Exit Sub
            End If
        Next

        ' No Dim: the new window is stored in n_view_lista_timbrature rather than in a local, so
        ' the reference stays reachable after this handler returns.
        n_view_lista_timbrature = New view_lista_timbrature
        n_view_lista_timbrature.Show()
    End Sub

    Private Sub CorrispettiviToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CorrispettiviToolStripMenuItem.Click
        ' Corrispettivi, Turni, LavorazioneLotti, Tutte and Giornaliere each open a new window per
        ' click, with no open-forms check.
        Dim n_view_dettagli_corrispettivi As New view_dettagli_corrispettivi
        n_view_dettagli_corrispettivi.Show()

    End Sub

    Private Sub Turni_Click(sender As System.Object, e As System.EventArgs) Handles Turni.Click
        Dim n_view_lista_turno As New view_lista_turno
        n_view_lista_turno.Show()
    End Sub

    Private Sub LavorazioneLottiToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles LavorazioneLottiToolStripMenuItem.Click

        Dim n_view_avvio_per_lavorazioni As New view_avvio_per_lavorazioni
        n_view_avvio_per_lavorazioni.Show()
    End Sub

    Private Sub TutteToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles TutteToolStripMenuItem.Click

        Dim n_view_giacenza_magazzino_registro As New view_giacenza_magazzino_registro
        n_view_giacenza_magazzino_registro.Show()
    End Sub

    Private Sub GiornaliereToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles GiornaliereToolStripMenuItem.Click

        Dim n_view_giacenze_giornaliere As New view_giacenze_giornaliere
        n_view_giacenze_giornaliere.Show()
    End Sub

    Private Sub tlsuscitaolio_Click(sender As System.Object, e As System.EventArgs) Handles tlsuscitaolio.Click

    End Sub

    Private Sub tlsuscitabiogas_Click(sender As System.Object, e As System.EventArgs) Handles tlsuscitabiogas.Click
        ' view_uscita_merce serves several kinds of exit, so matching on type alone would bring
        ' forward the wrong one. The text compared is the same string passed as the constructor's
        ' second argument, so keep the two in step when changing either.
        For Each n_form As Form In My.Application.OpenForms
            ' Only an open biogas exit window matches.
            If TypeOf n_form Is view_uscita_merce AndAlso CType(n_form, view_uscita_merce).Label10.Text = "Uscita biogas" Then
                n_form.WindowState = FormWindowState.Normal
                n_form.BringToFront()
                Exit Sub
            End If
        Next
        ' The first argument is -10 here, against -18, -24, -25 and -27 in the sibling exit
        ' handlers. Each pair of number and text must stay together.
        Dim n_view_uscita_merce As New view_uscita_merce(-10, "Uscita biogas")
        n_view_uscita_merce.Show()
    End Sub

    Private Sub tlsuscitaacua_Click(sender As System.Object, e As System.EventArgs) Handles tlsuscitaacua.Click

        ' Same reuse rule as the biogas exit, keyed on its own label text.
        For Each n_form As Form In My.Application.OpenForms
            ' Only an open vegetation water exit window matches.
            If TypeOf n_form Is view_uscita_merce AndAlso CType(n_form, view_uscita_merce).Label10.Text = "Uscita acqua di vegetazione" Then
                n_form.WindowState = FormWindowState.Normal
                n_form.BringToFront()
                Exit Sub
            End If
        Next
        ' Builds the exit window with -18 and the text that the check above compares against.
        Dim n_view_uscita_merce As New view_uscita_merce(-18, "Uscita acqua di vegetazione")
        n_view_uscita_merce.Show()
    End Sub

    Private Sub tlssposta_Click(sender As System.Object, e As System.EventArgs) Handles tlssposta.Click
        ' TravasaToolStripMenuItem opens view_sposta with identical arguments and the same type
        ' check, so either entry brings forward the single open view_sposta.
        For Each n_form As Form In My.Application.OpenForms
            If TypeOf n_form Is view_sposta Then
                n_form.WindowState = FormWindowState.Normal
                n_form.BringToFront()
                Exit Sub
            End If
        Next

        ' Opened with the neutral argument set that both move entries pass.
        Dim n_view_sposta As New view_sposta("", 0, 0, "", "", "", "", 0, 0, "")
        n_view_sposta.Show()

    End Sub

    Private Sub StatisticheToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles StatisticheToolStripMenuItem.Click

        Dim n_view_lista_movimenti_righe As New view_lista_movimenti_righe
        n_view_lista_movimenti_righe.Show()
    End Sub

    Private Sub toolstripsuperidisansa_Click(sender As System.Object, e As System.EventArgs) Handles toolstripsuperidisansa.Click

        ' Unlike the view_uscita_merce handlers, this match uses the form's own Text rather than a
        ' label. It therefore depends on view_superi_e_cali_merce setting Text from its second
        ' argument.
        For Each n_form As Form In My.Application.OpenForms
            ' Only an open pomace window matches.
            If TypeOf n_form Is view_superi_e_cali_merce AndAlso n_form.Text = "Superi di sansa" Then
                n_form.WindowState = FormWindowState.Normal
                n_form.BringToFront()
                Exit Sub
            End If
        Next
        Dim n_view_superi_e_cali_merce As New view_superi_e_cali_merce(-14, "Superi di sansa")
        n_view_superi_e_cali_merce.Show()
    End Sub

    Private Sub toolstripperditecalioli_Click(sender As System.Object, e As System.EventArgs) Handles toolstripperditecalioli.Click
        ' This handler has no reuse check, so each click opens another loss window. An open
        ' "Superi di sansa" window is never brought forward from here.
        Dim n_view_superi_e_cali_merce As New view_superi_e_cali_merce(-11, "Perdite e cali olio")
        n_view_superi_e_cali_merce.Show()
    End Sub

    Private Sub tlsspostadeclasaa_Click(sender As System.Object, e As System.EventArgs) Handles tlsspostadeclasaa.Click

    End Sub

    Private Sub tlsdeclassa_Click(sender As System.Object, e As System.EventArgs) Handles tlsdeclassa.Click
        ' DeclassaToolStripMenuItem uses the same type check and the same arguments, so both
        ' entries share one open view_declassa.
        For Each n_form As Form In My.Application.OpenForms
            If TypeOf n_form Is view_declassa Then
                n_form.WindowState = FormWindowState.Normal
                n_form.BringToFront()
                Exit Sub
            End If
        Next
        Dim n_view_declassa As New view_declassa("", 0, 0, "", "", "", "", 0, 0, "")
        n_view_declassa.Show()
    End Sub
    ''' <summary>
    ''' Reads the default warehouse outside any Try, so a database error here is not caught by this
    ''' handler. The reuse check comes after the lookup and matches on type only: an open
    ''' view_lista_recipienti is raised whatever warehouse it was opened for.
    ''' </summary>
    Private Sub tlsgestionerecipienti_Click(sender As System.Object, e As System.EventArgs) Handles tlsgestionerecipienti.Click

        Dim obj_magazzeno_predefinito As New tabella_magazzini
        Dim manager_obj_magazzeno_predefinito As New manager_tabella_magazzini(stringa_di_connesione)
        obj_magazzeno_predefinito = manager_obj_magazzeno_predefinito.record_predefinito
        manager_obj_magazzeno_predefinito = Nothing
        If IsNothing(obj_magazzeno_predefinito) = False Then

            For Each n_form As Form In My.Application.OpenForms
                If TypeOf n_form Is view_lista_recipienti Then
                    n_form.WindowState = FormWindowState.Normal
                    n_form.BringToFront()
                    Exit Sub
                End If
            Next

            ' The new list is scoped to the default warehouse through its id and name, taken from
            ' the record read above.
            Dim n_view_lista_recipienti As New view_lista_recipienti(obj_magazzeno_predefinito.id_magazzino, obj_magazzeno_predefinito.denominazione)
            n_view_lista_recipienti.Show()

            obj_magazzeno_predefinito = Nothing
        Else
            MsgBox("Attenzione non è stato specificato un magazzino predefinito", MsgBoxStyle.Exclamation, "DrateZo")
        End If

    End Sub

    Private Sub tlsuscitanocciolino_Click(sender As System.Object, e As System.EventArgs) Handles tlsuscitanocciolino.Click

        ' Same label-text reuse rule as the other exit windows, keyed on the pits text.
        For Each n_form As Form In My.Application.OpenForms
            ' Only an open pits exit window matches.
            If TypeOf n_form Is view_uscita_merce AndAlso CType(n_form, view_uscita_merce).Label10.Text = "Uscita nocciolino" Then
                n_form.WindowState = FormWindowState.Normal
                n_form.BringToFront()
                Exit Sub
            End If
        Next
        ' Built with -24. Its text must match the comparison above for the window to be reused
        ' later.
        Dim n_view_uscita_merce As New view_uscita_merce(-24, "Uscita nocciolino")
        n_view_uscita_merce.Show()

    End Sub

    Private Sub tlstipopedane_Click(sender As System.Object, e As System.EventArgs) Handles tlstipopedane.Click

        ' Opened fresh each time, with no reuse check.
        Dim n_view_lista_tp_pedane As New view_lista_tp_pedane
        n_view_lista_tp_pedane.Show()
    End Sub

    Private Sub RegoleMisceleOlioSfusoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles RegoleMisceleOlioSfusoToolStripMenuItem.Click

        Dim n_view_lista_regole_olio_sfuso As New view_lista_regole_olio_sfuso
        n_view_lista_regole_olio_sfuso.Show()
    End Sub

    Private Sub tlsvenditaolive_Click(sender As System.Object, e As System.EventArgs) Handles tlsvenditaolive.Click

        ' Reuse keyed on the olive exit label text.
        For Each n_form As Form In My.Application.OpenForms
            ' Only an open olive exit window matches.
            If TypeOf n_form Is view_uscita_merce AndAlso CType(n_form, view_uscita_merce).Label10.Text = "Uscita olive" Then
                n_form.WindowState = FormWindowState.Normal
                n_form.BringToFront()
                Exit Sub
            End If
        Next
        ' Built with -25 and the text compared above.
        Dim n_view_uscita_merce As New view_uscita_merce(-25, "Uscita olive")
        n_view_uscita_merce.Show()
    End Sub

    Private Sub TravasaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles TravasaToolStripMenuItem.Click

        ' Shares its reuse check and arguments with tlssposta, so both entries lead to the same
        ' single view_sposta.
        For Each n_form As Form In My.Application.OpenForms
            If TypeOf n_form Is view_sposta Then
                n_form.WindowState = FormWindowState.Normal
                n_form.BringToFront()
                Exit Sub
            End If
        Next

        Dim n_view_sposta As New view_sposta("", 0, 0, "", "", "", "", 0, 0, "")
        n_view_sposta.Show()
    End Sub

    Private Sub DeclassaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DeclassaToolStripMenuItem.Click

        ' Mirrors tlsdeclassa: same type check and same arguments.
        For Each n_form As Form In My.Application.OpenForms
            If TypeOf n_form Is view_declassa Then
                n_form.WindowState = FormWindowState.Normal
                n_form.BringToFront()
                Exit Sub
            End If
        Next
        Dim n_view_declassa As New view_declassa("", 0, 0, "", "", "", "", 0, 0, "")
        n_view_declassa.Show()
    End Sub

    ''' <summary>
    ''' License gates are checked in order and only the first failing one is reported: any non-empty
    ''' demo_licenza, then abbonamento_licenza equal to "NO", then piva_licenza equal to the literal
    ''' shown. The notification editor opens modally only when all three pass.
    ''' </summary>
    Private Sub ScriviMessaggioToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ScriviMessaggioToolStripMenuItem.Click
        If demo_licenza <> "" Then
            MsgBox("Attenzione in modalità demo non puoi eseguire questa operazione", MsgBoxStyle.Exclamation, "MelroNo")
        ElseIf abbonamento_licenza = "NO" Then
            MsgBox("Attenzione non puoi eseguire questa operazione perchè non hai un contratto di abbonamento", MsgBoxStyle.Exclamation, "MelroNo")
        ElseIf piva_licenza = "00000000000" Then
            MsgBox("Attenzione non puoi eseguire questa operazione perchè non hai attivato il software", MsgBoxStyle.Exclamation, "MelroNo")
        Else
            Dim n_crea_notifica As New crea_notifica
            n_crea_notifica.ShowDialog()

        End If
    End Sub

    ''' <summary>
    ''' Same three license gates in the same order as writing a message, guarding the modal
    ''' notification list.
    ''' </summary>
    Private Sub leggimessaggi_Click(sender As System.Object, e As System.EventArgs) Handles leggimessaggi.Click
        If demo_licenza <> "" Then
            MsgBox("Attenzione in modalità demo non puoi eseguire questa operazione", MsgBoxStyle.Exclamation, "MelroNo")
        ElseIf abbonamento_licenza = "NO" Then
            MsgBox("Attenzione non puoi eseguire questa operazione perchè non hai un contratto di abbonamento", MsgBoxStyle.Exclamation, "MelroNo")
        ElseIf piva_licenza = "00000000000" Then
            MsgBox("Attenzione non puoi eseguire questa operazione perchè non hai attivato il software", MsgBoxStyle.Exclamation, "MelroNo")
        Else
            Dim n_view_elenco_notifiche As New view_elenco_notifiche
            n_view_elenco_notifiche.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Log, password change and the account windows below open modally, so the menu waits until
    ''' they close.
    ''' </summary>
    Private Sub LogToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles LogToolStripMenuItem.Click

        Dim n_view_log_sistema As New view_logsistema
        n_view_log_sistema.ShowDialog()
    End Sub

    Private Sub CambiaPasswordToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CambiaPasswordToolStripMenuItem.Click

        Dim n_view_modifica_accoutn As New view_modifica_accoutn
        n_view_modifica_accoutn.ShowDialog()
    End Sub

    Private Sub CreaAccountToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CreaAccountToolStripMenuItem.Click
        ' Only administrators get the modal account creation window. Any other account sees a
        ' message and nothing opens.
        If info_account.amministratore = False Then
            MsgBox("Attenzione non sei abilitato ad eseguire questa procedura", MsgBoxStyle.Exclamation, "DrateZo")
        ElseIf info_account.amministratore = True Then
            Dim n_view_crea_account As New view_crea_account
            n_view_crea_account.ShowDialog()
        End If
    End Sub

    Private Sub ElencoAccountToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ElencoAccountToolStripMenuItem.Click
        ' Same administrator gate, guarding the modal account list.
        If info_account.amministratore = False Then
            MsgBox("Attenzione non sei abilitato ad eseguire questa procedura", MsgBoxStyle.Exclamation, "DrateZo")
        Else
            Dim n_view_lista_account As New view_lista_account
            n_view_lista_account.ShowDialog()

        End If
    End Sub

    ''' <summary>
    ''' One handler serves five split buttons, and sender is cast to ToolStripSplitButton. Attaching
    ''' a button of another type to this Handles list would throw InvalidCastException when clicked.
    ''' </summary>
    Private Sub ToolStripSplitButton1_ButtonClick(sender As System.Object, e As System.EventArgs) Handles ToolStripSplitButton1.ButtonClick, toolstripcontabilita.ButtonClick, ToolStripButton1.ButtonClick, btnmagazzino.ButtonClick, btnfruttipendenti.ButtonClick
        ' The button part opens its menu too: under Mono the arrow of a split button below the top of the vertical strip is never hit.
        CType(sender, ToolStripSplitButton).ShowDropDown()
    End Sub

    ''' <summary>
    ''' Rebuilds the whole title at each tick, so a change to info_account.user or
    ''' My.Settings.path_db shows up without reopening the form.
    ''' </summary>
    Private Sub Timer3_Tick(sender As System.Object, e As System.EventArgs) Handles Timer3.Tick

        Me.Text = " Utente: " & info_account.user & " - Database: " & My.Settings.path_db

    End Sub

    Private Sub VenditaAlBancoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles VenditaAlBancoToolStripMenuItem.Click
        ' Counter sale, SIAN list and browser windows each open a new instance per click.
        Dim n_view_vendita_al_banco As New view_vendita_al_banco
        n_view_vendita_al_banco.Show()
    End Sub

    Private Sub FileToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles FileToolStripMenuItem1.Click
        Dim n_view_elenco_invi_sian As New view_elenco_invi_sian
        n_view_elenco_invi_sian.Show()
    End Sub

    Private Sub AccessoToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles AccessoToolStripMenuItem1.Click

        Dim n_view_webbroswer As New view_webbroswer
        n_view_webbroswer.Show()
    End Sub

    Private Sub tlsgestioneopportunita_Click(sender As System.Object, e As System.EventArgs) Handles tlsgestioneopportunita.Click

        ' Single-window pattern for the opportunity list.
        For Each n_form As Form In My.Application.OpenForms
            If TypeOf n_form Is view_lista_opportunita Then
                n_form.WindowState = FormWindowState.Normal
                n_form.BringToFront()
                Exit Sub
            End If
        Next
        Dim n_view_lista_opportunita As New view_lista_opportunita
        n_view_lista_opportunita.Show()
    End Sub

    Private Sub tlsuscitabiogassufondi_Click(sender As System.Object, e As System.EventArgs) Handles tlsuscitabiogassufondi.Click
        ' Reuse keyed on the spreading label text. The constructor below gets -27 with the same
        ' text.
        For Each n_form As Form In My.Application.OpenForms
            ' Only an open pomace spreading window matches.
            If TypeOf n_form Is view_uscita_merce AndAlso CType(n_form, view_uscita_merce).Label10.Text = "Espandimento sansa" Then
                n_form.WindowState = FormWindowState.Normal
                n_form.BringToFront()
                Exit Sub
            End If
        Next

        Dim n_view_uscita_merce As New view_uscita_merce(-27, "Espandimento sansa")
        n_view_uscita_merce.Show()
    End Sub

    Private Sub ContoAcquistoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ContoAcquistoToolStripMenuItem.Click
        ' view_carico_olive serves both intake types, distinguished by idnomclatore: -4 here and
        ' -28 for Conto Terzi. The match needs both type and id, so each type keeps its own
        ' window.
        For Each n_form As Form In My.Application.OpenForms
            ' Only an open Conto Acquisto window matches.
            If TypeOf n_form Is view_carico_olive AndAlso CType(n_form, view_carico_olive).idnomclatore = -4 Then
                n_form.WindowState = FormWindowState.Normal
                n_form.BringToFront()
                Exit Sub
            End If
        Next

        Dim n_ViewCaricoOlive As New view_carico_olive
        ' idnomclatore and the label are set before Show, so the window is already tagged for the
        ' reuse check of later clicks.
        n_ViewCaricoOlive.idnomclatore = -4
        n_ViewCaricoOlive.lbltipoingesso.Text = "Conto Acquisto"
        n_ViewCaricoOlive.Show()

    End Sub

    Private Sub ContoTerziToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ContoTerziToolStripMenuItem.Click

        ' Same check as Conto Acquisto, but matching idnomclatore -28.
        For Each n_form As Form In My.Application.OpenForms
            ' Only an open Conto Terzi window matches.
            If TypeOf n_form Is view_carico_olive AndAlso CType(n_form, view_carico_olive).idnomclatore = -28 Then
                n_form.WindowState = FormWindowState.Normal
                n_form.BringToFront()
                Exit Sub
            End If
        Next

        Dim n_ViewCaricoOlive As New view_carico_olive
        ' Tagged with -28 before Show, so the check above finds this window on the next click.
        n_ViewCaricoOlive.idnomclatore = -28
        n_ViewCaricoOlive.lbltipoingesso.Text = "Conto Terzi"
        n_ViewCaricoOlive.Show()

    End Sub

End Class
