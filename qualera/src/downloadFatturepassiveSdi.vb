''' <summary>
''' Passive invoices received through SDI (viewmenu ▸ Fatture passive SDI). Opened from "Dowload"
''' with abilitaAruba set, it also downloads from the e-invoicing service (managerSDI): it signs in
''' with the company's e-invoice user and password, lists the invoices received in the period page
''' by page, downloads each one not yet in fatturapassive (XML, extracted from the p7m when signed,
''' and PDF) into the chosen folder and records it through manager_bancadati. Opened from
''' "Gestione" it only lists and manages what was downloaded. The period and folder of the last
''' search are kept in impostazionricerca (row 1).
''' </summary>
Public Class downloadFatturepassiveSdi

    ''' <summary>
    ''' Set by the caller before Show: True enables the download from the service.
    ''' </summary>
    Public Property abilitaAruba As Boolean

    ''' <summary>
    ''' One manager serves the whole form: each method opens the connection just around its own
    ''' calls and closes it again, and FormClosed closes it once more.
    ''' </summary>
    Dim mng As manager_bancadati = New manager_bancadati
    ''' <summary>
    ''' Used at load and again whenever the folder box is empty when a download starts.
    ''' </summary>
    Private Const cartella_predefinita As String = "C:\dratezo_basedati\xmlPassive"
    Private Const id_impostazioni As Integer = 1
    ''' <summary>
    ''' Invoices asked per page of the service.
    ''' </summary>
    Private Const fatture_per_pagina As Integer = 100

    Private Sub downloadFatturepassiveSdi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Font = New Font(Me.Font.FontFamily, My.Settings.dimensione_font)
        ' The click handler checks abilitaAruba again, so the download cannot run while the button
        ' is hidden.
        tlsscarica.Visible = abilitaAruba
        cmbfiltro.Items.Clear()
        ' The two texts manager_bancadati filters on; "Tutte" adds no condition.
        cmbfiltro.Items.Add("Tutte")
        cmbfiltro.Items.Add("Da contabilizzare")
        cmbfiltro.Items.Add("Contabilizzate")
        ' Index 1 is "Da contabilizzare", so the list first shows what still has to be booked.
        cmbfiltro.SelectedIndex = 1
        ' Defaults of one month back to today; carica_impostazioni, which runs next, replaces them
        ' with the saved period, and only then does carica read them.
        txtdal.Value = Date.Today.AddMonths(-1)
        txtal.Value = Date.Today
        txtpath.Text = cartella_predefinita
        carica_impostazioni()
        carica()
    End Sub

    Private Sub downloadFatturepassiveSdi_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        mng.chiudi_connessione()
    End Sub

    Private Sub carica_impostazioni()
        Try
            ' The connection is closed as soon as the row is read; the Catch closes it again if
            ' anything fails.
            If mng.apri_connessione Then
                Dim imp As New modelImpostazioniRicerca
                imp.id = id_impostazioni
                imp = mng.dettagli_record_tabella_impostazioniRicerca(imp)
                mng.chiudi_connessione()
                If Not IsNothing(imp) Then
                    ' A stored text that is not a date, or an empty path, leaves the default set
                    ' in Load.
                    If IsDate(imp.dal) Then txtdal.Value = CDate(imp.dal)
                    If IsDate(imp.al) Then txtal.Value = CDate(imp.al)
                    If imp.path <> "" Then txtpath.Text = imp.path
                End If
            End If
        Catch ex As Exception
            mng.chiudi_connessione()
        End Try
    End Sub

    Private Sub salva_impostazioni()
        Try
            If mng.apri_connessione Then
                Dim imp As New modelImpostazioniRicerca
                imp.id = id_impostazioni
                ' Dates are kept as dd/MM/yyyy text and read back with IsDate and CDate in
                ' carica_impostazioni.
                imp.dal = txtdal.Value.ToString("dd/MM/yyyy")
                imp.al = txtal.Value.ToString("dd/MM/yyyy")
                imp.path = txtpath.Text
                mng.aggiornamento_record_tabella_impostazioniRicerca(imp)
                mng.chiudi_connessione()
            End If
        Catch ex As Exception
            mng.chiudi_connessione()
        End Try
    End Sub

    Private Sub carica()
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The grid is emptied first, so a failed connection leaves it empty rather than stale.
            dtgrid.Rows.Clear()
            If mng.apri_connessione Then
                Dim lista As List(Of modelFatturePassive) = mng.elenco_record_tabella_fatture_passive(chkdatacreazione.Checked, txtdal.Value.Date, txtal.Value.Date, cmbfiltro.Text)
                mng.chiudi_connessione()
                If Not IsNothing(lista) Then
                    For Each f As modelFatturePassive In lista
                        ' Column positions matter: 0 holds id, 7 contabilizza, 8 the XML name and
                        ' 9 the folder, and the toolbar handlers read these cells by index.
                        dtgrid.Rows.Add(f.id, f.idsdi, f.datacreazione.ToString("dd/MM/yyyy"), f.data.ToString("dd/MM/yyyy"), f.numero, f.denominazione, f.stato, f.contabilizza, f.xmlname, f.pathXml)
                    Next
                End If
            Else
                msg_Errore_connesione_database()
            End If
            ' The cursor is reset on both paths, and again in the Catch.
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    ''' <summary>
    ''' Ids already recorded, so an invoice is downloaded only once.
    ''' </summary>
    Private Function fatture_gia_scaricate() As List(Of String)
        Dim ids As New List(Of String)
        If mng.apri_connessione Then
            ' The wide period and "Tutte" make the list cover every recorded invoice dated within
            ' it, whatever its state.
            Dim lista As List(Of modelFatturePassive) = mng.elenco_record_tabella_fatture_passive(True, New Date(2000, 1, 1), Date.Today.AddYears(1), "Tutte")
            mng.chiudi_connessione()
            If Not IsNothing(lista) Then
                For Each f As modelFatturePassive In lista
                    ids.Add(f.id)
                Next
            End If
        End If
        ' If the connection fails, the list is empty and every listed invoice counts as new.
        Return ids
    End Function

    Private Sub scarica()
        Dim azienda As New model_azienda
        ' The e-invoice credentials are always read from company row 1.
        azienda.id_azienda = 1
        If mng.apri_connessione = False Then
            msg_Errore_connesione_database()
            Exit Sub
        End If
        azienda = mng.dettagli_record_tabella_azienda(azienda)
        mng.chiudi_connessione()
        If IsNothing(azienda) OrElse azienda.user_fattura_elettronica = "" Or azienda.password_fattura_elettronica = "" Then
            MsgBox("Attenzione configurare user e password", MsgBoxStyle.Critical, "DrateZo")
            Exit Sub
        End If
        Dim piva As String = azienda.partita_iva_fattura_elettronica
        ' The e-invoice VAT number is preferred; the company's own is used when it is empty.
        If piva = "" Then piva = azienda.partita_iva

        If txtpath.Text = "" Then txtpath.Text = cartella_predefinita
        ' The chosen folder is created if missing, before any file is written to it.
        If Not IO.Directory.Exists(txtpath.Text) Then IO.Directory.CreateDirectory(txtpath.Text)

        Dim sdi As New managerSDI
        Dim accesso As autetinfication = sdi.Autentificazione(azienda.user_fattura_elettronica, azienda.password_fattura_elettronica)
        ' A failed sign-in ends the download with no message.
        If IsNothing(accesso) OrElse accesso.NumeroToken = "" Then Exit Sub

        Me.Cursor = Cursors.WaitCursor
        Dim pagine As Integer = 0
        Dim totale As Integer = 0
        ' pagine and totale start at 0; if the call leaves them so, no page is fetched and the
        ' bar's maximum becomes 1.
        sdi.totalePagineFattureTrovate(accesso.NumeroToken, piva, azienda.user_fattura_elettronica, txtdal.Value.Date, txtal.Value.Date, pagine, totale)

        Dim gia_scaricate As List(Of String) = fatture_gia_scaricate()
        Dim scaricate As Integer = 0
        ProgressBar1.Value = 0
        ' The maximum is kept at least 1, so a total of 0 still gives a valid bar.
        ProgressBar1.Maximum = Math.Max(1, totale)
        ProgressBar1.Visible = True
        Try
            For pagina As Integer = 0 To pagine - 1
                ' The service may report its own page count through tot_pagine; with pagine 3 and
                ' a reported 2, the loop stops after page 1.
                Dim tot_pagine As Integer = pagine
                Dim fatture As List(Of fattureSdi) = sdi.lista_fatture_passive(accesso.NumeroToken, piva, azienda.user_fattura_elettronica, txtdal.Value.Date, txtal.Value.Date, pagina, fatture_per_pagina, tot_pagine)
                If IsNothing(fatture) Then Exit For
                For Each f As fattureSdi In fatture
                    ' Every listed invoice moves the bar, including those skipped, and it never
                    ' passes the maximum.
                    If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value += 1
                    ' Lets the form repaint and the bar move during the long loop.
                    Application.DoEvents()
                    ' An id is also added once recorded, so a repeat later in the listing is
                    ' skipped.
                    If gia_scaricate.Contains(f.id) Then Continue For
                    Dim nuovo_xml As String = ""
                    If sdi.scarica_fattura_fattura_passiva(accesso.NumeroToken, f.nomefile, txtpath.Text, nuovo_xml) Then
                        Dim fp As New modelFatturePassive
                        fp.id = f.id
                        fp.idsdi = f.idSdi
                        fp.datacreazione = f.creationDate
                        fp.data = f.data_documento
                        fp.numero = f.number
                        fp.denominazione = f.mittente
                        ' The name of the XML extracted from a signed p7m is used when the
                        ' download gives one, otherwise the service's file name.
                        fp.xmlname = If(nuovo_xml <> "", nuovo_xml, f.nomefile)
                        fp.pathXml = txtpath.Text
                        fp.stato = f.statusDescription
                        fp.anno = f.data_documento.Year
                        fp.contabilizza = False
                        fp.visualizzate = False
                        If mng.apri_connessione Then
                            ' The count and the skip list grow only on a successful insert, so a
                            ' file downloaded but not recorded is fetched again next time.
                            If mng.inserimento_record_tabella_fatture_passive(fp) Then
                                scaricate += 1
                                gia_scaricate.Add(f.id)
                            End If
                            mng.chiudi_connessione()
                        End If
                    End If
                Next
                If pagina >= tot_pagine - 1 Then Exit For
            Next
        Finally
            ProgressBar1.Visible = False
            Me.Cursor = Cursors.Default
        End Try
        ' The period and folder are saved only after a download that ran to the end.
        salva_impostazioni()
        MsgBox("Fatture scaricate: " & scaricate, MsgBoxStyle.Information, "DrateZo")
        carica()
    End Sub

    Private Sub tlsscarica_Click(sender As Object, e As EventArgs) Handles tlsscarica.Click
        If abilitaAruba = False Then Exit Sub
        scarica()
    End Sub

    Private Sub tlsfiltra_Click(sender As Object, e As EventArgs) Handles tlsfiltra.Click
        carica()
    End Sub

    ''' <summary>
    ''' Opens the invoice's PDF (named after the service id) when present, otherwise its XML.
    ''' </summary>
    Private Sub tlsapri_Click(sender As Object, e As EventArgs) Handles tlsapri.Click
        If dtgrid.RowCount = 0 Or IsNothing(dtgrid.CurrentCell) Then Exit Sub
        Dim r As Integer = dtgrid.CurrentCell.RowIndex
        ' Appending "" turns an empty cell into an empty string.
        Dim cartella As String = dtgrid.Item(9, r).Value & ""
        ' The PDF is expected in the row's folder, named after the id in column 0.
        Dim pdf As String = cartella & "\" & dtgrid.Item(0, r).Value & ".pdf"
        Dim xml As String = cartella & "\" & dtgrid.Item(8, r).Value
        Try
            If IO.File.Exists(pdf) Then
                Process.Start(pdf)
            ElseIf IO.File.Exists(xml) Then
                Process.Start(xml)
            Else
                MsgBox("File non trovato", MsgBoxStyle.Exclamation, "DrateZo")
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    Private Sub tlscontabilizza_Click(sender As Object, e As EventArgs) Handles tlscontabilizza.Click
        If dtgrid.RowCount = 0 Or IsNothing(dtgrid.CurrentCell) Then Exit Sub
        Dim r As Integer = dtgrid.CurrentCell.RowIndex
        ' A row already booked is left alone, with no database call.
        If dtgrid.Item(7, r).Value = True Then Exit Sub
        Dim fp As New modelFatturePassive
        fp.id = dtgrid.Item(0, r).Value
        If mng.apri_connessione Then
            If mng.aggiornamento_record_tabella_fatture_passiveContabilizza(fp) Then
                ' The cell is ticked only when the update succeeds; the list is not reloaded.
                dtgrid.Item(7, r).Value = True
            End If
            mng.chiudi_connessione()
        End If
    End Sub

    Private Sub tlscartella_Click(sender As Object, e As EventArgs) Handles tlscartella.Click
        ' Opens the folder through the shell only when it exists.
        If IO.Directory.Exists(txtpath.Text) Then Process.Start(txtpath.Text)
    End Sub

    Private Sub btnpath_Click(sender As Object, e As EventArgs) Handles btnpath.Click
        Dim fbd As New FolderBrowserDialog
        fbd.SelectedPath = txtpath.Text
        If fbd.ShowDialog = Windows.Forms.DialogResult.OK Then txtpath.Text = fbd.SelectedPath
        ' The dialog is disposed whatever the user chose.
        fbd.Dispose()
    End Sub

    Private Sub dtgrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
        ' RowIndex is -1 on the header, which opens nothing.
        If e.RowIndex >= 0 Then tlsapri_Click(sender, e)
    End Sub
End Class
