' Menu handlers of the main form open the program's other windows and run a few upkeep tasks. The
' three milling entries first look up the default processing line and its oil article. They open
' the milling window only when that article's third-party flag fits the chosen kind of milling;
' otherwise the user is sent to the line list. Several items reuse an already open window of the
' same type, and the shared outgoing-goods window is told apart by its caption. The database
' backup zips the data file and uploads it asynchronously, with two callbacks driving and then
' hiding ProgressBar1, while the working year picked through LinkLabel1 is saved in the settings
' and enables or disables the toolbar and menu.
Imports System.Data.OleDb
Imports Ionic.Zip
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports Microsoft.Reporting.WinForms
Imports ixtelio
Imports System.IO.Ports
Imports System.Net
Imports System.Net.Mail
Partial Public Class view_menu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Milling on purchase. Only one milling window can be open at a time: if one exists, whatever
    ''' kind it was opened as, it is restored and brought forward, and no line check or new window
    ''' follows.
    ''' </summary>
    Private Sub MolituraCAcqusitoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MolituraCAcqusitoToolStripMenuItem.Click
        For Each ofrm As System.Windows.Forms.Form In My.Application.OpenForms
            If TypeOf ofrm Is view_molitura_olive Then
                ofrm.WindowState = FormWindowState.Normal
                ofrm.BringToFront()
                Exit Sub
            End If
        Next

        Dim objlineaLavoro As New ixtelio.tabella_linea_lavorazione
        Dim objmanagerlineaLavorazione As New ixtelio.manager_tabella_linea_lavorazione(stringa_di_connesione)
        ' record_predefinito gives the default processing line; Nothing means no line is marked as
        ' default yet, which the Else branch below handles.
        objlineaLavoro = objmanagerlineaLavorazione.record_predefinito()
        objmanagerlineaLavorazione = Nothing
        If Not IsNothing(objlineaLavoro) Then
            'verifica se la linea attiva è conto terzi oppure no
            Dim objregistroarticoli As New tabella_articoli
            ' The line's fk_olio is used as the product id, so the article read back is the oil
            ' that line produces, and its conto_terzi flag decides whether the line fits this kind
            ' of milling.
            objregistroarticoli.id_prodotto = objlineaLavoro.fk_olio
            Dim objmanagerarticoli As New manager_tabella_articoli(stringa_di_connesione)
            objregistroarticoli = objmanagerarticoli.dettagli_record(objregistroarticoli)
            objmanagerarticoli = Nothing
            ' Purchase milling needs a line whose oil is not third-party. Otherwise the line list
            ' opens as a modal dialog with formmolituracaq set and column index 19 shown. The
            ' handler then returns without a milling window, so the menu item must be chosen again
            ' after changing the default.
            If objregistroarticoli.conto_terzi = True Then
                MsgBox("Attenzione predefinire una linea che non sia conto terzi", MsgBoxStyle.Exclamation, "MellaDex")
                objregistroarticoli = Nothing
                objlineaLavoro = Nothing
                Dim vistalineaLavorazione As New view_linea_lavorazione
                vistalineaLavorazione.formmolituracaq = True
                vistalineaLavorazione.dtgrid.Columns(19).Visible = True
                vistalineaLavorazione.ShowDialog()
                Exit Sub
            End If
        Else
            ' With no default line at all, the plain line list opens so one can be chosen, and the
            ' handler ends here too.
            MsgBox("Attenzione predefinire prima una linea di lavorazione", MsgBoxStyle.Exclamation, "DrateZo")
            objlineaLavoro = Nothing
            Dim vistalineaLavorazione As New view_linea_lavorazione
            vistalineaLavorazione.ShowDialog()
            Exit Sub
        End If
        objlineaLavoro = Nothing
        ' Reached only with a default line whose oil is not third-party. The window is set up
        ' before Show: Label27 and the cost field hidden, idnomeclatore set to this movement's
        ' code -8, and the caption written into lblcaus.
        Dim frm As New view_molitura_olive
        frm.Label27.Visible = False
        frm.txtcostomolitura.Visible = False
        frm.idnomeclatore = -8
        frm.lblcaus.Text = "Molitura C/Acquisto"
        frm.Show()
    End Sub

    ''' <summary>
    ''' The stores and funds summaries open a new modeless window on every click, with no check for
    ''' one already open.
    ''' </summary>
    Private Sub MagazzinoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MagazzinoToolStripMenuItem.Click
        Dim frm As New view_lista_riepilogo_magazzino
        frm.Show()
    End Sub

    Private Sub FondiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FondiToolStripMenuItem.Click
        Dim frm As New view_vista_riepilogo_fondi
        frm.Show()
    End Sub

    ''' <summary>
    ''' Third-party milling with immediate return: the same checks as the purchase handler with the
    ''' condition inverted, so the default line's oil must be flagged conto_terzi.
    ''' </summary>
    Private Sub RestituzioneImmediataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RestituzioneImmediataToolStripMenuItem.Click
        For Each ofrm As System.Windows.Forms.Form In My.Application.OpenForms
            If TypeOf ofrm Is view_molitura_olive Then
                ofrm.WindowState = FormWindowState.Normal
                ofrm.BringToFront()
                Exit Sub
            End If
        Next

        Dim objlineaLavoro As New ixtelio.tabella_linea_lavorazione
        Dim objmanagerlineaLavorazione As New ixtelio.manager_tabella_linea_lavorazione(stringa_di_connesione)
        objlineaLavoro = objmanagerlineaLavorazione.record_predefinito()
        objmanagerlineaLavorazione = Nothing
        If Not IsNothing(objlineaLavoro) Then
            'verifica se la linea attiva è conto terzi oppure no
            Dim objregistroarticoli As New tabella_articoli
            objregistroarticoli.id_prodotto = objlineaLavoro.fk_olio
            Dim objmanagerarticoli As New manager_tabella_articoli(stringa_di_connesione)
            objregistroarticoli = objmanagerarticoli.dettagli_record(objregistroarticoli)
            objmanagerarticoli = Nothing
            If objregistroarticoli.conto_terzi = False Then
                MsgBox("Attenzione predefinire una linea conto terzi", MsgBoxStyle.Exclamation, "MellaDex")
                objregistroarticoli = Nothing
                objlineaLavoro = Nothing
                Dim vistalineaLavorazione As New view_linea_lavorazione
                ' formmoliturct marks which milling entry sent the user to the line list; the
                ' purchase and take-in-charge handlers set formmolituracaq and formmolituractpc
                ' instead.
                vistalineaLavorazione.formmoliturct = True
                vistalineaLavorazione.dtgrid.Columns(19).Visible = True
                vistalineaLavorazione.ShowDialog()
                Exit Sub
            End If
        Else
            MsgBox("Attenzione predefinire prima una linea di lavorazione", MsgBoxStyle.Exclamation, "DrateZo")
            objlineaLavoro = Nothing
            Dim vistalineaLavorazione As New view_linea_lavorazione
            vistalineaLavorazione.ShowDialog()
            Exit Sub
        End If
        objlineaLavoro = Nothing
        Dim frm As New view_molitura_olive
        ' Button6 is disabled only in this variant, and code -30 separates it from the
        ' take-in-charge variant, which uses -31 in the same window.
        frm.Button6.Enabled = False
        frm.idnomeclatore = -30
        frm.lblcaus.Text = "Molitura C/Terzi con restituzione immediata"
        frm.Show()
    End Sub

    ''' <summary>
    ''' Third-party milling with take-in-charge. It matches the immediate-return handler except for
    ''' the flag set on the line list, the code -31 and the caption, and it leaves Button6 enabled.
    ''' </summary>
    Private Sub PresaincaricoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PresaincaricoToolStripMenuItem.Click
        For Each ofrm As System.Windows.Forms.Form In My.Application.OpenForms
            If TypeOf ofrm Is view_molitura_olive Then
                ofrm.WindowState = FormWindowState.Normal
                ofrm.BringToFront()
                Exit Sub
            End If
        Next
        Dim objlineaLavoro As New ixtelio.tabella_linea_lavorazione
        Dim objmanagerlineaLavorazione As New ixtelio.manager_tabella_linea_lavorazione(stringa_di_connesione)
        objlineaLavoro = objmanagerlineaLavorazione.record_predefinito()
        objmanagerlineaLavorazione = Nothing
        If Not IsNothing(objlineaLavoro) Then
            'verifica se la linea attiva è conto terzi oppure no
            Dim objregistroarticoli As New tabella_articoli
            objregistroarticoli.id_prodotto = objlineaLavoro.fk_olio
            Dim objmanagerarticoli As New manager_tabella_articoli(stringa_di_connesione)
            objregistroarticoli = objmanagerarticoli.dettagli_record(objregistroarticoli)
            objmanagerarticoli = Nothing
            If objregistroarticoli.conto_terzi = False Then
                MsgBox("Attenzione predefinire una linea conto terzi", MsgBoxStyle.Exclamation, "MellaDex")
                objregistroarticoli = Nothing
                objlineaLavoro = Nothing
                Dim vistalineaLavorazione As New view_linea_lavorazione
                vistalineaLavorazione.formmolituractpc = True
                vistalineaLavorazione.dtgrid.Columns(19).Visible = True
                vistalineaLavorazione.ShowDialog()
                Exit Sub
            End If
        Else
            MsgBox("Attenzione predefinire prima una linea di lavorazione", MsgBoxStyle.Exclamation, "DrateZo")
            objlineaLavoro = Nothing
            Dim vistalineaLavorazione As New view_linea_lavorazione
            vistalineaLavorazione.ShowDialog()
            Exit Sub
        End If
        objlineaLavoro = Nothing
        Dim frm As New view_molitura_olive
        frm.idnomeclatore = -31
        frm.lblcaus.Text = "Molitura C/Terzi con presa in carico"
        frm.Show()
    End Sub

    Private Sub tsltrasfsansa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsltrasfsansa.Click
        ' All six oil and pomace movements share view_uscita_merce. Only an open window of the same
        ' movement (its caption) is brought forward.
        For Each ofrm As System.Windows.Forms.Form In My.Application.OpenForms
            ' The caption compared here must match the one passed to the constructor below
            ' exactly, or a second window for the same movement would open instead of the existing
            ' one being raised.
            If TypeOf ofrm Is view_uscita_merce AndAlso CType(ofrm, view_uscita_merce).Label10.Text = "Trasferimento sansa" Then
                ofrm.WindowState = FormWindowState.Normal
                ofrm.BringToFront()
                Exit Sub
            End If
        Next
        ' The constructor takes the movement code and the caption; this movement enables the
        ' destination-store button and disables Button2.
        Dim frm As New view_uscita_merce(-33, "Trasferimento sansa")
        frm.btnmagdest.Enabled = True
        frm.Button2.Enabled = False
        frm.Show()
    End Sub

    Private Sub tlsvendol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsvendol.Click
        For Each ofrm As System.Windows.Forms.Form In My.Application.OpenForms
            If TypeOf ofrm Is view_uscita_merce AndAlso CType(ofrm, view_uscita_merce).Label10.Text = "Uscita olio" Then
                ofrm.WindowState = FormWindowState.Normal
                ofrm.BringToFront()
                Exit Sub
            End If

        Next
        ' Oil exit uses code -9 and shows ToolStripButton1 and Panel3.
        Dim frm As New view_uscita_merce(-9, "Uscita olio")
        frm.ToolStripButton1.Visible = True
        frm.Panel3.Visible = True
        frm.Show()
    End Sub

    Private Sub tlstsferimentoterz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlstsferimentoterz.Click
        For Each ofrm As System.Windows.Forms.Form In My.Application.OpenForms
            If TypeOf ofrm Is view_uscita_merce AndAlso CType(ofrm, view_uscita_merce).Label10.Text = "Trasferimento olio a terzista" Then
                ofrm.WindowState = FormWindowState.Normal
                ofrm.BringToFront()
                Exit Sub
            End If
        Next
        ' Oil transfer to a third-party processor shows ToolStripButton1 but leaves Panel3 as the
        ' form sets it.
        Dim frm As New view_uscita_merce(-34, "Trasferimento olio a terzista")
        frm.ToolStripButton1.Visible = True
        frm.Show()
    End Sub

    Private Sub tlstrassansaterz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlstrassansaterz.Click
        For Each ofrm As System.Windows.Forms.Form In My.Application.OpenForms
            If TypeOf ofrm Is view_uscita_merce AndAlso CType(ofrm, view_uscita_merce).Label10.Text = "Trasferimento sansa a terzista" Then
                ofrm.WindowState = FormWindowState.Normal
                ofrm.BringToFront()
                Exit Sub
            End If
        Next
        ' Pomace transfer to a third-party processor opens the window with no extra settings.
        Dim frm As New view_uscita_merce(-35, "Trasferimento sansa a terzista")
        frm.Show()
    End Sub

    Private Sub ManualeReleaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManualeReleaseToolStripMenuItem.Click
        ' Opens the compiled help file Release.chm from the folder the program started from.
        Help.ShowHelp(Me, Application.StartupPath + "\Release.chm")
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        ' ShowColor lets the dialog also return a colour, which is applied to the selection
        ' together with the font.
        FontDialog1.ShowColor = True


        ' If the user selects a font from the dialog set the selected 
        ' text of richTextBox1 to that font

        If FontDialog1.ShowDialog() = DialogResult.OK Then

            RichTextBox1.SelectionFont = FontDialog1.Font
            RichTextBox1.SelectionColor = FontDialog1.Color
        End If
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        ' The three alignment buttons act only on the paragraphs touched by the current selection
        ' of RichTextBox1.
        RichTextBox1.SelectionAlignment = HorizontalAlignment.Left
    End Sub

    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        RichTextBox1.SelectionAlignment = HorizontalAlignment.Right
    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        RichTextBox1.SelectionAlignment = HorizontalAlignment.Center
    End Sub

    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        Dim frm As New viewdettaglimanutenzioni
        frm.ShowDialog()

    End Sub

    Private Sub ScadenziarioManutenzioniToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScadenziarioManutenzioniToolStripMenuItem.Click
        Dim frm As New viewdettagligestionemanutenzione
        frm.ShowDialog()
    End Sub

    Private Sub ValoreEMediaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ValoreEMediaToolStripMenuItem.Click
        Dim frm As New view_valore_e_media
        frm.ShowDialog()

    End Sub

    Private Sub IndiciToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IndiciToolStripMenuItem.Click
        ' Only administrators may open the counters list; other accounts get a warning and nothing
        ' opens.
        If info_account.amministratore = False Then
            MsgBox("Attenzione non sei abilitato ad eseguire questa procedura", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
        Dim frm As New view_lista_indici
        frm.ShowDialog()
    End Sub

    Private Sub tlsrestituzioneoliocontoterzi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsrestituzioneoliocontoterzi.Click
        For Each ofrm As System.Windows.Forms.Form In My.Application.OpenForms
            If TypeOf ofrm Is view_uscita_merce AndAlso CType(ofrm, view_uscita_merce).Label10.Text = "Restituzione olio conto terzi" Then
                ofrm.WindowState = FormWindowState.Normal
                ofrm.BringToFront()
                Exit Sub
            End If

        Next
        ' Return of third-party oil uses code -32 with the same visible toolbar button and panel
        ' as the oil exit.
        Dim frm As New view_uscita_merce(-32, "Restituzione olio conto terzi")
        frm.ToolStripButton1.Visible = True
        frm.Panel3.Visible = True
        frm.Show()
    End Sub

    Private Sub tlsacqolio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsacqolio.Click
        For Each ofrm As System.Windows.Forms.Form In My.Application.OpenForms
            If TypeOf ofrm Is view_uscita_merce AndAlso CType(ofrm, view_uscita_merce).Label10.Text = "Acquisto olio da ditta italiana" Then
                ofrm.WindowState = FormWindowState.Normal
                ofrm.BringToFront()
                Exit Sub
            End If
        Next
        ' Of the movements opened from this menu, only the oil purchase sets carico to True on the
        ' shared window.
        Dim frm As New view_uscita_merce(-36, "Acquisto olio da ditta italiana")
        frm.ToolStripButton1.Visible = True
        frm.Panel3.Visible = True
        frm.carico = True
        frm.Show()
    End Sub

    Private Sub tlsriepilogomoliture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsriepilogomoliture.Click
        For Each ofrm As System.Windows.Forms.Form In My.Application.OpenForms
            If TypeOf ofrm Is view_lista_riepilogo_moliture Then
                ofrm.WindowState = FormWindowState.Normal
                ofrm.BringToFront()
                Exit Sub
            End If
        Next
        ' The summary is shown modally, so the menu cannot start a second one while it is open.
        Dim frm As New view_lista_riepilogo_moliture
        frm.ShowDialog()
    End Sub

    Private Sub TipiDocumentiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TipiDocumentiToolStripMenuItem.Click
        ' Any exception while creating or showing the document types list is shown in a message
        ' box instead of propagating out of the handler.
        Try
            For Each ofrm As System.Windows.Forms.Form In My.Application.OpenForms
                If TypeOf ofrm Is view_lista_tipo_doc Then
                    ofrm.WindowState = FormWindowState.Normal
                    ofrm.BringToFront()
                    Exit Sub
                End If
            Next
            Dim frm As New view_lista_tipo_doc
            frm.ShowDialog()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    Private Sub tlsstituazionebins_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsstituazionebins.Click
        Try
            For Each ofrm As System.Windows.Forms.Form In My.Application.OpenForms
                If TypeOf ofrm Is riepilogobinsdamolire Then
                    ofrm.WindowState = FormWindowState.Normal
                    ofrm.BringToFront()
                    Exit Sub
                End If
            Next
            Dim frm As New riepilogobinsdamolire
            frm.ShowDialog()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    Private Sub InviaDatabaseFtpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InviaDatabaseFtpToolStripMenuItem.Click
        ' A YesNo box returns vbYes or vbNo; only No cancels.
        Dim risposta As Integer = MsgBox("Sei sicuro di voler procedere?", MsgBoxStyle.YesNo, "DrateZo")
        If risposta = vbNo Then
            Exit Sub
        End If

        Try
            'recupero partita iva

            Dim objazinda As New tabella_azienda
            Dim objmanagerazienda As New manager_tabella_azienda(stringa_di_connesione)
            ' The VAT number of the company record with id 1 names the archive both locally and on
            ' the server, so each company's upload keeps its own file name.
            objazinda.id_azienda = 1
            objazinda = objmanagerazienda.dettagli_record(objazinda)
            objmanagerazienda = Nothing

            ' Using disposes the ZipFile after Save, so the archive is fully written and closed
            ' before the upload reads it. A failure while zipping lands in the Catch below.
            Using zip As ZipFile = New ZipFile()
                zip.AddFile(My.Settings.path_db)
                zip.Save("C:\dratezo_basedati\" & objazinda.partita_iva + ".zip")
            End Using
            Me.ProgressBar1.Visible = True
            Dim _ftpfile As New WebClient()


            ' The handlers are attached before the upload starts, so no progress or completion
            ' event is missed.
            AddHandler _ftpfile.UploadProgressChanged, AddressOf UpdateProgressBar
            AddHandler _ftpfile.UploadFileCompleted, AddressOf UploadFileCompletedCallback

            With _ftpfile
                .Credentials = New NetworkCredential(My.Settings.ftp_user, My.Settings.ftp_password)
                ' UploadFileAsync returns at once. This Try only catches errors raised while
                ' starting the upload; transfer errors arrive later in UploadFileCompletedCallback
                ' through e.Error. Credentials come from the user settings.
                .UploadFileAsync(New Uri("ftp://ftp.backup-server.example/archivio/ftbdb/" & objazinda.partita_iva + ".zip"), "C:\dratezo_basedati\" & objazinda.partita_iva + ".zip")

            End With
            objazinda = Nothing

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.ProgressBar1.Visible = False
        End Try
    End Sub
    ''' <summary>
    ''' Maps the upload percentage onto the bar's own range, re-invoking itself with the same
    ''' arguments on the bar's thread when called from another thread. Example: Minimum 0, Maximum
    ''' 200 and 30% give 0 + 200 * 30 / 100 = 60; Minimum 10, Maximum 110 and 50% also give 60.
    ''' </summary>
    Public Sub UpdateProgressBar(ByVal sender As Object, ByVal e As UploadProgressChangedEventArgs)
        If Me.ProgressBar1.InvokeRequired Then
            Me.ProgressBar1.Invoke(New UploadProgressChangedEventHandler(AddressOf UpdateProgressBar), sender, e)
        Else
            Me.ProgressBar1.Value = CInt(Me.ProgressBar1.Minimum + ((Me.ProgressBar1.Maximum - Me.ProgressBar1.Minimum) * e.ProgressPercentage / 100.0))
        End If
    End Sub
    ''' <summary>
    ''' Runs once when the upload ends, whether it succeeded or not. It hides the bar and reports
    ''' only failures, so a successful upload ends without a message, and the local zip stays where
    ''' it was saved.
    ''' </summary>
    Private Sub UploadFileCompletedCallback(ByVal sender As Object, ByVal e As UploadFileCompletedEventArgs)

        Me.ProgressBar1.Visible = False
        If e.Error IsNot Nothing Then
            MsgBox(e.Error.Message, MsgBoxStyle.Critical, "DrateZo")
        End If
    End Sub

    Private Sub Panel3_Paint(sender As Object, e As PaintEventArgs) Handles Panel3.Paint

    End Sub

    ''' <summary>
    ''' Looks for ids that appear more than once in six tables for the year typed in txtanno. A
    ''' non-numeric year makes CInt throw, and the Catch reports it before any query runs.
    ''' </summary>
    Private Sub SituazioneDuplicatiIndiciToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SituazioneDuplicatiIndiciToolStripMenuItem.Click
        Dim objconnection As New OleDbConnection(stringa_di_connesione)
        Try
            objconnection.Open()
            Dim objcommand As New OleDbCommand
            objcommand.CommandText = "SELECT id_magazzino FROM magazzino WHERE anno=" & CInt(txtanno.Text) & " GROUP BY id_magazzino HAVING COUNT(id_magazzino) > 1"
            objcommand.Connection = objconnection
            ' ExecuteScalar returns only the first column of the first row. The message therefore
            ' shows one duplicated id rather than a count, and nothing after the equals sign when
            ' the table has no duplicates for that year.
            Dim xduplicati = objcommand.ExecuteScalar()
            objcommand = Nothing
            MsgBox("Duplicati indice magazzino= " & xduplicati)
            '-----------------testodocumenti-------------------------------------------------------
            Dim objcommand1 As New OleDbCommand
            objcommand1.CommandText = "SELECT id_testata FROM testata_documenti WHERE anno= " & CInt(txtanno.Text) & " GROUP BY id_testata HAVING COUNT(id_testata) > 1"
            objcommand1.Connection = objconnection
            Dim xduplicati1 = objcommand1.ExecuteScalar()
            objcommand1 = Nothing
            MsgBox("Duplicati indice testatadocumenti= " & xduplicati1)
            Dim objcommand2 As New OleDbCommand
            objcommand2.CommandText = "SELECT id_riga FROM  righe_documenti WHERE anno= " & CInt(txtanno.Text) & " GROUP BY id_riga HAVING COUNT(id_riga) > 1"
            objcommand2.Connection = objconnection
            Dim xduplicati2 = objcommand2.ExecuteScalar()
            objcommand2 = Nothing
            MsgBox("Duplicati indice righe documenti= " & xduplicati2)
            Dim objcommand3 As New OleDbCommand
            objcommand3.CommandText = "SELECT id_riepilogo FROM  riepilogo_scadenza_pagamento_documenti WHERE anno= " & CInt(txtanno.Text) & " GROUP BY id_riepilogo HAVING COUNT(id_riepilogo) > 1"
            objcommand3.Connection = objconnection
            Dim xduplicati3 = objcommand3.ExecuteScalar()
            objcommand3 = Nothing
            MsgBox("Duplicati indice riepilogo pagamenti = " & xduplicati3)
            '-----------------------------------------------------------------------------------------------
            Dim objcommand4 As New OleDbCommand
            ' The fund tables use idtestata and idrighe as key columns, unlike the underscore
            ' names of the document tables above.
            objcommand4.CommandText = "SELECT idtestata FROM  testata_fondi1 WHERE anno= " & CInt(txtanno.Text) & " GROUP BY idtestata HAVING COUNT(idtestata) > 1"
            objcommand4.Connection = objconnection
            Dim xduplicati4 = objcommand4.ExecuteScalar()
            objcommand4 = Nothing
            MsgBox("Duplicati indice righe testata fondi= " & xduplicati4)
            '-----------------------------------------------------------------------------------------------
            Dim objcommand5 As New OleDbCommand
            objcommand5.CommandText = "SELECT idrighe FROM  righe_fondi1 WHERE anno= " & CInt(txtanno.Text) & " GROUP BY idrighe HAVING COUNT(idrighe) > 1"
            objcommand5.Connection = objconnection
            Dim xduplicati5 = objcommand5.ExecuteScalar()
            objcommand5 = Nothing
            ' This message has the same text as the previous one, so the fund-rows result is told
            ' apart only by coming last.
            MsgBox("Duplicati indice righe testata fondi= " & xduplicati5)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        ' Close runs after the Try whether the queries succeeded or failed; the commands are only
        ' set to Nothing, and the connection is the one thing closed.
        objconnection.Close()
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            Dim frm As New view_lista_anno_esercizio
            ' The year list is a modal dialog, and its current row on OK decides the working year.
            If frm.ShowDialog() = DialogResult.OK Then

                Dim objtabella As New tabella_anno_esercizio
                Dim objmanagertabella As New manager_tabella_anno_esercizio(stringa_di_connesione)
                ' The row is accepted only if column 0, the id, is positive and column 2 is True;
                ' the rejection message speaks of the record not being set as default. And
                ' evaluates both sides, so both cells are always read.
                If frm.dtgrid.Item(0, frm.dtgrid.CurrentCell.RowIndex).Value > 0 And frm.dtgrid.Item(2, frm.dtgrid.CurrentCell.RowIndex).Value = True Then
                    Me.Cursor = Cursors.WaitCursor
                    objtabella.id_anno = CInt(frm.dtgrid.Item(0, frm.dtgrid.CurrentCell.RowIndex).Value)
                    objtabella = objmanagertabella.dettagli_record(objtabella)
                    Me.txtanno.Text = CStr(objtabella.anno_esercizio)
                    ' The year goes into the settings before the counters are set up for it, and
                    ' Save comes after that call, so this method persists the new year only if
                    ' configura_contatori_per_nuovo_anno does not throw.
                    My.Settings.anno_esercizio_incorso = objtabella.anno_esercizio
                    Dim objmanagercontatori As New manager_tabella_indici(stringa_di_connesione)
                    objmanagercontatori.configura_contatori_per_nuovo_anno(objtabella.anno_esercizio)
                    objmanagercontatori = Nothing
                    My.Settings.Save()
                    My.Settings.Reload()
                    objtabella = Nothing
                    objmanagertabella = Nothing
                    frm.Close()
                    frm = Nothing
                    ' Toolbar and menu are enabled only for a positive year, so a year record of 0
                    ' locks both.
                    If My.Settings.anno_esercizio_incorso > 0 Then
                        ToolStrip1.Enabled = True
                        MenuStrip1.Enabled = True
                    Else
                        ToolStrip1.Enabled = False
                        MenuStrip1.Enabled = False
                    End If
                Else
                    MsgBox("Attenzione il record selezionato non è stato predefinito", MsgBoxStyle.Critical, "DrateZo")
                End If

                ' Restores the cursor on both the accepted and rejected paths; the Catch restores
                ' it when an exception is thrown.
                Me.Cursor = Cursors.Default
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub tlsrecipienticototerzi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsrecipienticototerzi.Click
        Dim rsit As New riepilogosituazionerecipienti
        rsit.ShowDialog()
    End Sub

    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles Button1.Click
        ' viewmenu is a separate form from this view_menu and is opened modelessly, a new one on
        ' every click.
        Dim frm As New viewmenu
        frm.Show()
    End Sub
End Class
