''' <summary>
''' A Windows form that lists, adds, edits and deletes the article rows linked to one fondo-soggetto
''' record, with a grid panel (Panel1, holding dtgrid) and a detail panel (TableLayoutPanel1) that
''' replace each other on screen. The constructor loads that record through mng into infofondosog
''' and, while the same connection is open, fills the grid with rows filtered on its id_terreno. Any
''' failure during that phase only sets chiudi_al_caricamento, and Load then closes the form. The
''' shared field info carries the row being edited between dettagli, carica_prodotti, setta_oggetto
''' and the insert or update calls, and is cleared after each operation. Each later database action
''' opens and closes its own connection on mng, and most failures show a message and dispose the
''' form.
''' </summary>
Public Class view_fondiarticoli

    ''' <summary>
    ''' Row being edited, or the filter for a grid load; Nothing between operations, and aggiorna
    ''' does nothing while it is Nothing.
    ''' </summary>
    Private info As model_fondiarticoli
    ''' <summary>
    ''' Every database call on the form goes through this one instance; FormClosed closes its
    ''' connection and releases it.
    ''' </summary>
    Private mng As New manager_bancadati
    ''' <summary>
    ''' Loaded once in the constructor; its id_terreno is both the filter for the grid and the
    ''' fkfondosoggetto written on every saved row.
    ''' </summary>
    Private infofondosog As model_fondi_soggetti
    ''' <summary>
    ''' When True, a double-click or Enter on a grid row sets DialogResult to OK, so a caller
    ''' showing this form modally gets the selected row back.
    ''' </summary>
    Public attivadoppoclick As Boolean
    ''' <summary>
    ''' Set while the form is being built when it must close as soon as it is loaded.
    ''' </summary>
    Private chiudi_al_caricamento As Boolean

    ''' <summary>
    ''' dettaglifondosoggetto runs here, before the window handle exists, which is why its failure
    ''' paths set chiudi_al_caricamento instead of disposing.
    ''' </summary>
    Public Sub New(ByVal idfondo As Integer)

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        dettaglifondosoggetto(idfondo)

    End Sub

#Region "PROCEDURE E FUNZIONI"

    Private Sub imposta_form()
        Try
            ' Both panels are docked to fill the client area, so the visibility helpers decide
            ' which one the user sees.
            Me.Width = 340
            Me.Height = 419
            Me.TableLayoutPanel1.Dock = DockStyle.Fill
            Me.Panel1.Dock = DockStyle.Fill
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    Private Sub carica()
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The grid is emptied first so a reload replaces the rows instead of appending
            ' duplicates.
            dtgrid.Rows.Clear()
            If mng.apri_connessione = True Then
                comando_carica_griglia()
                mng.chiudi_connessione()
            Else
                msg_Errore_connesione_database()
                Me.Dispose()
                Exit Sub
            End If
            dtgrid.Focus()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    Private Sub comando_carica_griglia()
        Try
            Dim elenco_1 As List(Of model_fondiarticoli)

            elenco_1 = New List(Of model_fondiarticoli)

            ' info is reused only as a filter carrier here; fkfondosoggetto comes from
            ' infofondosog, so this needs comdando_dettagli_fondo to have succeeded first.
            If IsNothing(info) Then info = New model_fondiarticoli()
            info.fkfondosoggetto = infofondosog.id_terreno
            elenco_1 = mng.elenco_record_tabella_fondiarticoli(info)
            ' Cleared right after the query so the filter object is not mistaken for a row being
            ' edited by a later insert or update.
            distruggi_oggetto_info()
            If IsNothing(elenco_1) = False Then
                For i As Integer = 0 To elenco_1.Count - 1
                    ' Column order 0 id, 1 descrizione, 2 plafon, 3 plafon_scarico is relied on:
                    ' dettagli and elimina read column 0, and aggiorna_griglia writes columns 1 to
                    ' 3.
                    dtgrid.Rows.Add(elenco_1(i).id, elenco_1(i).descrizionearticolo, elenco_1(i).plafon, elenco_1(i).plafon_scarico)
                Next
                elenco_1 = Nothing
            Else
                ' Called from New too, where the form is only marked and Load closes it.
                If IsHandleCreated Then Me.Dispose() Else chiudi_al_caricamento = True
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            If IsHandleCreated Then Me.Dispose() Else chiudi_al_caricamento = True
        End Try
    End Sub

    Private Sub aggiungi()
        Try
            ' Starting from a cleared info means carica_prodotti or inserisci will create a fresh
            ' object, so no id from a previously opened row can carry over into the new one.
            distruggi_oggetto_info()
            nascondi_form_griglia()
            visualizza_form_dettagli()
            visualizza_bottone_inserisci()
            nascondi_bottone_modifica()
            azzera_campi()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    Private Sub inserisci()
        Try

            ' If an article was already picked, carica_prodotti has created info with fkarticolo
            ' set; otherwise the new empty object fails the article check in setta_oggetto.
            If IsNothing(info) Then info = New model_fondiarticoli
            If setta_oggetto() = True Then
                If mng.apri_connessione = True Then
                    mng.inizia_transazione()
                    ' The new id is taken from counter 67 inside the transaction and must be
                    ' confirmed before the row is written; a failed confirmation disposes the form
                    ' without inserting.
                    info.id = mng.recupera_ultimo_contatore_record(67)
                    If mng.conferma_ultimo_contatore_record(67, info.id) = False Then
                        mng.chiudi_connessione()
                        distruggi_oggetto_info()
                        ProceduraKO()
                        Me.Dispose()
                        Exit Sub
                    End If
                    If mng.inserimento_record_tabella_fondiarticoli(info) = True Then
                        ProceduraOk()
                        ' The grid row is built from info, so it must be added before
                        ' distruggi_oggetto_info clears it; azzera_campi then leaves the panel
                        ' ready for another insert.
                        inserisci_griglia()
                        azzera_campi()
                        distruggi_oggetto_info()
                        mng.conferma_transazione()
                        mng.chiudi_connessione()
                    Else
                        mng.chiudi_connessione()
                        distruggi_oggetto_info()
                        ProceduraKO()
                        Me.Dispose()
                        Exit Sub
                    End If
                Else
                    distruggi_oggetto_info()
                    msg_Errore_connesione_database()
                    Me.Dispose()
                    Exit Sub
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    Private Sub aggiorna()
        Try
            If IsNothing(info) Then Exit Sub
            If setta_oggetto() = True Then
                If mng.apri_connessione = True Then
                    ' info still holds the id loaded by dettagli, so the update targets that row
                    ' with the values setta_oggetto has just copied from the text boxes.
                    If mng.aggiornamento_record_tabella_fondiarticoli(info) = True Then
                        ProceduraOk()
                        nascondi_form_dettagli()
                        visualizza_form_griglia()
                        aggiorna_griglia()
                        distruggi_oggetto_info()
                        mng.chiudi_connessione()
                    Else
                        distruggi_oggetto_info()
                        mng.chiudi_connessione()
                        ProceduraKO()
                        Me.Dispose()
                        Exit Sub
                    End If
                Else
                    msg_Errore_connesione_database()
                    Me.Dispose()
                    Exit Sub
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    Private Sub aggiorna_griglia()
        Try
            ' Writes to the grid's current row, which is the one dettagli opened, because the grid
            ' panel stays hidden while the detail panel is shown.
            dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value = txtarticolo.Text
            dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value = txtplafon.Text
            dtgrid.Item(3, dtgrid.CurrentCell.RowIndex).Value = txtplafonscarico.Text
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    Private Sub inserisci_griglia()
        Try
            dtgrid.Rows.Add(info.id, info.descrizionearticolo, info.plafon, info.plafon_scarico)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    Private Sub dettagli()
        Try
            If dtgrid.RowCount > 0 Then
                If mng.apri_connessione = True Then
                    info = New model_fondiarticoli
                    ' The id in column 0 of the selected row is the only key sent; the manager's
                    ' returned object replaces info and is kept for a later aggiorna.
                    info.id = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value
                    info = mng.dettagli_record_tabella_fondiarticoli(info)
                    If IsNothing(info) = False Then
                        visualizza_form_dettagli()
                        nascondi_form_griglia()
                        nascondi_bottone_inserisci()
                        visualizza_bottone_modifica()
                        setta_campi()
                        mng.chiudi_connessione()
                    Else
                        distruggi_oggetto_info()
                        mng.chiudi_connessione()
                        Me.Dispose()
                        Exit Sub
                    End If
                Else
                    msg_Errore_connesione_database()
                    Me.Dispose()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    Private Sub elimina()
        Try
            If dtgrid.RowCount > 0 Then
                Dim result As DialogResult = MessageBox.Show("Sei sicuro di voler eliminare la voce selezionata?", _
                                                             "DrateZo", MessageBoxButtons.YesNo, _
                                                             MessageBoxIcon.Information)
                If result = Windows.Forms.DialogResult.No Then
                    Exit Sub
                Else
                    info = New model_fondiarticoli
                    ' Only the id is needed for the delete; the grid row is removed only after the
                    ' database delete reports success, and a failed delete leaves the form open.
                    info.id = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value
                    If mng.apri_connessione() = True Then
                        If mng.elimina_record_tabella_fondiarticoli(info) = True Then
                            ProceduraOk()
                            dtgrid.Rows.Remove(dtgrid.CurrentRow)
                            distruggi_oggetto_info()
                            mng.chiudi_connessione()
                        Else
                            distruggi_oggetto_info()
                            mng.chiudi_connessione()
                            ProceduraKO()
                        End If
                    Else
                        msg_Errore_connesione_database()
                        Me.Dispose()
                        Exit Sub
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

#Region "SET E PULISCI CAMPI"

    Private Sub azzera_campi()
        Try
            txtplafon.Text = ""
            txtplafonscarico.Text = ""
            txtarticolo.Text = ""
            ' Focus goes to the article box, where Enter opens the article picker.
            txtarticolo.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    Private Sub setta_campi()
        Try
            txtarticolo.Text = info.descrizionearticolo
            txtplafon.Text = info.plafon
            txtplafonscarico.Text = info.plafon_scarico
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    Private Function setta_oggetto() As Boolean
        ' The function result starts as False, so the catch path also reports failure to inserisci
        ' and aggiorna.
        setta_oggetto = False
        Try
            'controlli formali sulla validità dei campi input
            If info.fkarticolo = 0 Then
                ' fkarticolo is set on this form only by carica_prodotti, so an article must be
                ' picked from the list; typing a description alone is rejected.
                MsgBox("Articolo obbligatorio", MsgBoxStyle.Critical, "DrateZo")
                txtarticolo.Focus()
                Return False
            End If
            If IsNumeric(txtplafon.Text) = False Then
                ' Non-numeric amounts are replaced rather than rejected: a plafon of "abc" becomes
                ' 0 in the box, in info and, after an update, in the grid.
                txtplafon.Text = 0
            End If
            If IsNumeric(txtplafonscarico.Text) = False Then
                txtplafonscarico.Text = 0
            End If

            'assegnamento valori e/o trasformazioni del caso
            info.descrizionearticolo = txtarticolo.Text
            info.plafon = txtplafon.Text
            info.plafon_scarico = txtplafonscarico.Text
            ' The row is always tied to the record loaded in the constructor, whatever info held
            ' before.
            info.fkfondosoggetto = infofondosog.id_terreno
            Return True

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Function

#End Region

#Region "GESTIONE VISUALIZZAZIONE FORM e OGGETTI"

    Private Sub visualizza_form_griglia()
        Me.Panel1.Visible = True
    End Sub

    Private Sub nascondi_form_griglia()
        Me.Panel1.Visible = False
    End Sub

    Private Sub visualizza_form_dettagli()
        Me.TableLayoutPanel1.Visible = True
    End Sub

    Private Sub nascondi_form_dettagli()
        Me.TableLayoutPanel1.Visible = False
    End Sub

    Private Sub visualizza_bottone_inserisci()
        Me.tlsinserisci.Visible = True
    End Sub

    Private Sub nascondi_bottone_inserisci()
        Me.tlsinserisci.Visible = False
    End Sub

    Private Sub visualizza_bottone_modifica()
        Me.tlsmodifica.Visible = True
    End Sub

    Private Sub nascondi_bottone_modifica()
        Me.tlsmodifica.Visible = False
    End Sub

#End Region

#Region "DISTRUZIONE OGGETTI"

    Private Sub distruggi_oggetto_info()
        If IsNothing(info) = False Then info = Nothing
    End Sub

#End Region

#Region "CARICAMENTO PRODOTTI"

    Private Sub carica_prodotti()
        Try
            Dim frmarticoli As New view_articoli
            ' With this flag set, the picker dialog returns OK when the user double-clicks or
            ' presses Enter on a row.
            frmarticoli.attivadoppoclick = True


            If IsNothing(info) Then info = New model_fondiarticoli
            If frmarticoli.ShowDialog() = DialogResult.OK Then
                ' Column 0 of the picker's current row becomes fkarticolo and column 9 becomes the
                ' article text shown here.
                info.fkarticolo = frmarticoli.Custom_grid1.Item(0, frmarticoli.Custom_grid1.CurrentCell.RowIndex).Value
                txtarticolo.Text = frmarticoli.Custom_grid1.Item(9, frmarticoli.Custom_grid1.CurrentCell.RowIndex).Value
                txtplafon.Focus()
            End If
            frmarticoli.Close()
            frmarticoli = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

#End Region

#Region "CARICAMENTO FONDO E SOGGETTO"

    Private Sub dettaglifondosoggetto(ByVal idfondo As Integer)
        Try
            'apre la connessione
            If mng.apri_connessione Then
                'carica record di dettaglio
                If comdando_dettagli_fondo(idfondo) = True Then
                    ' Called while the connection opened just above is still open, so the grid
                    ' load runs on that same connection.
                    comando_carica_griglia()
                End If
                'chiude la connessione
                mng.chiudi_connessione()
            Else
                ' Without a connection, neither infofondosog nor the grid is loaded.
                msg_Errore_connesione_database()
                ' The form is only marked here; Load posts Close once the window exists, so it
                ' runs after New returns instead of inside it.
                chiudi_al_caricamento = True
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            chiudi_al_caricamento = True
        End Try

    End Sub

    ''' <summary>
    ''' Returns False by default, which also covers the Exit Function and catch paths, so the grid
    ''' is loaded only after a successful fetch.
    ''' </summary>
    Private Function comdando_dettagli_fondo(ByVal idfd As Object) As Boolean
        comdando_dettagli_fondo = False
        Try

            'istanzia l'oggetto per contenere le info
            infofondosog = New model_fondi_soggetti
            'carica i dati
            infofondosog.id_terreno = idfd
            ' The object holding only id_terreno is replaced by the manager's result; Nothing
            ' means no record was found.
            infofondosog = mng.dettagli_record_tabella_fondisoggetto(infofondosog)
            'controllo risultato
            If IsNothing(infofondosog) = False Then
                'setta i campi form
                txtfondosoggetto.Text = infofondosog.descrizione_fondo
                txtsoggetto.Text = infofondosog.soggetto
                Return True
            Else
                'chiude la connessione
                distruggi_oggetto_info()
                mng.chiudi_connessione()

                ' The close is deferred to Load, because at this point the form is still being
                ' constructed.
                chiudi_al_caricamento = True
                Exit Function
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            chiudi_al_caricamento = True
        End Try


    End Function


    Private Sub distruggi_oggetto_infofondo()
        If IsNothing(infofondosog) = False Then
            infofondosog = Nothing
        End If
    End Sub


#End Region

#End Region

#Region "EVENTI"

    ''' <summary>
    ''' Releases both shared records and the manager, closing its connection whichever way the form
    ''' ends.
    ''' </summary>
    Private Sub view_fondiarticoli_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        distruggi_oggetto_info()
        distruggi_oggetto_infofondo()
        mng.chiudi_connessione()
        mng = Nothing
    End Sub

    Private Sub view_fondiarticoli_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        imposta_form()
        visualizza_form_griglia()
        nascondi_form_dettagli()
        ' BeginInvoke queues Close on the message loop, so Load finishes first and the close runs
        ' as a normal close that raises FormClosed.
        If chiudi_al_caricamento Then BeginInvoke(New MethodInvoker(AddressOf Me.Close))
    End Sub

    Private Sub tlsnuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsnuovo.Click
        aggiungi()
    End Sub

    Private Sub tlsmodifica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsmodifica.Click
        aggiorna()
    End Sub

    Private Sub tlsdettagli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsdettagli.Click
        dettagli()
    End Sub

    Private Sub tlselimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlselimina.Click
        elimina()
    End Sub

    Private Sub tlsricarica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsricarica.Click
        carica()
    End Sub

    Private Sub tlsindietro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsindietro.Click
        ' Clearing info on return to the grid makes a later aggiorna do nothing until a row is
        ' opened again.
        distruggi_oggetto_info()
        visualizza_form_griglia()
        nascondi_form_dettagli()
    End Sub

    Private Sub tlsinserisci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsinserisci.Click
        inserisci()
    End Sub

    Private Sub txtarticolo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtarticolo.KeyDown
        ' Enter in the article box opens the article picker.
        If e.KeyCode = Keys.Enter Then
            carica_prodotti()
        End If
    End Sub

    Private Sub lnkarticolo_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkarticolo.LinkClicked
        carica_prodotti()
    End Sub

    Private Sub txtplafon_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtplafon.KeyPress
        ' A typed dot is turned into a comma, so typing 12.5 puts 12,5 into the box.
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
    End Sub

    Private Sub txtplafonscarico_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtplafonscarico.KeyPress
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
    End Sub

    Private Sub txtarticolo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtarticolo.TextChanged

    End Sub

#End Region

    Private Sub dtgrid_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub

    Private Sub dtgrid_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
        If dtgrid.RowCount > 0 Then
            If attivadoppoclick = True Then
                ' Setting DialogResult closes a modally shown form and hands OK to the caller,
                ' which reads the current grid row.
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub

    Private Sub dtgrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtgrid.KeyDown
        If dtgrid.RowCount > 0 Then
            If attivadoppoclick = True Then
                If e.KeyCode = Keys.Enter Then
                    ' Marked handled so the grid does not also move to the next row before the
                    ' dialog closes.
                    e.Handled = True
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                End If
            End If
        End If
    End Sub


    Private Sub tlspulisci_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tlspulisci.Click
        ' Empties only the grid; database rows stay untouched and come back with tlsricarica.
        dtgrid.Rows.Clear()
    End Sub
End Class
