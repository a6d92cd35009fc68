' Shows model_magazzini records in a grid (id, denominazione, predefinito) and edits one record at
' a time in a details panel. The two panels overlap, and the form shows one or the other by
' switching visibility. The toolbar buttons lead to aggiungi then inserisci for a new record,
' dettagli then aggiorna for the selected row, and elimina for deletion. Each database step opens
' the connection on mng, makes its calls and closes it again. The field info carries the record
' being edited from the step that opens the details panel to the save, and it is cleared after
' each operation. When attivadoppoclick is True, a double-click or Enter in the grid sets
' DialogResult to OK, so a caller can use the form as a picker.
Imports ixtelio
Public Class view_magazzini

    ' #### INIZIO DICHIARAZIONE OGGETTI ####
    Private info As model_magazzini
    ''' <summary>
    ''' Every operation shares this manager. Each one opens and closes its own connection, and
    ''' FormClosed closes it a final time before dropping the reference.
    ''' </summary>
    Dim mng As manager_bancadati = New manager_bancadati
    ' #### FINE DICHIARAZIONE OGGETTI ####

    ' #### INIZIO VARIABILI ####
    Public attivadoppoclick As Boolean
    ' #### FINE VARIABILI ####

    Private Sub imposta_form()
        Try

            Me.Width = 451
            Me.Height = 451

            ' Both panels fill the whole client area and sit on top of each other, so their
            ' Visible flags alone decide which one the user sees.
            Me.TableLayoutPanel1.Dock = DockStyle.Fill
            Me.Panel1.Dock = DockStyle.Fill

        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly + vbCritical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    Private Sub carica()
        Try

            Me.Cursor = Cursors.WaitCursor

            ' The rows are cleared first so that a reload through tlsricarica does not append
            ' duplicates.
            Me.dtgrid.Rows.Clear()

            If mng.apri_connessione = True Then

                Dim lista As New List(Of model_magazzini)
                ' The list is read in full and the connection is closed before the grid is filled,
                ' so the connection is not held open while the UI rows are built.
                lista = mng.elenco_record_tabella_magazzino()
                mng.chiudi_connessione()

                If Not IsNothing(lista) Then

                    For i = 0 To lista.Count - 1
                        Me.dtgrid.Rows.Add(lista.Item(i).id_magazzino, _
                                     lista.Item(i).denominazione, _
                                     lista.Item(i).predefinito)
                    Next

                    lista = Nothing

                Else

                    ' A Nothing list counts as a failure. Close is queued with BeginInvoke so it
                    ' runs after the current handler, such as Load, has returned.
                    Me.BeginInvoke(New MethodInvoker(AddressOf Close))

                End If

            Else

                msg_Errore_connesione_database()
                Me.BeginInvoke(New MethodInvoker(AddressOf Close))

            End If

            Me.dtgrid.Focus()

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly + vbCritical, "DrateZo")
            Me.BeginInvoke(New MethodInvoker(AddressOf Close))
        End Try
    End Sub

    Private Sub aggiungi()
        Try

            Me.distruggi_oggetto_info()
            Me.nascondi_form_griglia()
            Me.visualizza_form_dettagli()
            Me.visualizza_bottone_inserisci()
            Me.nascondi_bottone_modifica()
            Me.azzera_campi()

        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly + vbCritical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Returns True to block the save. A code of 1 also shows a message, 3 blocks silently and 2
    ''' allows. Any other code returns False; an exception returns True.
    ''' </summary>
    Private Function recordpredefinito_giainserito() As Boolean
        Dim ret As Boolean = False

        Try

            ' info must already hold the id_magazzino being saved, because it is passed as the
            ' key. Both inserisci and aggiorna call this only after setta_oggetto has filled info.
            Select Case mng.record_predefinito("magazzini", "id_magazzino", Me.info.id_magazzino, "pred")
                Case view_record_predefinito.predefinito_giainserito
                    msg_Errore_campo_predefinito()
                    ret = True
                    Return ret
                Case view_record_predefinito.nessun_record
                    ret = False
                    Return ret
                Case view_record_predefinito.errore
                    ret = True
                    Return ret
            End Select

        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly + vbCritical, "DrateZo")
            ret = True
            ' A failure in the check counts as "block", so the caller does not save.
            Me.Dispose()
        End Try
        Return ret
    End Function

    Private Sub inserisci()
        Try

            ' After aggiungi, info is Nothing, so a new model is created here before setta_oggetto
            ' copies the fields into it.
            If IsNothing(Me.info) Then Me.info = New model_magazzini

            If Me.setta_oggetto() Then

                If Me.mng.apri_connessione() Then

                    ' The transaction covers the counter read, the counter confirmation and the
                    ' insert. It is committed only on the success branch.
                    mng.inizia_transazione()

                    ' The new key comes from the record counter selected by 29 and is then
                    ' confirmed. If confirmation fails, the form closes without inserting.
                    info.id_magazzino = Me.mng.recupera_ultimo_contatore_record(29)

                    If mng.conferma_ultimo_contatore_record(29, info.id_magazzino) = False Then

                        mng.chiudi_connessione()
                        Me.distruggi_oggetto_info()
                        ProceduraKO()
                        Me.Dispose()
                        Exit Sub

                    End If

                    ' This check runs after the id is assigned, because
                    ' recordpredefinito_giainserito sends info.id_magazzino to the database.
                    If Me.info.predefinito Then

                        If Me.recordpredefinito_giainserito Then
                            Me.mng.chiudi_connessione()
                            Me.distruggi_oggetto_info()
                            Exit Sub
                        End If

                    End If

                    If Me.mng.inserimento_record_tabella_magazzino(info) Then

                        ProceduraOk()

                        ' The order matters here: inserisci_griglia reads info, so it must run
                        ' before distruggi_oggetto_info. The fields are then reset so the details
                        ' panel stays ready for another entry.
                        Me.inserisci_griglia()
                        Me.azzera_campi()
                        Me.distruggi_oggetto_info()

                        ' The commit comes after the grid update and before the connection is
                        ' closed.
                        mng.conferma_transazione()
                        mng.chiudi_connessione()

                    Else

                        mng.chiudi_connessione()
                        Me.distruggi_oggetto_info()
                        ProceduraKO()
                        Me.Dispose()
                        Exit Sub

                    End If

                Else
                    Me.distruggi_oggetto_info()
                    msg_Errore_connesione_database()
                    Me.Dispose()
                    Exit Sub
                End If

            End If

        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly + vbCritical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    Private Sub aggiorna()
        Try

            ' info here is the model loaded by dettagli. setta_oggetto overwrites only
            ' denominazione, predefinito and id_sian and keeps id_magazzino, so the update targets
            ' the record that was opened.
            If Me.setta_oggetto() Then

                If Me.mng.apri_connessione() Then

                    If Me.info.predefinito Then

                        If Me.recordpredefinito_giainserito Then
                            Me.mng.chiudi_connessione()
                            Exit Sub
                        End If

                    End If

                    ' On success the view goes back to the grid, and only the current row is
                    ' updated in place instead of reloading everything from the database.
                    If Me.mng.aggiornamento_record_tabella_magazzino(info) Then

                        ProceduraOk()
                        Me.nascondi_form_dettagli()
                        Me.visualizza_form_griglia()
                        Me.aggiorna_griglia()
                        Me.distruggi_oggetto_info()
                        mng.chiudi_connessione()

                    Else
                        Me.distruggi_oggetto_info()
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
            MsgBox(ex.Message, vbOKOnly + vbCritical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    Private Sub aggiorna_griglia()
        Try

            ' The row is chosen by the grid's current cell. Columns 1 and 2 match the order used
            ' by carica and inserisci_griglia.
            Me.dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value = Me.txtdenominazione.Text
            Me.dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value = Me.chkpred.Checked

        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly + vbCritical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    Private Sub inserisci_griglia()
        Try

            ' The values are added in the same column order as in carica: id, denominazione,
            ' predefinito.
            Me.dtgrid.Rows.Add(info.id_magazzino, _
                               info.denominazione, _
                               info.predefinito)

        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly + vbCritical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    Private Sub dettagli()
        Try

            ' With an empty grid there is no current row to read, so the method does nothing.
            If Me.dtgrid.RowCount > 0 Then

                If Me.mng.apri_connessione() Then

                    Me.info = New model_magazzini
                    ' Only the key is set before the lookup. The manager returns the full record,
                    ' which replaces info, and a Nothing result closes the form.
                    Me.info.id_magazzino = Me.dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value
                    Me.info = mng.dettagli_record_tabella_magazzino(info)

                    If Not IsNothing(Me.info) Then

                        Me.visualizza_form_dettagli()
                        Me.nascondi_form_griglia()
                        Me.nascondi_bottone_inserisci()
                        Me.visualizza_bottone_modifica()
                        ' setta_campi runs after info has been replaced, so the fields show the
                        ' loaded values, including id_sian, which the grid does not show.
                        Me.setta_campi()

                        mng.chiudi_connessione()

                    Else
                        Me.distruggi_oggetto_info()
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
            MsgBox(ex.Message, vbOKOnly + vbCritical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    Private Sub elimina()
        Dim dialog As DialogResult
        Try

            If Me.dtgrid.RowCount > 0 Then

                dialog = MessageBox.Show("Sei sicuro di voler eliminare la voce selezionata?", "DrateZo", MessageBoxButtons.YesNo, MessageBoxIcon.Information)

                If dialog = DialogResult.No Then
                    Exit Sub
                End If

                Me.info = New model_magazzini
                ' Column 0 holds id_magazzino, as filled by carica. Only the key is needed for the
                ' delete.
                Me.info.id_magazzino = Me.dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value

                If Me.mng.apri_connessione() Then

                    If Me.mng.elimina_record_tabella_magazzino(info) Then

                        ProceduraOk()
                        ' The removed row is the current row, the same one whose id was just sent
                        ' for deletion.
                        Me.dtgrid.Rows.Remove(Me.dtgrid.CurrentRow)
                        Me.distruggi_oggetto_info()
                        Me.mng.chiudi_connessione()

                    Else
                        Me.distruggi_oggetto_info()
                        Me.mng.chiudi_connessione()
                        ' When the delete fails, the form stays open, while failed inserts and
                        ' updates dispose it.
                        ProceduraKO()
                    End If

                Else
                    msg_Errore_connesione_database()
                    Me.Dispose()
                    Exit Sub
                End If

            End If

        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly + vbCritical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    Private Sub azzera_campi()
        Try

            Me.txtdenominazione.Text = ""
            Me.chkpred.Checked = False
            ' txtidsian exists only in the details panel. It is never written to the grid.
            Me.txtidsian.Text = ""

        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly + vbCritical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    Private Sub setta_campi()
        Try

            Me.txtdenominazione.Text = Me.info.denominazione
            Me.chkpred.Checked = Me.info.predefinito
            Me.txtidsian.Text = Me.info.id_sian

        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly + vbCritical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Returns True once the three fields have been copied into info. info must already exist,
    ''' because if the copy throws, the form is disposed and False is returned.
    ''' </summary>
    Private Function setta_oggetto() As Boolean
        Dim ret As Boolean = False

        Try

            Me.info.denominazione = Me.txtdenominazione.Text
            Me.info.predefinito = Me.chkpred.Checked
            Me.info.id_sian = Me.txtidsian.Text
            ret = True

        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly + vbCritical, "DrateZo")
            Me.Dispose()
        End Try
        Return ret
    End Function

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

    Private Sub distruggi_oggetto_info()
        If Not IsNothing(Me.info) Then
            Me.info = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Going back throws away the record being edited and shows the grid. The grid was not changed
    ''' while the details panel was open.
    ''' </summary>
    Private Sub tlsindietro_Click(sender As System.Object, e As System.EventArgs) Handles tlsindietro.Click
        Me.distruggi_oggetto_info()
        Me.visualizza_form_griglia()
        Me.nascondi_form_dettagli()
    End Sub

    Private Sub tlsinserisci_Click(sender As System.Object, e As System.EventArgs) Handles tlsinserisci.Click
        Me.inserisci()
    End Sub

    Private Sub tlsmodifica_Click(sender As System.Object, e As System.EventArgs) Handles tlsmodifica.Click
        Me.aggiorna()
    End Sub

    Private Sub tlsnuovo_Click(sender As System.Object, e As System.EventArgs) Handles tlsnuovo.Click
        Me.aggiungi()
    End Sub

    Private Sub tlsdettagli_Click(sender As System.Object, e As System.EventArgs) Handles tlsdettagli.Click
        Me.dettagli()
    End Sub

    Private Sub tlselimina_Click(sender As System.Object, e As System.EventArgs) Handles tlselimina.Click
        Me.elimina()
    End Sub

    Private Sub tlsricarica_Click(sender As System.Object, e As System.EventArgs) Handles tlsricarica.Click
        Me.carica()
    End Sub

    ''' <summary>
    ''' Runs however the form is closed, including after the Close calls queued with BeginInvoke.
    ''' </summary>
    Private Sub view_magazzini_FormClosed(sender As System.Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.distruggi_oggetto_info()
        Me.mng.chiudi_connessione()
        Me.mng = Nothing
    End Sub

    ''' <summary>
    ''' The panels are set before carica, so the grid is the visible panel while it loads.
    ''' </summary>
    Private Sub view_magazzini_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.imposta_form()
        Me.visualizza_form_griglia()
        Me.nascondi_form_dettagli()
        Me.carica()
    End Sub

    Private Sub dtgrid_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub

    ''' <summary>
    ''' Acts only when there is at least one row and the picker mode is on. Setting DialogResult
    ''' ends a modal ShowDialog.
    ''' </summary>
    Private Sub dtgrid_CellDoubleClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
        If dtgrid.RowCount > 0 Then

            If Me.attivadoppoclick = True Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If

        End If
    End Sub

    Private Sub dtgrid_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dtgrid.KeyDown
        If dtgrid.RowCount > 0 Then

            If Me.attivadoppoclick = True Then
                If e.KeyCode = Keys.Enter Then
                    ' Marking the key as handled stops the grid from moving to the next row on
                    ' Enter, so the current row stays the selected one when the dialog ends.
                    e.Handled = True
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                End If
            End If
        End If
    End Sub

    Private Sub tlspulisci_Click(sender As Object, e As System.EventArgs) Handles tlspulisci.Click
        ' This empties only the displayed grid and leaves the database untouched. tlsricarica
        ' fills it again through carica.
        Me.dtgrid.Rows.Clear()
    End Sub
End Class
