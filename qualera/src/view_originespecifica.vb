''' <summary>
''' Lets the user list, view, add, edit and delete origin-specific records through a grid panel and
''' a detail panel that take turns filling the same form. Each operation opens a connection on the
''' shared manager_bancadati instance, makes its calls and closes it again. The info field carries
''' the record being edited from the detail view to the save. tlsnuovo and tlsdettagli switch to the
''' detail panel and show either the insert or the modify button, which route to inserisci or
''' aggiorna, while tlsindietro returns to the grid. Most failures show a message box and dispose
''' the form.
''' </summary>
Public Class view_originespecifica

#Region "Proprieta"
    ''' <summary>
    ''' Record currently shown or edited: loaded by dettagli, created by inserisci, filled from the
    ''' text boxes by setta_oggetto, and set back to Nothing after each save, delete or return to
    ''' the grid.
    ''' </summary>
    Dim info As model_originespecifica
    ''' <summary>
    ''' One data manager shared by every operation; each caller opens and closes its own connection,
    ''' and FormClosed closes it once more and then drops it.
    ''' </summary>
    Dim mng As New manager_bancadati
    ''' <summary>
    ''' When True, a double click or Enter on a non-empty grid ends the form with DialogResult OK;
    ''' when False those actions do nothing.
    ''' </summary>
    Public attivadoppoclick As Boolean
#End Region

#Region "Funzioni di utilita"
    Private Sub imposta_form()
        Try
            Me.Width = 340
            Me.Height = 419
            ' Both panels fill the form, so toggling their Visible flags swaps one view for the
            ' other in the same space.
            TableLayoutPanel1.Dock = DockStyle.Fill
            Panel1.Dock = DockStyle.Fill

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    Private Sub carica()
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The grid is rebuilt from scratch, so a reload through tlsricarica never duplicates
            ' rows.
            dtgrid.Rows.Clear()
            If mng.apri_connessione Then
                Dim list As New List(Of model_originespecifica)
                ' The empty list created above is replaced by whatever the manager returns; a
                ' Nothing result is treated as a failure and closes the form.
                list = mng.elenco_record_tabella_origine_specifica
                ' The connection is closed right after the read, before the grid is filled.
                mng.chiudi_connessione()
                If Not IsNothing(list) Then
                    For i As Integer = 0 To list.Count - 1
                        dtgrid.Rows.Add(New Object() {list(i).id_origine_specifica, _
                                                      list(i).descrizione_origine_specifica})
                    Next
                    list = Nothing
                Else
                    ' BeginInvoke defers Close until the current handler (Load or the reload
                    ' click) has returned.
                    Me.BeginInvoke(New MethodInvoker(AddressOf Close))
                End If
            Else
                function_dll.msg_Errore_connesione_database()
                Me.BeginInvoke(New MethodInvoker(AddressOf Close))
            End If
            ' Focus goes to the grid so that Enter, handled in dtgrid_KeyDown, works at once.
            dtgrid.Focus()
            Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.BeginInvoke(New MethodInvoker(AddressOf Close))
        End Try
    End Sub

    ''' <summary>
    ''' Drops any previously loaded record so that inserisci builds a fresh one, and shows only the
    ''' insert button so that the save goes to inserisci rather than aggiorna.
    ''' </summary>
    Private Sub aggiungi()
        Try
            'distruggo ed azzero
            distruggi_oggetto_info()
            'imposto form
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
            ' After aggiungi, info is Nothing, so a new model is built here before setta_oggetto
            ' copies the text boxes into it.
            If IsNothing(info) Then info = New model_originespecifica
            If setta_oggetto() Then
                If mng.apri_connessione Then
                    ' The counter read, the insert and the commit all run inside this transaction;
                    ' the commit comes only after the grid has been updated.
                    mng.inizia_transazione()
                    ' The same counter key 34 is passed to read the next id and then to confirm
                    ' it; if confirmation fails, nothing is inserted and the form is disposed.
                    info.id_origine_specifica = mng.recupera_ultimo_contatore_record(34)
                    If Not mng.conferma_ultimo_contatore_record(34, info.id_origine_specifica) Then
                        mng.chiudi_connessione()
                        distruggi_oggetto_info()
                        ProceduraKO()
                        Me.Dispose()
                        Exit Sub
                    End If
                    If mng.inserimento_record_tabella_origine_specifica(info) Then
                        ProceduraOk()
                        ' inserisci_griglia reads info, so it must run before
                        ' distruggi_oggetto_info clears it.
                        inserisci_griglia()
                        ' The fields are cleared but the detail panel stays open, so several
                        ' records can be entered one after another.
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
                    function_dll.msg_Errore_connesione_database()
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

    Private Sub aggiorna()
        Try
            ' Unlike inserisci, this does not create info; it relies on dettagli, the only method
            ' that shows tlsmodifica, having loaded it first.
            If setta_oggetto() Then
                If mng.apri_connessione Then
                    If mng.aggiornamento_record_tabella_origine_specifica(info) Then
                        ProceduraOk()
                        nascondi_form_dettagli()
                        visualizza_form_griglia()
                        ' The current grid row is still the one dettagli took the id from, so the
                        ' edited description lands on the right row.
                        aggiorna_griglia()
                        distruggi_oggetto_info()
                        nascondi_bottone_modifica()
                        mng.chiudi_connessione()
                    Else
                        distruggi_oggetto_info()
                        mng.chiudi_connessione()
                        ProceduraKO()
                        Me.Dispose()
                        Exit Sub
                    End If
                Else
                    function_dll.msg_Errore_connesione_database()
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
            ' Only column 1 (the description) is refreshed from the text box, avoiding a full
            ' reload; the id in column 0 does not change on update.
            dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value = txtdenominazione.Text
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    Private Sub inserisci_griglia()
        Try
            ' Appends the row with the id taken from the counter in inserisci, so the grid matches
            ' the table without reloading.
            dtgrid.Rows.Add(New Object() {info.id_origine_specifica, _
                                          info.descrizione_origine_specifica})
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    Private Sub dettagli()
        Try
            If dtgrid.RowCount > 0 Then
                If mng.apri_connessione Then
                    info = New model_originespecifica
                    ' The id in column 0 of the selected row is the lookup key; the manager's
                    ' result then replaces info with the full record.
                    info.id_origine_specifica = CInt(dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value)
                    info = mng.dettagli_record_tabella_origine_specifica(info)
                    ' A Nothing result closes the connection and disposes the form without any
                    ' message.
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
                    function_dll.msg_Errore_connesione_database()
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

    Private Sub elimina()
        Try
            If dtgrid.RowCount > 0 Then
                Dim rispostamessaggio As DialogResult
                rispostamessaggio = MessageBox.Show("Sei sicuro di voler eliminare la voce selezionata?", "DrateZo", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                ' Only an explicit No cancels the delete.
                If rispostamessaggio = Windows.Forms.DialogResult.No Then Exit Sub
                ' Deleting needs only the id, so a bare model is built instead of loading the
                ' whole record.
                info = New model_originespecifica
                info.id_origine_specifica = CInt(dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value)
                If mng.apri_connessione Then
                    If mng.elimina_record_tabella_origine_specifica(info) Then
                        ProceduraOk()
                        ' On success the row is removed from the grid locally; on failure the form
                        ' stays open after the error message, unlike the other operations.
                        dtgrid.Rows.Remove(dtgrid.CurrentRow)
                        distruggi_oggetto_info()
                        mng.chiudi_connessione()
                    Else
                        distruggi_oggetto_info()
                        mng.chiudi_connessione()
                        ProceduraKO()
                    End If
                Else
                    function_dll.msg_Errore_connesione_database()
                    Me.Dispose()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub
#End Region

#Region "Funzioni operatori"
    Private Sub azzera_campi()
        Try
            txtdenominazione.Text = ""
            txtidsian.Text = ""
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    Private Sub setta_campi()
        Try
            txtdenominazione.Text = info.descrizione_origine_specifica
            ' id_sian is shown as text, so a stored 0 appears as "0".
            txtidsian.Text = CStr(info.id_sian)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Returns True unless an exception occurs, for instance when info is Nothing; on an exception
    ''' the form is disposed and False is returned.
    ''' </summary>
    Private Function setta_oggetto() As Boolean
        setta_oggetto = False
        Try
            info.descrizione_origine_specifica = txtdenominazione.Text
            ' Non-numeric input, including an empty box, is stored as 0 rather than rejected; "12"
            ' gives 12, and "12.6" passes IsNumeric and CInt rounds it to 13. A number outside the
            ' Integer range makes CInt throw.
            If Not IsNumeric(txtidsian.Text) Then
                info.id_sian = 0
            Else
                info.id_sian = CInt(txtidsian.Text)
            End If
            setta_oggetto = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
        Return setta_oggetto
    End Function
#End Region

#Region "Visualizzazione form"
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
#End Region

#Region "Visualizzazione bottoni"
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
#End Region

#Region "Distruzione oggetti"
    ''' <summary>
    ''' Setting info to Nothing releases the reference and also tells inserisci that a new model has
    ''' to be built.
    ''' </summary>
    Private Sub distruggi_oggetto_info()
        If Not IsNothing(info) Then
            info = Nothing
        End If
    End Sub

#End Region

#Region "Gestione Eventi"
    Private Sub view_originespecifica_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        distruggi_oggetto_info()
        ' Closes the connection again in case an operation left it open; the manager is dropped,
        ' so no database call can follow.
        mng.chiudi_connessione()
        mng = Nothing
    End Sub

    Private Sub view_originespecifica_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        imposta_form()
        ' The form starts in grid view with the detail panel hidden, before the rows are loaded.
        visualizza_form_griglia()
        nascondi_form_dettagli()
        carica()
    End Sub

    Private Sub tlsnuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsnuovo.Click
        aggiungi()
    End Sub

    Private Sub tlsmodifica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsmodifica.Click
        aggiorna()
    End Sub

    Private Sub tlsdettagli_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlsdettagli.Click
        dettagli()
    End Sub

    Private Sub tlselimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlselimina.Click
        elimina()
    End Sub

    Private Sub tlsricarica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsricarica.Click
        carica()
    End Sub

    Private Sub tlsindietro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsindietro.Click
        ' Unsaved edits are discarded by dropping info; the text boxes keep their text, but
        ' aggiungi and setta_campi overwrite it before the next use.
        distruggi_oggetto_info()
        nascondi_bottone_modifica()
        visualizza_form_griglia()
        nascondi_form_dettagli()
    End Sub

    Private Sub tlsinserisci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsinserisci.Click
        inserisci()
    End Sub

    Private Sub dtgrid_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
        If dtgrid.RowCount > 0 Then
            If attivadoppoclick Then
                ' On a form shown with ShowDialog, setting DialogResult closes the form and
                ' returns OK to the caller.
                Me.DialogResult = DialogResult.OK
            End If
        End If
    End Sub

    Private Sub dtgrid_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub

    Private Sub dtgrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtgrid.KeyDown
        If dtgrid.RowCount > 0 Then
            If attivadoppoclick Then
                If e.KeyCode = Keys.Enter Then
                    ' Marking Enter as handled stops the grid from moving to the next row, so the
                    ' selected row stays the one the user confirmed.
                    e.Handled = True
                    Me.DialogResult = DialogResult.OK
                End If
            End If
        End If
    End Sub
#End Region
End Class
