''' <summary>
''' Lists, views, adds, edits and deletes contact records, each tied to a subject chosen from a
''' lookup dialog. Two overlapping panels are switched by visibility: the grid in Panel1 and the
''' detail fields in TableLayoutPanel1. Every database action goes through the one manager_bancadati
''' instance, opening and closing the connection itself. The info field carries the contact being
''' worked on from setta_oggetto to the manager call and the grid update, and is set to Nothing
''' after each action. The last subject picked is remembered so new contacts start with it, and most
''' failures show a message and dispose the form.
''' </summary>
Public Class view_contatti

    ''' <summary>
    ''' Contact currently being searched, loaded or saved; Nothing between actions and recreated on
    ''' demand by inserisci, carica_anagrafica, carica_elenco_per_anagrafica and
    ''' riporta_ultimo_soggettocercato.
    ''' </summary>
    Private info As model_contatti
    ''' <summary>
    ''' Shared by every method; FormClosed closes its connection and sets it to Nothing, so nothing
    ''' may use it after the form closes.
    ''' </summary>
    Dim mng As manager_bancadati = New manager_bancadati
    Public attivadoppoclick As Boolean
    ''' <summary>
    ''' Id of the last subject picked in either lookup; 0 means none, and aggiungi and inserisci
    ''' prefill the subject only when it is nonzero.
    ''' </summary>
    Private ultimoidisoggetto As Integer
    ''' <summary>
    ''' Display name paired with ultimoidisoggetto; both are set together and cleared together by
    ''' azzera_campo_cerca.
    ''' </summary>
    Private ultimodssoggetto As String

    ''' <summary>
    ''' Both panels fill the form and sit on top of each other, so only their Visible flags decide
    ''' which one shows.
    ''' </summary>
    Private Sub imposta_form()
        Me.Width = 340
        Me.Height = 419

        TableLayoutPanel1.Dock = DockStyle.Fill
        Panel1.Dock = DockStyle.Fill
    End Sub
    ''' <summary>
    ''' Rebuilds the grid from the database, using info as the filter; carica_elenco_per_anagrafica
    ''' sets its fk_anagrafica to the chosen subject just before calling this.
    ''' </summary>
    Private Sub carica()
        Try
            Me.Cursor = Cursors.WaitCursor
            dtgrid.Rows.Clear()


            If mng.apri_connessione Then
                Dim lista As List(Of model_contatti) = New List(Of model_contatti)
                ' The list is fetched before info is cleared, because info is the argument that
                ' selects the rows.
                lista = mng.elenco_record_tabella_contatti(info)
                distruggi_oggetto_info()
                mng.chiudi_connessione()

                ' A Nothing list is treated as a failure and closes the form rather than showing
                ' an empty grid.
                If Not IsNothing(lista) Then
                    For a = 0 To lista.Count - 1
                        ' Column order is relied on elsewhere: dettagli and elimina read the id
                        ' from column 0, and aggiorna_griglia writes columns 1 and 2.
                        dtgrid.Rows.Add(lista(a).id_contatto, lista(a).denominazionesoggetto, lista(a).referente)
                    Next
                    lista = Nothing
                Else
                    Me.Dispose()
                    Exit Sub
                End If
            Else
                msg_Errore_connesione_database()
                Me.Dispose()
                Exit Sub
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Switches to the detail panel in insert mode, showing the insert button and hiding the modify
    ''' button.
    ''' </summary>
    Private Sub aggiungi()
        Try


            ' Dropping info first keeps an fk_anagrafica left from an earlier lookup or edit out
            ' of the new record.
            distruggi_oggetto_info()

            nascondi_form_griglia()
            visualizza_form_dettagli()
            visualizza_bottone_inserisci()
            nascondi_bottone_modifica()
            azzera_campi()
            ' With a remembered subject, for example id 42 from the last search, the new contact
            ' starts with fk_anagrafica 42 and that name already in the subject box.
            If Not ultimoidisoggetto = 0 Then
                riporta_ultimo_soggettocercato()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Saves a new contact inside a transaction: validate the fields, reserve a new id, insert,
    ''' update the grid, then commit.
    ''' </summary>
    Private Sub inserisci()

        Try
            If IsNothing(info) Then
                info = New model_contatti
            End If
            If setta_oggetto() Then
                If mng.apri_connessione() Then
                    mng.inizia_transazione()
                    ' The new id comes from counter 18 of the manager and must be confirmed before
                    ' the insert; if confirmation fails the connection is closed and the form
                    ' disposed with no insert.
                    info.id_contatto = mng.recupera_ultimo_contatore_record(18)
                    If Not mng.conferma_ultimo_contatore_record(18, info.id_contatto) Then
                        mng.chiudi_connessione()
                        distruggi_oggetto_info()
                        ProceduraKO()

                        Me.Dispose()
                        Exit Sub
                    End If
                    If mng.inserimento_record_tabella_contatti(info) Then
                        ProceduraOk()
                        ' Must run before distruggi_oggetto_info, because inserisci_griglia reads
                        ' the id, name and referent from info.
                        inserisci_griglia()

                        azzera_campi()
                        distruggi_oggetto_info()
                        ' Refills the subject after clearing, so several contacts for the same
                        ' subject can be entered one after another without a new lookup; this
                        ' recreates info.
                        If Not ultimoidisoggetto = 0 Then
                            riporta_ultimo_soggettocercato()
                        End If
                        ' The commit comes only after the grid and fields are updated, and the
                        ' connection is closed after it.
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
            mng.chiudi_connessione()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Saves edits to the contact that dettagli loaded into info, which supplies the id and the
    ''' subject; if info is Nothing, setta_oggetto catches the error and returns False, so nothing
    ''' is saved.
    ''' </summary>
    Private Sub aggiorna()
        Try
            If setta_oggetto() Then
                If mng.apri_connessione Then
                    If mng.aggiornamento_record_tabella_contatti(info) Then
                        ProceduraOk()
                        nascondi_form_dettagli()
                        visualizza_form_griglia()
                        ' The current grid row is still the row dettagli opened, so its name and
                        ' referent are rewritten in place without reloading.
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
    ''' <summary>
    ''' Updates only columns 1 and 2 of the current row from the text boxes; the id in column 0 does
    ''' not change on edit.
    ''' </summary>
    Private Sub aggiorna_griglia()
        dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value = txtsoggetto.Text
        dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value = txtreferente.Text
    End Sub
    ''' <summary>
    ''' Appends a row from info, so the caller must still hold the saved contact.
    ''' </summary>
    Private Sub inserisci_griglia()
        dtgrid.Rows.Add(info.id_contatto, info.denominazionesoggetto, info.referente)
    End Sub
    ''' <summary>
    ''' Opens the selected row for editing: takes the id from column 0, loads the full record and
    ''' switches to the detail panel in modify mode; an empty grid does nothing.
    ''' </summary>
    Private Sub dettagli()
        Try
            If dtgrid.RowCount > 0 Then

                If mng.apri_connessione Then

                    info = New model_contatti
                    info.id_contatto = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value
                    ' info is replaced by the manager's result; Nothing here is treated as a
                    ' failure and disposes the form.
                    info = mng.dettagli_record_tabella_contatti(info)
                    If Not IsNothing(info) Then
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
    ''' <summary>
    ''' Deletes the selected row after a Yes/No confirmation, sending only the id in a fresh model.
    ''' </summary>
    Private Sub elimina()
        Try
            If dtgrid.RowCount > 0 Then
                Dim risp As DialogResult = MessageBox.Show("Sei sicuro di voler eliminare la voce selezionata?", "DrateZo", System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Information)
                If risp = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
                info = New model_contatti
                info.id_contatto = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value
                If mng.apri_connessione Then
                    ' A failed delete only shows the error message and keeps the form open, unlike
                    ' the other actions, which dispose it.
                    If mng.elimina_record_tabella_contatti(info) Then
                        ProceduraOk()

                        ' The row is removed from the grid only after the database delete
                        ' succeeds, so the grid never drops a row that still exists.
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
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Clears every input and moves focus to the subject box; info.fk_anagrafica is left untouched,
    ''' which is why aggiungi drops info first.
    ''' </summary>
    Private Sub azzera_campi()
        txtreferente.Text = ""
        txttelefono.Text = ""
        txtfax.Text = ""
        txtcellulare.Text = ""
        txtemail.Text = ""
        chksel.Checked = False
        txtnote.Text = ""

        txtsoggetto.Text = ""
        txtsoggetto.Focus()
    End Sub
    ''' <summary>
    ''' Copies the loaded record into the controls; info must not be Nothing.
    ''' </summary>
    Private Sub setta_campi()
        txtsoggetto.Text = info.denominazionesoggetto
        txtreferente.Text = info.referente
        txttelefono.Text = info.telefono
        txtfax.Text = info.fax
        txtcellulare.Text = info.cellulare
        txtemail.Text = info.email
        chksel.Checked = info.seleziona
        txtnote.Text = info.annotazioni
    End Sub
    ''' <summary>
    ''' Checks the fields and copies the controls into info; returns False when no subject is linked
    ''' or when an exception occurs, for example when info is Nothing.
    ''' </summary>
    Private Function setta_oggetto() As Boolean
        Try
            ' The subject counts as set only through fk_anagrafica, which only the lookup dialog
            ' or riporta_ultimo_soggettocercato fills; text typed into the subject box alone is
            ' rejected.
            If info.fk_anagrafica = 0 Then
                MsgBox("Soggetto obbligatorio", MsgBoxStyle.Critical, "DrateZo")
                txtsoggetto.Focus()
                Return False
            End If
            info.denominazionesoggetto = txtsoggetto.Text
            info.referente = txtreferente.Text
            info.telefono = txttelefono.Text
            info.fax = txtfax.Text
            info.cellulare = txtcellulare.Text
            info.email = txtemail.Text
            info.seleziona = chksel.Checked
            info.annotazioni = txtnote.Text

            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Return False
        End Try
    End Function
    Private Sub visualizza_form_griglia()
        Panel1.Visible = True
    End Sub
    Private Sub nascondi_form_griglia()
        Panel1.Visible = False
    End Sub
    Private Sub visualizza_form_dettagli()
        TableLayoutPanel1.Visible = True
    End Sub
    Private Sub nascondi_form_dettagli()
        TableLayoutPanel1.Visible = False
    End Sub
    Private Sub visualizza_bottone_inserisci()
        tlsinserisci.Visible = True
    End Sub
    Private Sub nascondi_bottone_inserisci()
        tlsinserisci.Visible = False
    End Sub
    Private Sub visualizza_bottone_modifica()
        tlsmodifica.Visible = True
    End Sub
    Private Sub nascondi_bottone_modifica()
        tlsmodifica.Visible = False
    End Sub
    ''' <summary>
    ''' Only drops the reference; the check makes repeated calls harmless.
    ''' </summary>
    Private Sub distruggi_oggetto_info()
        If Not IsNothing(info) Then
            info = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Opens the subject lookup dialog for the detail form; any typed text becomes the dialog's
    ''' search string and the box is emptied, so a cancelled lookup leaves it blank.
    ''' </summary>
    Private Sub carica_anagrafica()
        Try
            Dim box As viewanagrafica = New viewanagrafica
            box.attivadoppoclick = True
            If Not txtsoggetto.Text = "" Then
                box.stringadacercare = txtsoggetto.Text
                txtsoggetto.Text = ""
            End If
            ' info has to exist before the dialog returns so the chosen subject id can be stored
            ' even on a fresh insert.
            If IsNothing(info) Then
                info = New model_contatti
            End If
            If box.ShowDialog() = DialogResult.OK Then
                ' Column 0 of the dialog's current row gives the subject id and column 2 gives its
                ' name; both are also remembered for later prefills.
                info.fk_anagrafica = box.dtgrid.Item(0, box.dtgrid.CurrentCell.RowIndex).Value
                txtsoggetto.Text = box.dtgrid.Item(2, box.dtgrid.CurrentCell.RowIndex).Value
                ultimoidisoggetto = box.dtgrid.Item(0, box.dtgrid.CurrentCell.RowIndex).Value
                ultimodssoggetto = box.dtgrid.Item(2, box.dtgrid.CurrentCell.RowIndex).Value
                txtreferente.Focus()
            End If
            box.Close()
            box.Dispose()
            box = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Same lookup, used to filter the grid: the chosen subject becomes info.fk_anagrafica, carica
    ''' runs with it, and the subject is remembered so a following aggiungi starts with it.
    ''' </summary>
    Private Sub carica_elenco_per_anagrafica()
        Try
            Dim box As viewanagrafica = New viewanagrafica
            box.attivadoppoclick = True
            If Not txtcercasoggetto.Text = "" Then
                box.stringadacercare = txtcercasoggetto.Text
                txtcercasoggetto.Text = ""
            End If
            If IsNothing(info) Then
                info = New model_contatti
            End If
            If box.ShowDialog() = DialogResult.OK Then
                info.fk_anagrafica = box.dtgrid.Item(0, box.dtgrid.CurrentCell.RowIndex).Value
                txtcercasoggetto.Text = box.dtgrid.Item(2, box.dtgrid.CurrentCell.RowIndex).Value
                ultimoidisoggetto = box.dtgrid.Item(0, box.dtgrid.CurrentCell.RowIndex).Value
                ultimodssoggetto = box.dtgrid.Item(2, box.dtgrid.CurrentCell.RowIndex).Value

                carica()
            End If
            ' Clears info whether or not the dialog returned OK, so a filter left over from a
            ' cancelled lookup is not reused.
            distruggi_oggetto_info()
            box.Close()
            box.Dispose()
            box = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Forgets the remembered subject, so the next new contact starts with an empty subject.
    ''' </summary>
    Private Sub azzera_campo_cerca()
        txtcercasoggetto.Text = ""
        ultimoidisoggetto = 0
        ultimodssoggetto = ""
    End Sub
    ''' <summary>
    ''' Puts the remembered subject back into info and the subject box, creating info if needed.
    ''' </summary>
    Private Sub riporta_ultimo_soggettocercato()
        Try
            If IsNothing(info) Then info = New model_contatti
            info.fk_anagrafica = ultimoidisoggetto
            txtsoggetto.Text = ultimodssoggetto
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")

            Me.Dispose()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Releases the model and the connection when the form closes; mng is Nothing from here on.
    ''' </summary>
    Private Sub view_contatti_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        distruggi_oggetto_info()
        mng.chiudi_connessione()
        mng = Nothing
    End Sub
    ''' <summary>
    ''' Starts on the grid with the detail panel hidden and focus on the subject search box.
    ''' </summary>
    Private Sub view_contatti_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        imposta_form()
        visualizza_form_griglia()
        nascondi_form_dettagli()
        txtcercasoggetto.Select()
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
    ''' <summary>
    ''' Reloads the grid and then forgets the search and the remembered subject.
    ''' </summary>
    Private Sub tlsricarica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsricarica.Click
        carica()
        azzera_campo_cerca()
    End Sub
    ''' <summary>
    ''' Leaves the detail panel without saving; the loaded contact is discarded.
    ''' </summary>
    Private Sub tlsindietro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsindietro.Click
        distruggi_oggetto_info()
        visualizza_form_griglia()
        nascondi_form_dettagli()
    End Sub
    Private Sub tlsinserisci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsinserisci.Click
        inserisci()
    End Sub
    ''' <summary>
    ''' Pressing Enter in the subject box opens the lookup seeded with what was typed.
    ''' </summary>
    Private Sub txtsoggetto_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtsoggetto.KeyDown
        If e.KeyCode = Keys.Enter Then
            carica_anagrafica()
        End If
    End Sub
    Private Sub txtcercasoggetto_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcercasoggetto.KeyDown
        If e.KeyCode = Keys.Enter Then
            carica_elenco_per_anagrafica()
        End If
    End Sub
    Private Sub lnkcercasoggetto_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkcercasoggetto.LinkClicked
        carica_elenco_per_anagrafica()
    End Sub
    Private Sub lnkcarsog_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkcarsog.LinkClicked
        carica_anagrafica()
    End Sub

    ''' <summary>
    ''' Empties only the grid on screen; no database rows are touched.
    ''' </summary>
    Private Sub tlspulisci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlspulisci.Click
        dtgrid.Rows.Clear()
    End Sub

    Private Sub dtgrid_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub
End Class
