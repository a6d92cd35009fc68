''' <summary>
''' A Windows Forms window lists address-type records in the grid dtgrid and lets the user add,
''' view, change and delete them through the data-access object mng. On load the grid panel is
''' shown, the detail panel is hidden and carica fills the grid; the toolbar handlers then switch
''' between the two panels and run the insert, detail, update and delete routines. The field info
''' carries the record being edited from dettagli or aggiungi through setta_oggetto into aggiorna or
''' inserisci, and it is cleared after each operation. The database routines open the connection on
''' mng and close it on their normal paths, and most failures show a message and dispose the form.
''' When attivadoppoclick is set, a double-click or Enter on a non-empty grid sets DialogResult to
''' OK, which closes the form when it was shown with ShowDialog and leaves the chosen row current
''' for the caller.
''' </summary>
Public Class view_tipoindirizzo
    ''' <summary>
    ''' Record currently shown in the detail panel, or Nothing when no edit is in progress;
    ''' inserisci creates it when absent.
    ''' </summary>
    Private info As model_tipoindirizzo
    Private mng As New manager_bancadati
    ''' <summary>
    ''' Set by the caller before showing the form to turn the grid into a picker; see the
    ''' CellDoubleClick and KeyDown handlers.
    ''' </summary>
    Public attivadoppoclick As Boolean
#Region "sub privata"
    ''' <summary>
    ''' Both panels are docked to fill the same area, so only their Visible flags decide whether the
    ''' grid or the detail view is shown.
    ''' </summary>
    Private Sub imposta_form()
        Try
            Width = 340
            Height = 419
            TableLayoutPanel1.Dock = DockStyle.Fill
            Panel1.Dock = DockStyle.Fill
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the grid from scratch, with column 0 holding the id and column 1 holding
    ''' descrizione; dettagli, elimina and the grid-update code all read the id back from column 0
    ''' of the current row.
    ''' </summary>
    Private Sub carica()
        Try
            Cursor = Cursors.WaitCursor
            dtgrid.Rows.Clear()
            Dim dbn As New List(Of model_tipoindirizzo)
            If mng.apri_connessione Then
                dbn = New List(Of model_tipoindirizzo)
                dbn = mng.elenco_record_tabella_tipoindirizzo
                mng.chiudi_connessione()
                If Not IsNothing(dbn) Then
                    For i = 0 To dbn.Count - 1
                        dtgrid.Rows.Add(dbn(i).id_tipoindirizzo, dbn(i).descrizione)
                    Next i
                    dbn = Nothing
                Else
                    ' Close is queued with BeginInvoke instead of being called directly, so it
                    ' runs after the current handler, such as Load, has finished.
                    BeginInvoke(New MethodInvoker(AddressOf Close))
                End If
            Else
                msg_Errore_connesione_database()
                BeginInvoke(New MethodInvoker(AddressOf Close))
            End If
            dtgrid.Focus()
            Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            BeginInvoke(New MethodInvoker(AddressOf Close))
        End Try
    End Sub
    ''' <summary>
    ''' Prepares an empty detail panel showing the insert button and hiding the update button; info
    ''' is cleared so that inserisci builds a new object.
    ''' </summary>
    Private Sub aggiungi()
        Try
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
    ''' <summary>
    ''' Validates and copies the field into info, takes a new id from the counter, writes the record
    ''' inside a transaction, and on success appends it to the grid.
    ''' </summary>
    Private Sub inserisci()
        Try
            If IsNothing(info) Then info = New model_tipoindirizzo
            If setta_oggetto() Then
                If mng.apri_connessione Then
                    mng.inizia_transazione()

                    ' The id is read from the counter with key 51 and must be confirmed with the
                    ' same key and value before the row is written; if the confirmation fails,
                    ' nothing is inserted and the form is disposed.
                    info.id_tipoindirizzo = mng.recupera_ultimo_contatore_record(51)
                    If Not mng.conferma_ultimo_contatore_record(51, info.id_tipoindirizzo) Then
                        mng.chiudi_connessione()
                        distruggi_oggetto_info()
                        ProceduraKO()
                        Me.Dispose()
                        Exit Sub
                    End If

                    ' inserisci_griglia reads info, so it has to run before
                    ' distruggi_oggetto_info; the detail panel stays open with an empty field,
                    ' ready for another entry, and the transaction is committed only after these
                    ' steps.
                    If mng.inserimento_record_tabella_tipoindirizzo(info) Then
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
    ''' <summary>
    ''' Works on the info loaded by dettagli, which is also the only place that shows the update
    ''' button; on success it returns to the grid and changes the description in the current row.
    ''' </summary>
    Private Sub aggiorna()
        Try
            If setta_oggetto() Then
                If mng.apri_connessione Then
                    If mng.aggiornamento_record_tabella_tipoindirizzo(info) Then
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
    ''' <summary>
    ''' Writes into the current row, which is still the row dettagli read, because the grid stays
    ''' hidden while the details are being edited.
    ''' </summary>
    Private Sub aggiorna_griglia()
        Try
            dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value = txtdenominazione.Text
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub
    Private Sub inserisci_griglia()
        Try
            dtgrid.Rows.Add(info.id_tipoindirizzo, info.descrizione)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Takes the id from column 0 of the current row, asks mng for the full record and replaces
    ''' info with the returned object; a Nothing result disposes the form.
    ''' </summary>
    Private Sub dettagli()
        Try
            If dtgrid.RowCount > 0 Then
                If mng.apri_connessione Then
                    info = New model_tipoindirizzo
                    info.id_tipoindirizzo = CInt(dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value)
                    info = mng.dettagli_record_tabella_tipoindirizzo(info)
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
    ''' Deletes the record of the current row after asking for confirmation; a failed delete shows
    ''' the error and leaves both the grid and the form open.
    ''' </summary>
    Private Sub elimina()
        Try
            If dtgrid.RowCount > 0 Then
                Dim dlr As DialogResult = MessageBox.Show("Sei sicuro di voler eliminare la voce selezionata?", "DrateZo", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                ' The box only offers Yes and No, so any answer other than No goes on to delete.
                If dlr = Windows.Forms.DialogResult.No Then Exit Sub
                info = New model_tipoindirizzo
                info.id_tipoindirizzo = CInt(dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value)
                If mng.apri_connessione Then
                    If mng.elimina_record_tabella_tipoindirizzo(info) Then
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
        End Try
    End Sub
    Private Sub azzera_campi()
        Try
            txtdenominazione.Text = ""
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub
    Private Sub setta_campi()
        Try
            txtdenominazione.Text = info.descrizione
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Copies the text field into info.descrizione and returns True; it returns False only when
    ''' that assignment throws, for example when info is Nothing, and in that case the form has
    ''' already been disposed.
    ''' </summary>
    Private Function setta_oggetto() As Boolean
        setta_oggetto = False
        Try
            info.descrizione = txtdenominazione.Text
            setta_oggetto = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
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
    ''' <summary>
    ''' Dropping info makes the next inserisci create a fresh object and keeps stale data out of the
    ''' next operation.
    ''' </summary>
    Private Sub distruggi_oggetto_info()
        If Not IsNothing(info) Then info = Nothing
    End Sub
#End Region
    ''' <summary>
    ''' Closes the connection in case an operation left it open, then releases mng.
    ''' </summary>
    Private Sub view_tipoindirizzo_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        distruggi_oggetto_info()
        mng.chiudi_connessione()
        mng = Nothing
    End Sub
    ''' <summary>
    ''' The panels are set before carica runs, so the grid is visible while it loads.
    ''' </summary>
    Private Sub view_tipoindirizzo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        imposta_form()
        visualizza_form_griglia()
        nascondi_form_dettagli()
        carica()
    End Sub
#Region "PULSANTI"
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
    ''' <summary>
    ''' Returns to the grid and discards the edits in the detail panel without saving them.
    ''' </summary>
    Private Sub tlsindietro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsindietro.Click
        distruggi_oggetto_info()
        visualizza_form_griglia()
        nascondi_form_dettagli()
    End Sub
    Private Sub tlsinserisci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsinserisci.Click
        inserisci()
    End Sub
#End Region
    ''' <summary>
    ''' In picker mode the form returns OK and the caller reads the current row; when the grid is
    ''' empty, nothing happens.
    ''' </summary>
    Private Sub dtgrid_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
        If dtgrid.RowCount > 0 Then
            If attivadoppoclick Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub
    Private Sub dtgrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtgrid.KeyDown
        If dtgrid.RowCount > 0 Then
            If attivadoppoclick Then
                If e.KeyCode = Keys.Enter Then
                    ' Marking the key as handled stops the grid from acting on Enter itself, for
                    ' example by moving the current cell down a row, before the dialog result is
                    ' set.
                    e.Handled = True
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                End If
            End If
        End If
    End Sub
    Private Sub dtgrid_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub
    ''' <summary>
    ''' Only empties the grid on screen; the database is untouched, and the reload button refills
    ''' the grid through carica.
    ''' </summary>
    Private Sub tlspulisci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlspulisci.Click
        dtgrid.Rows.Clear()
    End Sub
End Class
