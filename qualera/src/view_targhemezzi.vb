''' <summary>
''' Lets the user list, add, edit and delete plate records (model_targhe) through mng, switching one
''' form between a grid panel (Panel1) and a detail panel (TableLayoutPanel1). The field info
''' carries one record between steps: the subject lookup sets its fksoggetto, setta_oggetto copies
''' the text boxes into it, the database call then uses it, and most paths reset it to Nothing
''' afterwards. The methods that touch the database open the connection on mng and close it when
''' done. The subject last picked in a viewanagrafica dialog is remembered and refilled into new
''' entries. With attivadoppoclick set, a double-click or Enter on a grid row sets DialogResult.OK,
''' so a caller showing this form modally can read the chosen row.
''' </summary>
Public Class view_targhemezzi

    ''' <summary>
    ''' Record being worked on, shared by loading, inserting, updating, deleting and both lookup
    ''' dialogs; distruggi_oggetto_info resets it so the next operation starts without a leftover
    ''' record.
    ''' </summary>
    Private info As model_targhe
    ''' <summary>
    ''' One manager instance serves the whole form; FormClosed closes its connection once more and
    ''' releases it.
    ''' </summary>
    Private mng As New manager_bancadati
    ''' <summary>
    ''' Set by a caller to make the grid act as a picker; read only by the CellDoubleClick and
    ''' KeyDown handlers of dtgrid.
    ''' </summary>
    Public attivadoppoclick As Boolean

    ''' <summary>
    ''' Id of the subject last picked through a viewanagrafica dialog; assigning Nothing stores 0,
    ''' and aggiungi and inserisci treat 0 as no subject remembered.
    ''' </summary>
    Private ultimoidisoggetto As Integer
    ''' <summary>
    ''' Display text of that same subject, written together with ultimoidisoggetto and put back into
    ''' txtsoggetto by riporta_ultimo_soggettocercato.
    ''' </summary>
    Private ultimodssoggetto As String

#Region "FUNZIONI SPECIALI"
    ''' <summary>
    ''' Clears the search box and forgets the remembered subject, so later new entries start without
    ''' a prefilled subject.
    ''' </summary>
    Private Sub azzera_campo_cerca()
        Me.txtcercasoggetto.Text = ""
        Me.ultimoidisoggetto = Nothing
        Me.ultimodssoggetto = ""
    End Sub
#End Region

#Region "FUNZIONI STANDARD"
    ''' <summary>
    ''' Fixes the window size and docks both panels to fill it; which one is seen is decided only by
    ''' the Visible toggles below.
    ''' </summary>
    Private Sub imposta_form()
        Try
            Me.Width = 340
            Me.Height = 419
            TableLayoutPanel1.Dock = DockStyle.Fill
            Panel1.Dock = DockStyle.Fill

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the grid from mng.elenco_record_tabella_targhe, passing info as it stands, so a
    ''' subject id set in info.fksoggetto by carica_elenco_per_anagrafica reaches that call. A
    ''' Nothing list or a failed connection closes the form through BeginInvoke, which queues Close
    ''' to run after this handler returns.
    ''' </summary>
    Private Sub carica()
        Try
            Cursor = Cursors.WaitCursor
            ' Old rows are cleared first so a reload does not append duplicates.
            dtgrid.Rows.Clear()

            If mng.apri_connessione = True Then
                Dim lista As New List(Of model_targhe)
                lista = mng.elenco_record_tabella_targhe(info)
                ' info and the connection are released right after the fetch, before any rows are
                ' added.
                distruggi_oggetto_info()
                mng.chiudi_connessione()

                If Not IsNothing(lista) Then
                    For Each obj In lista
                        ' This column order is what the other methods read back: column 0 is the
                        ' id, column 1 the subject, column 2 the plate.
                        dtgrid.Rows.Add(obj.id_targa, obj.soggetto, obj.targa)
                    Next
                    lista = Nothing

                Else
                    Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                End If

            Else
                msg_Errore_connesione_database()
                Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            End If

            dtgrid.Focus()
            Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
        End Try
    End Sub
    ''' <summary>
    ''' Switches to the detail panel in insert mode, with the insert button shown, the modify button
    ''' hidden and empty fields. If a subject was picked earlier, for example ultimoidisoggetto =
    ''' 12, a fresh info gets fksoggetto 12 and the subject box its text, so several plates for one
    ''' subject need no repeated lookup.
    ''' </summary>
    Private Sub aggiungi()
        Try
            distruggi_oggetto_info()
            nascondi_form_griglia()
            visualizza_form_dettagli()
            visualizza_bottone_inserisci()
            nascondi_bottone_modifica()
            azzera_campi()

            If Not ultimoidisoggetto = Nothing Then
                riporta_ultimo_soggettocercato()
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Validates and fills info, then inside one transaction reads the next counter for
    ''' targhe_mezzi, confirms it and inserts the record under that id. The grid row and field reset
    ''' happen before conferma_transazione; on a failed confirmation or insert the connection is
    ''' closed without conferma_transazione and the form is disposed.
    ''' </summary>
    Private Sub inserisci()
        Try
            ' info may already hold a subject set by the lookup; otherwise an empty record is
            ' created so setta_oggetto has an object to read.
            If IsNothing(info) = True Then
                info = New model_targhe
            End If

            If setta_oggetto() = True Then
                If mng.apri_connessione = True Then
                    mng.inizia_transazione()
                    'cerco l'ultimo contatore dei record
                    info.id_targa = mng.recupera_ultimo_contatore_record(ContatoreTabella.targhe_mezzi)
                    ' The counter value read above must be confirmed before use; if confirmation
                    ' fails nothing is inserted.
                    If mng.conferma_ultimo_contatore_record(ContatoreTabella.targhe_mezzi, info.id_targa) = False Then
                        mng.chiudi_connessione()
                        distruggi_oggetto_info()
                        ProceduraKO()
                        Me.Dispose()
                        Exit Sub
                    End If

                    If mng.inserimento_record_tabella_targhe(info) = True Then
                        ProceduraOk()
                        ' inserisci_griglia reads id, subject and plate from info, so it has to
                        ' run before distruggi_oggetto_info clears it.
                        inserisci_griglia()
                        azzera_campi()
                        distruggi_oggetto_info()

                        ' Refills the remembered subject after clearing, leaving the form ready
                        ' for the next plate of the same subject.
                        If Not ultimoidisoggetto = Nothing Then
                            riporta_ultimo_soggettocercato()
                        End If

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
            mng.chiudi_connessione()
            Me.Dispose()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Saves edits to the record loaded by dettagli, which left info filled with its id. On success
    ''' it returns to the grid and patches the current row from the text boxes instead of reloading
    ''' the whole list.
    ''' </summary>
    Private Sub aggiorna()
        Try

            If setta_oggetto() Then
                If mng.apri_connessione Then
                    If mng.aggiornamento_record_tabella_targhe(info) Then
                        ProceduraOk()
                        nascondi_form_dettagli()
                        visualizza_form_griglia()
                        ' Writes to the row of CurrentCell, the same row dettagli took the id
                        ' from, as long as the selection has not moved meanwhile.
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
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Columns 1 and 2 are subject and plate, matching the order used by carica.
    ''' </summary>
    Private Sub aggiorna_griglia()
        Try
            dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value = txtsoggetto.Text
            dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value = txttarga.Text

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' The id shown is the counter value assigned in inserisci, so the new row matches the stored
    ''' record.
    ''' </summary>
    Private Sub inserisci_griglia()
        Try
            dtgrid.Rows.Add(info.id_targa, info.soggetto, info.targa)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Loads the full record for the id in column 0 of the current row and shows it in the detail
    ''' panel in modify mode. The manager's result replaces info; a Nothing result disposes the
    ''' form. With an empty grid nothing happens.
    ''' </summary>
    Private Sub dettagli()
        Try
            If dtgrid.RowCount > 0 Then
                If mng.apri_connessione = True Then
                    info = New model_targhe
                    info.id_targa = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value
                    info = mng.dettagli_record_tabella_targhe(info)

                    If Not IsNothing(info) = True Then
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
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Asks for confirmation, deletes by the id in column 0 of the current row, and removes that
    ''' row from the grid only when the manager reports success; a failed delete shows ProceduraKO
    ''' but leaves the form open.
    ''' </summary>
    Private Sub elimina()
        Try
            If dtgrid.RowCount > 0 Then
                Dim result As DialogResult = MessageBox.Show("Sei sicuro di voler eliminare la voce selezionata?", "DrateZo", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                If result = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If

                info = New model_targhe
                info.id_targa = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value

                If mng.apri_connessione = True Then
                    If mng.elimina_record_tabella_targhe(info) = True Then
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

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Focus goes to the subject box, where Enter opens the subject lookup.
    ''' </summary>
    Private Sub azzera_campi()
        Try

            txttarga.Text = ""
            txtsoggetto.Text = ""
            txtsoggetto.Focus()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Copies info into the text boxes; fksoggetto has no box and stays in info for setta_oggetto
    ''' to check.
    ''' </summary>
    Private Sub setta_campi()
        Try
            txtsoggetto.Text = info.soggetto
            txttarga.Text = info.targa

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Runs before insert and update: when info.fksoggetto equals Nothing, that is the default of
    ''' its type, no subject was chosen through the lookup, so it shows a message and returns False;
    ''' typing a name alone does not satisfy it. Otherwise it copies subject and plate text into
    ''' info and returns True. An exception disposes the form and the function returns False.
    ''' </summary>
    Private Function setta_oggetto() As Boolean
        Try
            Dim ritorno As Boolean = False

            If info.fksoggetto = Nothing Then
                MsgBox("Soggetto obbligatorio", MsgBoxStyle.Critical, "DrateZo")
                txtsoggetto.Focus()
                ritorno = False
                Return ritorno
                Exit Function
            End If

            info.soggetto = txtsoggetto.Text
            info.targa = txttarga.Text

            ritorno = True
            Return ritorno

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
            Exit Function
        End Try
    End Function
    ''' <summary>
    ''' Panel1 holds the grid and TableLayoutPanel1 the detail fields; callers pair one show with
    ''' the opposite hide to switch views.
    ''' </summary>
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
    ''' <summary>
    ''' The insert and modify buttons are toggled opposite each other, so the detail panel works
    ''' either as a new-record form or as an edit form.
    ''' </summary>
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
    Private Sub distruggi_oggetto_info()
        If Not IsNothing(info) = True Then
            info = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Opens viewanagrafica as a picker, seeded with the typed subject text as search string, which
    ''' is cleared beforehand, so cancelling leaves the subject box empty. On OK, column 0 of the
    ''' chosen row goes into info.fksoggetto and the remembered id, column 2 into the subject box
    ''' and the remembered text, and focus moves to the plate box.
    ''' </summary>
    Private Sub carica_anagrafica()
        Try

            Dim f As New viewanagrafica
            f.attivadoppoclick = True

            If Not txtsoggetto.Text = "" Then
                f.stringadacercare = txtsoggetto.Text
                txtsoggetto.Text = ""
            End If

            ' An existing info is kept, so an edit loaded by dettagli keeps its id while only the
            ' subject changes.
            If IsNothing(info) = True Then
                info = New model_targhe
            End If

            If f.ShowDialog() = Windows.Forms.DialogResult.OK Then
                info.fksoggetto = f.dtgrid.Item(0, f.dtgrid.CurrentCell.RowIndex).Value
                txtsoggetto.Text = f.dtgrid.Item(2, f.dtgrid.CurrentCell.RowIndex).Value
                ultimoidisoggetto = f.dtgrid.Item(0, f.dtgrid.CurrentCell.RowIndex).Value
                ultimodssoggetto = f.dtgrid.Item(2, f.dtgrid.CurrentCell.RowIndex).Value
                txttarga.Focus()
            End If

            f.Dispose()
            f = Nothing

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Same picker for the search box: the chosen subject id is placed in info.fksoggetto before
    ''' carica runs, so that call receives it. info is dropped afterwards whether or not a subject
    ''' was chosen, while the choice stays remembered in the two fields.
    ''' </summary>
    Private Sub carica_elenco_per_anagrafica()
        Try
            Dim f As New viewanagrafica
            f.attivadoppoclick = True

            If Not txtcercasoggetto.Text = "" Then
                f.stringadacercare = txtcercasoggetto.Text
                txtcercasoggetto.Text = ""
            End If

            If IsNothing(info) = True Then
                info = New model_targhe
            End If

            If f.ShowDialog() = Windows.Forms.DialogResult.OK Then
                info.fksoggetto = f.dtgrid.Item(0, f.dtgrid.CurrentCell.RowIndex).Value
                txtcercasoggetto.Text = f.dtgrid.Item(2, f.dtgrid.CurrentCell.RowIndex).Value
                ultimoidisoggetto = f.dtgrid.Item(0, f.dtgrid.CurrentCell.RowIndex).Value
                ultimodssoggetto = f.dtgrid.Item(2, f.dtgrid.CurrentCell.RowIndex).Value
                carica()
            End If

            distruggi_oggetto_info()
            f.Dispose()
            f = Nothing

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Creates info when missing, because aggiungi and inserisci have just cleared it, then
    ''' restores the remembered id and text.
    ''' </summary>
    Private Sub riporta_ultimo_soggettocercato()
        Try
            If IsNothing(info) = True Then
                info = New model_targhe
            End If

            info.fksoggetto = ultimoidisoggetto
            txtsoggetto.Text = ultimodssoggetto

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
            Exit Sub
        End Try
    End Sub

#End Region

#Region "EVENTI"

    ''' <summary>
    ''' Closes the connection in case an operation left it open, then releases the manager.
    ''' </summary>
    Private Sub view_targhemezzi_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        distruggi_oggetto_info()
        mng.chiudi_connessione()
        mng = Nothing
    End Sub
    ''' <summary>
    ''' Starts on the grid panel with focus in the search box; the grid stays empty until a search,
    ''' a reload or a subject pick.
    ''' </summary>
    Private Sub view_targhemezzi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        imposta_form()
        visualizza_form_griglia()
        nascondi_form_dettagli()
        txtcercasoggetto.Select()
    End Sub
    Private Sub tlsnuovo_Click(sender As Object, e As EventArgs) Handles tlsnuovo.Click
        aggiungi()
    End Sub
    Private Sub tlsmodifica_Click(sender As Object, e As EventArgs) Handles tlsmodifica.Click
        aggiorna()
    End Sub
    Private Sub tlsdettagli_Click(sender As Object, e As EventArgs) Handles tlsdettagli.Click
        dettagli()
    End Sub
    Private Sub tlselimina_Click(sender As Object, e As EventArgs) Handles tlselimina.Click
        elimina()
    End Sub
    Private Sub tlsricarica_Click(sender As Object, e As EventArgs) Handles tlsricarica.Click
        ' carica runs first and receives whatever subject info holds; only then is the remembered
        ' subject cleared.
        carica()
        azzera_campo_cerca()
    End Sub
    Private Sub tlsindietro_Click(sender As Object, e As EventArgs) Handles tlsindietro.Click
        ' Going back discards the loaded record without saving it.
        distruggi_oggetto_info()
        visualizza_form_griglia()
        nascondi_form_dettagli()
    End Sub
    Private Sub tlsinserisci_Click(sender As Object, e As EventArgs) Handles tlsinserisci.Click
        inserisci()
    End Sub
    Private Sub txtsoggetto_KeyDown(sender As Object, e As KeyEventArgs) Handles txtsoggetto.KeyDown
        ' Enter in the subject box opens the lookup instead of leaving the field.
        If e.KeyCode = Keys.Enter Then
            carica_anagrafica()
        End If
    End Sub
    Private Sub txtcercasoggetto_KeyDown(sender As Object, e As KeyEventArgs) Handles txtcercasoggetto.KeyDown
        If e.KeyCode = Keys.Enter Then
            carica_elenco_per_anagrafica()
        End If
    End Sub
    Private Sub lnkcaricasoggetto_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkcaricasoggetto.LinkClicked
        carica_elenco_per_anagrafica()
    End Sub
    Private Sub lnksoggetto_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnksoggetto.LinkClicked
        carica_anagrafica()
    End Sub
#End Region

    Private Sub dtgrid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub

    ''' <summary>
    ''' In picker mode a double-click on a non-empty grid sets OK, leaving the current row for the
    ''' caller to read.
    ''' </summary>
    Private Sub dtgrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
        If dtgrid.RowCount > 0 Then
            If attivadoppoclick = True Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Exit Sub
            End If
        End If
    End Sub

    Private Sub dtgrid_KeyDown(sender As Object, e As KeyEventArgs) Handles dtgrid.KeyDown
        If dtgrid.RowCount > 0 Then
            If attivadoppoclick = True Then
                If e.KeyCode = Keys.Enter Then
                    ' Marking the key handled keeps the grid from also moving the selection to the
                    ' next row, so the caller reads the row the user was on.
                    e.Handled = True
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Exit Sub
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Empties only the grid; the remembered subject and the search box keep their values.
    ''' </summary>
    Private Sub tlspulisci_Click(sender As Object, e As EventArgs) Handles tlspulisci.Click
        dtgrid.Rows.Clear()
    End Sub
End Class
