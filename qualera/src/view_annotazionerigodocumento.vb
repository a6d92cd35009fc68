' Lets the user list, add, view, edit and delete annotation records on one form, switching between
' a grid panel (Panel1) and a detail panel (TableLayoutPanel1). Toolbar clicks call the private
' routines, and each routine opens a connection through mng, runs one record operation and closes
' it. The grid is then patched in place rather than reloaded. The field info carries the record
' between the detail view and the database calls and is cleared after each operation. An exception
' or a failed database step shows a message and usually disposes the form. When attivadoppoclick
' is True, a double click or key press in a non-empty grid sets DialogResult to OK.
Imports System.Drawing.Printing
Public Class view_annotazionerigodocumento

    ''' <summary>
    ''' Public and never set in this class; when True, the grid acts as a picker and a double click
    ''' or key press returns DialogResult OK.
    ''' </summary>
    Public attivadoppoclick As Boolean
    ''' <summary>
    ''' Record being inserted, viewed or edited; created by inserisci or dettagli and reset to
    ''' Nothing by distruggi_oggetto_info after each operation or on going back.
    ''' </summary>
    Private info As model_annotazionerigodocumento
    Private mng As New manager_bancadati

    ''' <summary>
    ''' Both panels are docked to fill the form, so only one is visible at a time, toggled by the
    ''' visualizza_/nascondi_ helpers.
    ''' </summary>
    Private Sub imposta_form()
        Try
            'form
            Me.Width = 340
            Me.Height = 419
            'tablelayout
            TableLayoutPanel1.Dock = DockStyle.Fill
            'panel
            Panel1.Dock = DockStyle.Fill
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch, clearing rows first so a reload does not duplicate them.
    ''' Each record becomes one row with the id in column 0 and the description in column 1, so
    ''' three records give three rows. The connection is closed before the grid is filled, and a
    ''' Nothing list disposes the form.
    ''' </summary>
    Private Sub carica()
        Try
            Me.Cursor = Cursors.WaitCursor
            dtgrid.Rows.Clear()
            If mng.apri_connessione Then
                Dim l_annotazionerigodocumento As New List(Of model_annotazionerigodocumento)
                l_annotazionerigodocumento = mng.elenco_record_tabella_annotazionerigodocumento()
                mng.chiudi_connessione()
                If Not IsNothing(l_annotazionerigodocumento) Then
                    For i = 0 To l_annotazionerigodocumento.Count - 1
                        dtgrid.Rows.Add(l_annotazionerigodocumento(i).id_annotazione, l_annotazionerigodocumento(i).descrizione_annotazione)
                    Next
                    l_annotazionerigodocumento = Nothing
                Else
                    Me.Dispose()
                End If
            Else
                msg_Errore_connesione_database()
                Me.Dispose()
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Opens an empty detail view in insert mode; the modify button is hidden so this view can only
    ''' be saved through inserisci, not aggiorna.
    ''' </summary>
    Private Sub aggiungi()
        Try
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
            ' aggiungi leaves info untouched, so it is created here when absent, giving
            ' setta_oggetto an object to copy the text into.
            If IsNothing(info) Then info = New model_annotazionerigodocumento
            If setta_oggetto() Then

                If mng.apri_connessione Then

                    ' Inside a transaction, the next id is read from the counter keyed by 7 and
                    ' confirmed with the same key and value. If confirmation fails, the form
                    ' closes without inserting.
                    mng.inizia_transazione()
                    info.id_annotazione = mng.recupera_ultimo_contatore_record(7)
                    If Not mng.conferma_ultimo_contatore_record(7, info.id_annotazione) Then
                        mng.chiudi_connessione()
                        distruggi_oggetto_info()
                        ProceduraKO()
                        Me.Dispose()
                        Exit Sub
                    End If
                    ' On success the new row is appended to the grid and the text box is emptied
                    ' so another entry can be typed. The transaction is confirmed only after these
                    ' steps, and the detail view stays open.
                    If mng.inserimento_record_tabella_annotazionerigodocumento(info) Then
                        ProceduraOk()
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
                    End If
                Else
                    distruggi_oggetto_info()
                    msg_Errore_connesione_database()
                    Me.Dispose()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Saves edits to the record loaded by dettagli. setta_oggetto copies the text into info, which
    ''' still holds the id read there. On success the detail view closes and only the current grid
    ''' row is rewritten.
    ''' </summary>
    Private Sub aggiorna()
        Try
            If setta_oggetto() Then
                If mng.apri_connessione Then
                    If mng.aggiornamento_record_tabella_annotazionerigodocumento(info) Then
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
                    End If
                Else
                    msg_Errore_connesione_database()
                    Me.Dispose()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    Private Sub aggiorna_griglia()
        Try
            ' Targets the grid's current row, the one opened by dettagli; the grid stays hidden
            ' while the detail view is shown.
            dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value = txtannotazione.Text

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    Private Sub inserisci_griglia()
        Try
            ' Reads from info rather than the text box so the row gets the id assigned in
            ' inserisci.
            dtgrid.Rows.Add(info.id_annotazione, info.descrizione_annotazione)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Loads the full record for the current row. A new info holding only the id from column 0 is
    ''' passed to the manager, and the result replaces info; a Nothing result closes the form. An
    ''' empty grid makes this do nothing.
    ''' </summary>
    Private Sub dettagli()
        Try
            If dtgrid.RowCount > 0 Then
                If mng.apri_connessione Then
                    info = New model_annotazionerigodocumento
                    info.id_annotazione = CType(dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value, Integer)
                    info = mng.dettagli_record_tabella_annotazionerigodocumento(info)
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
                    End If
                Else
                    msg_Errore_connesione_database()
                    Me.Dispose()
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Asks for confirmation first, and answering No changes nothing. The id comes from column 0 of
    ''' the current row. The row leaves the grid only after the database delete succeeds, and a
    ''' failed delete keeps the form open, unlike the other operations.
    ''' </summary>
    Private Sub elimina()
        Try
            If dtgrid.RowCount > 0 Then
                Dim sc As DialogResult = MessageBox.Show("Sei sicuro di voler eliminare la voce selezionata?", "DrateZo", MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk)
                If sc = DialogResult.No Then Exit Sub
                info = New model_annotazionerigodocumento
                info.id_annotazione = CType(dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value, Integer)
                If mng.apri_connessione Then
                    If mng.elimina_record_tabella_annotazionerigodocumento(info) Then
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
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Clears the single input field, used both when opening insert mode and after a successful
    ''' insert.
    ''' </summary>
    Private Sub azzera_campi()
        Try
            txtannotazione.Text = ""
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Shows the description of the record loaded into info by dettagli.
    ''' </summary>
    Private Sub setta_campi()
        Try
            'popola i campi del form con i valori presenti nell'oggetto info
            txtannotazione.Text = info.descrizione_annotazione
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when the text was copied into info; callers skip all database work on
    ''' False. The result is set to False first, so the exception path returns False.
    ''' </summary>
    Private Function setta_oggetto() As Boolean
        setta_oggetto = False
        Try
            info.descrizione_annotazione = txtannotazione.Text
            setta_oggetto = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()

        End Try
        Return setta_oggetto
    End Function

    ''' <summary>
    ''' The show/hide helpers below set Visible only; the callers decide which panels and buttons
    ''' appear together.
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
    ''' Resets the shared record so the next operation starts from Nothing.
    ''' </summary>
    Private Sub distruggi_oggetto_info()
        If Not IsNothing(info) Then info = Nothing
    End Sub


    ''' <summary>
    ''' Releases info and the connection whatever state the form was left in, then drops the manager
    ''' reference.
    ''' </summary>
    Private Sub view_annotazionerigodocumento_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        distruggi_oggetto_info()
        mng.chiudi_connessione()
        mng = Nothing
    End Sub

    ''' <summary>
    ''' Starts on the grid view with the detail panel hidden, then fills the grid.
    ''' </summary>
    Private Sub view_annotazionerigodocumento_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        imposta_form()
        visualizza_form_griglia()
        nascondi_form_dettagli()
        carica()
    End Sub

    Private Sub tlsnuovo_Click(sender As System.Object, e As System.EventArgs) Handles tlsnuovo.Click
        aggiungi()
    End Sub

    Private Sub tlsmodifica_Click(sender As System.Object, e As System.EventArgs) Handles tlsmodifica.Click
        aggiorna()
    End Sub

    Private Sub tlsdettagli_Click(sender As System.Object, e As System.EventArgs) Handles tlsdettagli.Click
        dettagli()
    End Sub

    Private Sub tlselimina_Click(sender As System.Object, e As System.EventArgs) Handles tlselimina.Click
        elimina()
    End Sub

    Private Sub tlsricarica_Click(sender As System.Object, e As System.EventArgs) Handles tlsricarica.Click
        carica()
    End Sub

    ''' <summary>
    ''' Returns to the grid without saving and discards any loaded record. The text box keeps its
    ''' contents until azzera_campi or setta_campi next runs.
    ''' </summary>
    Private Sub tlsindietro_Click(sender As System.Object, e As System.EventArgs) Handles tlsindietro.Click
        distruggi_oggetto_info()
        visualizza_form_griglia()
        nascondi_form_dettagli()
    End Sub

    Private Sub tlsinserisci_Click(sender As System.Object, e As System.EventArgs) Handles tlsinserisci.Click
        inserisci()
    End Sub

    Private Sub dtgrid_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub

    ''' <summary>
    ''' With attivadoppoclick True and at least one row, setting DialogResult closes a modally shown
    ''' form with OK, leaving the current row selected in dtgrid.
    ''' </summary>
    Private Sub dtgrid_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
        If dtgrid.RowCount > 0 Then
            If attivadoppoclick Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub

    ''' <summary>
    ''' Any key, arrows included, gives the same OK result as a double click when the grid is in
    ''' picker mode.
    ''' </summary>
    Private Sub dtgrid_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dtgrid.KeyDown
        If dtgrid.RowCount > 0 Then
            If attivadoppoclick Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub


    Private Sub tlspulisci_Click(sender As System.Object, e As System.EventArgs) Handles tlspulisci.Click
        ' Empties only the displayed grid with no database call; tlsricarica reloads the records.
        dtgrid.Rows.Clear()
    End Sub
End Class
