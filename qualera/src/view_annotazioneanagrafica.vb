''' <summary>
''' A Windows Forms screen for maintaining annotation records. A grid panel lists the records loaded
''' through a manager_bancadati, and a details panel with one text box is used both for new entries
''' and for edits. Load sizes the form, shows the grid, hides the details and fills the grid. The
''' toolbar buttons switch panels and run the insert, update, delete and detail routines, and these
''' pass the current record through the field info. When attivadoppoclick is set, a double-click or
''' Enter on a non-empty grid sets DialogResult to OK, so a caller can use the form to pick a value.
''' </summary>
Public Class view_annotazioneanagrafica

    ''' <summary>
    ''' When the form is shown as a dialog, setting DialogResult to OK ends it, so the caller
    ''' decides whether the grid works as a picker.
    ''' </summary>
    Public attivadoppoclick As Boolean 'SERVE AD INDIVIDUARE SE UTILIZZO LA FORM PER SELEZIONARE UN VALORE CON UNA RICERCA
    ''' <summary>
    ''' Holds the record being worked on: dettagli and elimina build it from the grid's id, and
    ''' setta_oggetto fills it from the text box. It is set back to Nothing after each operation, so
    ''' it should not be relied on between them.
    ''' </summary>
    Private info As model_annotazioni_anagrafica
    ''' <summary>
    ''' One manager serves the whole life of the form. Each routine opens its connection and closes
    ''' it again, and FormClosed releases the manager.
    ''' </summary>
    Private mng As New manager_bancadati

    Private Sub imposta_form()
        Try
            ' Both panels fill the same area, and the show/hide helpers keep only one of them
            ' visible at a time.
            Me.Width = 340
            Me.Height = 419
            TableLayoutPanel1.Dock = DockStyle.Fill
            Panel1.Dock = DockStyle.Fill
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    Private Sub carica()
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The grid is cleared first so that a reload from tlsricarica does not duplicate rows.
            dtgrid.Rows.Clear()

            If mng.apri_connessione = True Then
                Dim lista As New List(Of model_annotazioni_anagrafica)
                lista = mng.elenco_record_tabella_annotazione_anagrafica()
                ' The list is already in memory at this point, so the connection is closed before
                ' the grid is filled.
                mng.chiudi_connessione()
                If Not IsNothing(lista) = True Then
                    For i = 0 To lista.Count - 1
                        ' Column 0 holds the id and column 1 the description. dettagli, elimina
                        ' and aggiorna_griglia read the cells by these indices.
                        dtgrid.Rows.Add(lista(i).id_annotazione, lista(i).descrizione_annotazione)
                    Next
                    lista = Nothing
                Else
                    ' A Nothing list counts as a failure. BeginInvoke queues the close so that it
                    ' runs after the current handler, such as Load, has returned.
                    Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                End If
            Else
                msg_Errore_connesione_database()
                Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            End If

            ' These lines still run after a queued close, so the cursor is always restored.
            dtgrid.Focus()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
        End Try
    End Sub

    Private Sub aggiungi()
        Try
            ' Clearing info makes inserisci create a fresh object. The button swap means the same
            ' text box now feeds an insert instead of an update.
            distruggi_oggetto_info()
            nascondi_form_griglia()
            visualizza_form_dettagli()
            visualizza_bottone_inserisci()
            nascondi_bottone_modifica()
            azzera_campi()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    Private Sub inserisci()
        Try
            ' After aggiungi, info is Nothing, so a new object is created here.
            If IsNothing(info) Then info = New model_annotazioni_anagrafica
            If setta_oggetto() = True Then
                If mng.apri_connessione = True Then
                    ' Reading and confirming the counter and inserting the record share one
                    ' transaction.
                    mng.inizia_transazione()
                    ' The new id comes from counter 6, and the manager must then confirm it. If
                    ' confirmation fails, the form is disposed without committing.
                    info.id_annotazione = mng.recupera_ultimo_contatore_record(6)
                    If mng.conferma_ultimo_contatore_record(6, info.id_annotazione) = False Then
                        mng.chiudi_connessione()
                        distruggi_oggetto_info()
                        ProceduraKO()
                        Dispose()
                        Exit Sub
                    Else
                        ' On success the row is added to the grid and the text box is cleared
                        ' before the commit. The details panel stays open so another entry can be
                        ' typed.
                        If mng.inserimento_record_tabella_annotazione_anagrafica(info) = True Then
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
                            Dispose()
                            Exit Sub
                        End If
                    End If

                Else
                    distruggi_oggetto_info()
                    msg_Errore_connesione_database()
                    Dispose()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    Private Sub aggiorna()
        Try
            ' Relies on info having been loaded by dettagli, which supplied the id. setta_oggetto
            ' copies only the description into it.
            If setta_oggetto() = True Then
                If mng.apri_connessione = True Then
                    If mng.aggiornamento_record_tabella_annotazione_anagrafica(info) = True Then
                        ProceduraOk()
                        nascondi_form_dettagli()
                        visualizza_form_griglia()
                        ' Only the description cell of the current row is updated, which avoids
                        ' reloading the whole grid.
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
                    Dispose()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    Private Sub aggiorna_griglia()
        Try
            ' The grid is hidden while details are shown, so the current row is still the one
            ' dettagli read.
            dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value = txtannotazione.Text
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    Private Sub inserisci_griglia()
        Try
            ' The new row is appended with the id assigned from the counter.
            dtgrid.Rows.Add(info.id_annotazione, info.descrizione_annotazione)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    Private Sub dettagli()
        Try
            If dtgrid.RowCount > 0 Then
                If mng.apri_connessione() = True Then
                    info = New model_annotazioni_anagrafica
                    ' Only the id is set here. The manager's result then replaces the whole
                    ' object.
                    info.id_annotazione = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value
                    info = mng.dettagli_record_tabella_annotazione_anagrafica(info)
                    ' A Nothing result means the record could not be read, and the form is
                    ' disposed.
                    If Not IsNothing(info) = True Then
                        visualizza_form_dettagli()
                        nascondi_form_griglia()

                        ' The buttons are swapped so that tlsmodifica saves the edit and
                        ' tlsinserisci is hidden.
                        nascondi_bottone_inserisci()
                        visualizza_bottone_modifica()
                        setta_campi()
                        mng.chiudi_connessione()
                    Else
                        distruggi_oggetto_info()
                        mng.chiudi_connessione()
                        Dispose()
                        Exit Sub
                    End If
                Else
                    msg_Errore_connesione_database()
                    Dispose()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    Private Sub elimina()
        Try
            If dtgrid.RowCount > 0 Then
                Dim d As DialogResult
                d = MessageBox.Show("Sei sicuro di voler eliminare la voce selezionata?", "DrateZo", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                ' Answering No returns before any database work is done.
                If d = Windows.Forms.DialogResult.No Then Exit Sub
                info = New model_annotazioni_anagrafica
                info.id_annotazione = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value
                If mng.apri_connessione = True Then
                    If mng.elimina_record_tabella_annotazione_anagrafica(info) = True Then
                        ProceduraOk()
                        ' The row leaves the grid only after the manager reports success. On
                        ' failure the row stays and the form remains open.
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
                    Dispose()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    Private Sub azzera_campi()
        Try
            txtannotazione.Text = ""
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    Private Sub setta_campi()
        Try
            txtannotazione.Text = info.descrizione_annotazione
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    Private Function setta_oggetto() As Boolean
        ' Starts as False, so an exception, for example when info is Nothing, makes callers skip
        ' the database step.
        setta_oggetto = False
        Try
            info.descrizione_annotazione = txtannotazione.Text
            setta_oggetto = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
            Me.Dispose()
        End Try
        Return setta_oggetto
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

    Private Sub distruggi_oggetto_info()
        ' Only the reference is dropped; nothing is disposed.
        If Not IsNothing(info) = True Then
            info = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Closes any connection left open and releases the manager when the form goes away.
    ''' </summary>
    Private Sub view_annotazioneanagrafica_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        distruggi_oggetto_info()
        mng.chiudi_connessione()
        mng = Nothing
    End Sub

    Private Sub view_annotazioneanagrafica_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        ' The panels are set before carica runs, so the grid is visible while it loads.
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

    Private Sub tlsindietro_Click(sender As System.Object, e As System.EventArgs) Handles tlsindietro.Click
        ' Returns to the grid without saving and discards the record being edited.
        distruggi_oggetto_info()
        visualizza_form_griglia()
        nascondi_form_dettagli()
    End Sub

    Private Sub tlsinserisci_Click(sender As System.Object, e As System.EventArgs) Handles tlsinserisci.Click
        inserisci()
    End Sub

    Private Sub dtgrid_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub

    Private Sub dtgrid_CellDoubleClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
        If dtgrid.RowCount > 0 Then
            ' With the flag off, a double-click does nothing. With it on, the caller can read the
            ' current grid row after the dialog closes.
            If attivadoppoclick = True Then
                DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub

    Private Sub dtgrid_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles dtgrid.KeyDown
        If dtgrid.RowCount > 0 Then
            If attivadoppoclick = True Then
                If e.KeyCode = Keys.Enter Then
                    ' Marking the key as handled stops the grid's default Enter move to the next
                    ' row, so the selected row stays current.
                    e.Handled = True
                    DialogResult = Windows.Forms.DialogResult.OK
                End If
            End If
        End If
    End Sub

    Private Sub tlspulisci_Click(sender As System.Object, e As System.EventArgs) Handles tlspulisci.Click
        ' Clears only the displayed rows and leaves the database untouched. tlsricarica brings
        ' them back.
        dtgrid.Rows.Clear()
    End Sub
End Class
