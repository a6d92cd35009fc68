' Maintains a list of unit-of-measure records in a form that switches between a grid panel and a
' detail panel. On load it lays out the form, shows the grid and fills it through the manager
' field. Toolbar clicks then route to add, insert, update, view, delete, reload and clear actions.
' The info field holds the record being edited and is shared by those actions: dettagli loads it
' from the selected row, setta_oggetto copies the detail fields into it, and the save methods
' write it and then set it back to Nothing. Each database action opens the connection itself, and
' most failures show a message and dispose the form.
Imports ixtelio
Public Class view_um

#Region "Proprieta"
    ''' <summary>
    ''' Record currently shown in the detail panel; it is Nothing between operations, which is what
    ''' tells inserisci to build a new model.
    ''' </summary>
    Dim info As model_um
    ''' <summary>
    ''' Created with the form and set to Nothing in FormClosed, so no action may run after the form
    ''' has closed.
    ''' </summary>
    Dim mng As New manager_bancadati

    ''' <summary>
    ''' Set from outside the form; while False, double click and Enter on the grid do nothing.
    ''' </summary>
    Public attivadoppoclick As Boolean

#End Region

#Region "Metodi"

    Private Sub imposta_form()
        Try

            ' Fixed size is set before docking, so both panels fill the same client area; only one
            ' of them is made visible at a time.
            Me.Width = 451
            Me.Height = 451

            TableLayoutPanel1.Dock = DockStyle.Fill
            Panel1.Dock = DockStyle.Fill

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            ' Any layout failure disposes the form immediately instead of leaving a half-built
            ' window.
            Me.Dispose()
        End Try

    End Sub

    Private Sub carica()
        Try

            Me.Cursor = Cursors.WaitCursor

            ' Clearing first makes a reload replace the rows instead of appending duplicates.
            dtgrid.Rows.Clear()

            If (mng.apri_connessione) Then

                ' This local list shadows the info field, so reloading the grid leaves the record
                ' under edit untouched.
                Dim info As New List(Of model_um)

                info = mng.elenco_record_tabella_um()

                ' The connection is closed as soon as the list is read, before the grid is filled.
                mng.chiudi_connessione()

                If Not IsNothing(info) Then
                    For i As Integer = 0 To info.Count - 1

                        ' Column order is 0 id, 1 description, 2 default flag; dettagli, elimina
                        ' and aggiorna_griglia read the grid by these indexes.
                        dtgrid.Rows.Add(info(i).id_um, info(i).descrizione_um, info(i).predefinito)

                    Next
                    info = Nothing
                Else
                    ' BeginInvoke queues Close on the message loop, so the form closes after the
                    ' current handler (for example Load) has returned.
                    Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                End If
            Else
                msg_Errore_connesione_database()
                Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            End If

            dtgrid.Focus()

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
        End Try
    End Sub

    ''' <summary>
    ''' Prepares the detail panel for a new record: clearing info makes inserisci create a fresh
    ''' model, and only the Insert button is shown.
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
    ''' Returns True to block saving a default record. Code 1 blocks and shows a message, 3 blocks
    ''' silently, 2 allows. Any other code returns False; an exception returns True.
    ''' </summary>
    Private Function recordpredefinito_giainserito() As Boolean
        recordpredefinito_giainserito = False
        Try
            ' The check needs info to be set and to carry its id, so callers run it only after the
            ' id is known.
            Select Case mng.record_predefinito("unita_misura", "id_um", info.id_um, "pred")
                Case view_record_predefinito.predefinito_giainserito
                    msg_Errore_campo_predefinito()
                    recordpredefinito_giainserito = True
                    Exit Function
                Case view_record_predefinito.nessun_record
                    recordpredefinito_giainserito = False
                    Exit Function
                Case view_record_predefinito.errore
                    recordpredefinito_giainserito = True
                    Exit Function
            End Select
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            recordpredefinito_giainserito = True
            Me.Dispose()
        End Try

    End Function

    Private Sub inserisci()
        Try

            ' After aggiungi info is Nothing, so a new empty model is created here before the
            ' fields are copied into it.
            If IsNothing(info) Then
                info = New model_um
            End If

            ' setta_oggetto returns False only when copying the fields threw, in which case the
            ' form has already been disposed.
            If setta_oggetto() Then
                If (mng.apri_connessione) Then

                    ' The transaction starts before the counter is read; it is committed only in
                    ' the success branch below.
                    mng.inizia_transazione()

                    ' The new id comes from the counter for this table and must then be confirmed;
                    ' if confirmation fails the form is closed without inserting.
                    info.id_um = mng.recupera_ultimo_contatore_record(ContatoreTabella.Unita_di_misura)

                    If Not mng.conferma_ultimo_contatore_record(ContatoreTabella.Unita_di_misura, info.id_um) Then
                        mng.chiudi_connessione()
                        distruggi_oggetto_info()
                        ProceduraKO()
                        Me.Dispose()
                        Exit Sub
                    End If


                    ' The default check runs only when the flag is ticked, and after the id is
                    ' assigned, so the current id is passed to the lookup.
                    If info.predefinito Then
                        'Controllo che non ci sia già un record predefinito
                        If recordpredefinito_giainserito() Then
                            mng.chiudi_connessione()
                            distruggi_oggetto_info()
                            Exit Sub
                        End If
                    End If

                    If mng.inserimento_record_tabella_um(info) Then
                        ProceduraOk()
                        ' The grid row is built from info, so it has to be added before
                        ' distruggi_oggetto_info clears it; the fields are emptied so another
                        ' record can be entered at once.
                        inserisci_griglia()
                        azzera_campi()
                        distruggi_oggetto_info()
                        ' The commit happens after the grid update and before the connection is
                        ' closed.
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
    ''' Relies on info loaded by dettagli; its id is reused as is, and only description and default
    ''' flag are taken from the controls.
    ''' </summary>
    Private Sub aggiorna()
        Try

            If setta_oggetto() Then
                If (mng.apri_connessione) Then

                    If info.predefinito Then
                        'Controllo che non ci sia già un record predefinito
                        If recordpredefinito_giainserito() Then
                            mng.chiudi_connessione()
                            Exit Sub
                        End If
                    End If

                    If mng.aggiornamento_record_tabella_um(info) Then
                        ProceduraOk()
                        nascondi_form_dettagli()
                        visualizza_form_griglia()
                        ' The edited row is updated in place from the controls instead of
                        ' reloading the whole list.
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
            ' Writes to the row under the current cell, so the selection must still be on the
            ' record opened by dettagli.
            dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value = txtdenominazione.Text
            dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value = chkpred.Checked

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    Private Sub inserisci_griglia()
        Try

            dtgrid.Rows.Add(info.id_um, info.descrizione_um, info.predefinito)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    Private Sub dettagli()
        Try

            ' An empty grid makes this a no-op, because there is no current row to read.
            If dtgrid.RowCount > 0 Then
                If (mng.apri_connessione) Then
                    info = New model_um

                    ' Only the id is taken from column 0; the rest of the record is read from the
                    ' database.
                    info.id_um = CInt(dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value)


                    ' The manager returns the filled model or Nothing; Nothing disposes the form.
                    info = mng.dettagli_record_tabella_um(info)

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

    Private Sub elimina()
        Try
            Dim s As DialogResult

            If dtgrid.RowCount > 0 Then

                ' Answering No leaves before any model is built or connection opened.
                s = MessageBox.Show("Sei sicuro di voler eliminare la voce selezionata?", "DrateZo", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                If s = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If

                info = New model_um

                info.id_um = CInt(dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value)

                If (mng.apri_connessione) Then

                    If mng.elimina_record_tabella_um(info) Then
                        ProceduraOk()
                        ' The row is removed only after the database delete succeeds; on failure
                        ' the grid is unchanged and the form stays open.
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
    ''' Resets the detail controls to a blank record: empty description and default flag off.
    ''' </summary>
    Private Sub azzera_campi()
        Try

            txtdenominazione.Text = ""
            chkpred.Checked = False

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Copies info into the controls; info must already be loaded, as dettagli does before calling
    ''' this.
    ''' </summary>
    Private Sub setta_campi()
        Try

            txtdenominazione.Text = info.descrizione_um
            chkpred.Checked = info.predefinito

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Copies the controls into info; info must not be Nothing when this runs.
    ''' </summary>
    Private Function setta_oggetto() As Boolean
        setta_oggetto = False
        Try

            info.descrizione_um = txtdenominazione.Text

            info.predefinito = chkpred.Checked

            setta_oggetto = True

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Together with nascondi_form_dettagli this shows the list view; callers always pair one panel
    ''' shown with the other hidden.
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
    ''' Only drops the reference; nothing is written or reset in the controls.
    ''' </summary>
    Private Sub distruggi_oggetto_info()
        If Not IsNothing(info) Then
            info = Nothing
        End If
    End Sub

#End Region

#Region "Switch"

    ''' <summary>
    ''' Back discards the record under edit without saving and returns to the grid.
    ''' </summary>
    Private Sub tlsindietro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsindietro.Click
        distruggi_oggetto_info()
        visualizza_form_griglia()
        nascondi_form_dettagli()
    End Sub

    ''' <summary>
    ''' Insert is visible only in the mode set by aggiungi, Modify only in the mode set by dettagli.
    ''' </summary>
    Private Sub tlsinserisci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsinserisci.Click
        inserisci()
    End Sub

    Private Sub tlsmodifica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsmodifica.Click
        aggiorna()
    End Sub

    Private Sub tlsnuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsnuovo.Click
        aggiungi()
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

#End Region

#Region "Main"

    ''' <summary>
    ''' Closes the connection on exit in case an action left it open, then releases the manager.
    ''' </summary>
    Private Sub view_um_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        distruggi_oggetto_info()
        mng.chiudi_connessione()
        mng = Nothing
    End Sub

    ''' <summary>
    ''' The grid is filled only after layout, so the grid panel is already sized and visible when
    ''' rows arrive.
    ''' </summary>
    Private Sub view_um_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        imposta_form()
        visualizza_form_griglia()
        nascondi_form_dettagli()
        carica()
    End Sub

    Private Sub dtgrid_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub

    ''' <summary>
    ''' Setting DialogResult on a form shown modally closes it with OK, letting the opener read the
    ''' current row.
    ''' </summary>
    Private Sub dtgrid_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
        If dtgrid.RowCount > 0 Then
            If attivadoppoclick Then
                Me.DialogResult = DialogResult.OK
            End If
        End If
    End Sub

    Private Sub dtgrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtgrid.KeyDown
        If dtgrid.RowCount > 0 Then
            If attivadoppoclick Then
                If e.KeyCode = Keys.Enter Then
                    ' Marking the key handled keeps the grid from moving to the next row, so the
                    ' selected row stays current.
                    e.Handled = True
                    Me.DialogResult = DialogResult.OK
                End If
            End If
        End If
    End Sub

#End Region

    Private Sub tlspulisci_Click(sender As System.Object, e As System.EventArgs) Handles tlspulisci.Click
        ' Clears only the displayed rows; the database is untouched and the reload button fills
        ' the grid again.
        dtgrid.Rows.Clear()
    End Sub

End Class
