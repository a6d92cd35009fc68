''' <summary>
''' Lists model_tipopedane records in the grid dtgrid and lets the user add, edit and delete them
''' through a details panel, with every database step going through the shared manager_bancadati
''' instance mng, whose connection is opened and closed around each operation. The form switches
''' between two overlapping views, Panel1 with the grid and TableLayoutPanel1 with the edit fields,
''' and shows either tlsinserisci or tlsmodifica so that the same panel either inserts or updates.
''' The field info carries the record being edited from aggiungi or dettagli to inserisci or
''' aggiorna and is cleared after each operation. When attivadoppoclick is set, a double click or
''' Enter on the grid sets DialogResult to OK. Most failures show a message box and dispose the
''' form.
''' </summary>
Public Class view_pedane

    'dichiarazione variabili 
    Private info As model_tipopedane
    ''' <summary>
    ''' One manager is shared by all operations; each operation opens the connection and closes it
    ''' on its exit paths, and FormClosed closes it again and drops the reference.
    ''' </summary>
    Private mng As New manager_bancadati
    ''' <summary>
    ''' Public so the code that opens the form can set it before showing it; while False, double
    ''' click and Enter on the grid do nothing.
    ''' </summary>
    Public attivadoppoclick As Boolean

    ''' <summary>
    ''' Both panels are docked to fill the same area, so only their visibility decides which one the
    ''' user sees.
    ''' </summary>
    Private Sub imposta_form()
        Try
            Me.Width = 451
            Me.Height = 451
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
            ' Clearing first lets the reload button call carica again without duplicating rows.
            dtgrid.Rows.Clear()

            If mng.apri_connessione = True Then
                Dim lista As List(Of model_tipopedane)
                lista = New List(Of model_tipopedane)
                lista = mng.elenco_record_tabella_tipopedane()
                ' The connection is closed as soon as the list is read, before the grid is filled.
                mng.chiudi_connessione()
                If IsNothing(lista) = False Then
                    For i As Integer = 0 To lista.Count - 1
                        ' Column order 0 = id, 1 = descrizione, 2 = predefinito is relied on by
                        ' dettagli, elimina and aggiorna_griglia.
                        dtgrid.Rows.Add(lista.Item(i).id, lista.Item(i).descrizione, lista.Item(i).predefinito)
                    Next
                    lista = Nothing
                Else
                    ' BeginInvoke defers Close until the current handler, usually Load, has
                    ' returned, instead of closing the form while it is still loading.
                    Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                End If
            Else
                function_dll.msg_Errore_connesione_database()
                Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            End If
            dtgrid.Focus()

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Puts the details panel in insert mode: info is dropped so inserisci builds a fresh object,
    ''' only the insert button is shown and the fields are blanked.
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
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when the save must be blocked, either because another default record already
    ''' exists (a message is shown) or because the check itself reported an error; it returns False
    ''' only for nessun_record, or if the result matches no case.
    ''' </summary>
    Private Function recordpredefinito_giainserito() As Boolean
        Dim ok As Boolean = False
        Try
            Select Case mng.record_predefinito("pedane", "id_pedane", info.id, "pred_pedane")
                Case view_record_predefinito.predefinito_giainserito
                    function_dll.msg_Errore_campo_predefinito()
                    ok = True
                    Return ok
                Case view_record_predefinito.nessun_record
                    ok = False
                    Return ok
                Case view_record_predefinito.errore
                    ok = True
                    Return ok
            End Select
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
            ok = True
            Me.Dispose()
        End Try
        Return ok
    End Function

    ''' <summary>
    ''' Required order: build info if needed, copy fields, open the connection, start the
    ''' transaction, reserve id from counter 58, check the default flag, insert, then commit.
    ''' </summary>
    Private Sub inserisci()
        Try
            If IsNothing(info) = True Then
                info = New model_tipopedane
            End If
            If setta_oggetto() = True Then
                If mng.apri_connessione = True Then
                    mng.inizia_transazione()
                    ' The new id comes from counter 58 inside the transaction, before the record
                    ' itself is written.
                    info.id = mng.recupera_ultimo_contatore_record(58)
                    ' If the counter cannot be confirmed, the connection is closed without commit
                    ' and the form is disposed.
                    If mng.conferma_ultimo_contatore_record(58, info.id) = False Then
                        mng.chiudi_connessione()
                        distruggi_oggetto_info()
                        ProceduraKO()
                        Me.Dispose()
                        Exit Sub
                    End If
                    If info.predefinito = True Then
                        ' On this exit the typed values stay in the fields while info is cleared,
                        ' so pressing insert again rebuilds info at the top of the method.
                        If recordpredefinito_giainserito() = True Then
                            mng.chiudi_connessione()
                            distruggi_oggetto_info()
                            Exit Sub
                        End If
                    End If
                    If mng.inserimento_record_tabella_tipopedane(info) = True Then

                        ProceduraOk()
                        ' The grid row is built from info, so it must be added before
                        ' distruggi_oggetto_info clears it; the form stays in insert mode with
                        ' blank fields for the next record.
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
                    function_dll.msg_Errore_connesione_database()
                    Me.Dispose()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            mng.chiudi_connessione()
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Depends on info having been loaded by dettagli; there is no transaction here, and if info is
    ''' Nothing, setta_oggetto fails and disposes the form.
    ''' </summary>
    Private Sub aggiorna()
        Try

            If setta_oggetto() = True Then
                If mng.apri_connessione() = True Then
                    If info.predefinito = True Then
                        If recordpredefinito_giainserito() = True Then
                            mng.chiudi_connessione()
                            Exit Sub
                        End If
                    End If
                    If mng.aggiornamento_record_tabella_tipopedane(info) = True Then
                        ProceduraOk()
                        nascondi_form_dettagli()
                        visualizza_form_griglia()
                        ' Writes the text box values into the current grid row, so the selected
                        ' row must still be the one opened in dettagli.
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
                    function_dll.msg_Errore_connesione_database()
                    Me.Dispose()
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
            ' Columns 1 and 2 hold descrizione and predefinito, matching the order used in carica.
            dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value = txtdenominazione.Text
            dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value = chkpred.Checked
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    Private Sub inserisci_griglia()
        Try
            dtgrid.Rows.Add(info.id, info.descrizione, info.predefinito)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Reads the id from column 0 of the current row, asks the manager for the full record and
    ''' opens the details panel in update mode; an empty grid does nothing.
    ''' </summary>
    Private Sub dettagli()
        Try

            If dtgrid.RowCount > 0 Then
                If mng.apri_connessione() = True Then
                    info = New model_tipopedane
                    info.id = CType(dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value, Integer)
                    ' info is replaced by the returned object; Nothing disposes the form without a
                    ' message.
                    info = mng.dettagli_record_tabella_tipopedane(info)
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
                    function_dll.msg_Errore_connesione_database()
                    Me.Dispose()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            mng.chiudi_connessione()
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    Private Sub elimina()
        Try
            If dtgrid.RowCount > 0 Then
                Dim rs As DialogResult
                ' Answering No leaves everything unchanged; only the id is needed to delete.
                rs = MessageBox.Show("Sei sicuro di voler eliminare la voce selezionata?", "DrateZo", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                If rs = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
                info = New model_tipopedane
                info.id = CType(dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value, Integer)

                If mng.apri_connessione = True Then
                    If mng.elimina_record_tabella_tipopedane(info) = True Then
                        ProceduraOk()
                        ' The row is removed only after the database delete succeeds; on failure
                        ' the form stays open, unlike most other failures here.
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
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    Private Sub azzera_campi()
        Try
            txtdenominazione.Text = ""
            chkpred.Checked = False

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    Private Sub setta_campi()
        Try
            txtdenominazione.Text = info.descrizione
            chkpred.Checked = info.predefinito
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Copies the two edit fields into info; it returns False only when the copy throws, for
    ''' example when info is Nothing, and in that case the form has already been disposed.
    ''' </summary>
    Private Function setta_oggetto() As Boolean
        Dim ok As Boolean = False
        Try
            info.descrizione = txtdenominazione.Text
            info.predefinito = chkpred.Checked
            ok = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
            Me.Dispose()
        End Try
        Return ok
    End Function

    '****form utility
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

    '****visibilità bottoni 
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
    ''' Dropping info marks that no record is being edited; aggiungi and inserisci depend on this to
    ''' start from a fresh object.
    ''' </summary>
    Private Sub distruggi_oggetto_info()
        If IsNothing(info) = False Then
            info = Nothing
        End If
    End Sub

    '****CLICK bottoni tool strip
    Private Sub tlsindietro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsindietro.Click
        ' Back discards the record being edited without saving and returns to the grid.
        distruggi_oggetto_info()
        visualizza_form_griglia()
        nascondi_form_dettagli()
    End Sub

    Private Sub tlsinserisci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsinserisci.Click
        inserisci()
    End Sub

    Private Sub tlsmodifica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsmodifica.Click
        aggiorna()
    End Sub

    Private Sub tlsnuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsnuovo.Click
        ' New only opens the blank panel; the record is saved by the insert button.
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

    '****CLICK form
    Private Sub view_pedane_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' After mng is set to Nothing, no database operation can run on this form again.
        distruggi_oggetto_info()
        mng.chiudi_connessione()
        mng = Nothing
    End Sub

    Private Sub view_pedane_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Layout must be set before carica fills the grid, and the grid view starts visible with
        ' the details panel hidden.
        imposta_form()
        visualizza_form_griglia()
        nascondi_form_dettagli()
        carica()

    End Sub

    Private Sub dtgrid_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub

    Private Sub dtgrid_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
        If dtgrid.RowCount > 0 Then
            If attivadoppoclick = True Then
                ' When the form was shown with ShowDialog, setting DialogResult closes it, so the
                ' opener can use it to pick the current row.
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If

    End Sub

    Private Sub dtgrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtgrid.KeyDown
        If dtgrid.RowCount > 0 Then
            If attivadoppoclick = True Then
                ' Enter on the grid gives the same result as a double click.
                If e.KeyCode = Keys.Return Then
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                End If
            End If
        End If
    End Sub

    Private Sub tlspulisci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlspulisci.Click
        ' Empties only the grid display; the database is untouched and the reload button refills
        ' it.
        dtgrid.Rows.Clear()
    End Sub

End Class
