' Shows agent records in a grid and lets the user add, edit and delete them, switching between a
' grid panel (Panel1) and a details panel (TableLayoutPanel1) that fill the same area. Load sizes
' the form, shows the grid and fills it through carica. The shared field info holds the record
' being worked on: aggiungi clears it for a new entry, dettagli loads it from the selected row,
' setta_oggetto copies the controls into it, and inserisci or aggiorna save it through mng before
' the grid row is added or patched in place. Each database step opens the connection on mng and
' closes it again, and many failure paths dispose the form.
Imports ixtelio
Imports ixtelio.TCModulo

Public Class view_agenti

    ''' <summary>
    ''' Set by the caller; when True, a double-click or Enter on a non-empty grid sets DialogResult
    ''' to OK, which closes a modally shown form with the chosen row left as the grid's current row.
    ''' </summary>
    Public attivadoppoclick As Boolean
    ''' <summary>
    ''' Record being viewed or edited; distruggi_oggetto_info clears it each time the view goes back
    ''' to the grid or a new entry starts.
    ''' </summary>
    Private info As model_agenti
    ''' <summary>
    ''' Shared for the form's whole life; operations open and close its connection themselves, and
    ''' FormClosed closes it once more and drops the reference.
    ''' </summary>
    Private mng As New manager_bancadati

#Region "Eventi"

    Private Sub view_agenti_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        distruggi_oggetto_info()
        mng.chiudi_connessione()
        mng = Nothing
    End Sub

    ''' <summary>
    ''' imposta_form docks both panels to Fill, so exactly one must be visible; the grid is shown
    ''' and the details hidden before carica fills it.
    ''' </summary>
    Private Sub view_agenti_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        imposta_form()
        visualizza_form_griglia()
        nascondi_form_dettagli()
        carica()
    End Sub

    Private Sub tlsinserisci_Click(sender As System.Object, e As System.EventArgs) Handles tlsinserisci.Click
        inserisci()
    End Sub

    Private Sub tlsmodifica_Click(sender As System.Object, e As System.EventArgs) Handles tlsmodifica.Click
        aggiorna()
    End Sub

    Private Sub tlsdettagli_Click(sender As System.Object, e As System.EventArgs) Handles tlsdettagli.Click
        dettagli()
    End Sub

    Private Sub tlsnuovo_Click(sender As System.Object, e As System.EventArgs) Handles tlsnuovo.Click
        aggiungi()
    End Sub

    Private Sub tlselimina_Click(sender As System.Object, e As System.EventArgs) Handles tlselimina.Click
        elimina()
    End Sub

    Private Sub tlsricarica_Click(sender As System.Object, e As System.EventArgs) Handles tlsricarica.Click
        carica()
    End Sub

    ''' <summary>
    ''' Leaves the details panel without saving; the text boxes keep their content until the next
    ''' aggiungi or dettagli overwrites it.
    ''' </summary>
    Private Sub tlsindietro_Click(sender As System.Object, e As System.EventArgs) Handles tlsindietro.Click
        distruggi_oggetto_info()
        visualizza_form_griglia()
        nascondi_form_dettagli()
    End Sub

    Private Sub dtgrid_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
        ' The RowCount check keeps an empty grid from returning OK with nothing selected.
        If dtgrid.RowCount > 0 Then
            If attivadoppoclick Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub

    Private Sub dtgrid_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dtgrid.KeyDown
        If dtgrid.RowCount > 0 Then
            If attivadoppoclick Then
                If e.KeyCode = Keys.Enter Then
                    ' Marking the key handled stops the grid's default Enter action of moving to
                    ' the next row, so the row returned is the one the user was on.
                    e.Handled = True
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                End If
            End If
        End If
    End Sub

    Private Sub dtgrid_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub

    Private Sub tlspulisci_Click(sender As System.Object, e As System.EventArgs) Handles tlspulisci.Click
        ' Empties only the displayed rows; the stored records stay, and tlsricarica brings them
        ' back.
        dtgrid.Rows.Clear()
    End Sub


#End Region

#Region "Sub"

    Private Sub imposta_form()
        Try
            Me.Width = 340
            Me.Height = 419

            ' Both panels fill the same space, so visibility alone decides which one the user
            ' sees.
            TableLayoutPanel1.Dock = DockStyle.Fill
            Panel1.Dock = DockStyle.Fill
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
            Me.Dispose()
        End Try

    End Sub


    ''' <summary>
    ''' Rebuilds the grid from scratch with columns in the order key, code, name, default flag;
    ''' other methods read column 0 as the key and write columns 1 to 3. A Nothing list or a failed
    ''' connection closes the form.
    ''' </summary>
    Private Sub carica()
        Try
            Me.Cursor = Cursors.WaitCursor
            Me.dtgrid.Rows.Clear()
            If mng.apri_connessione Then
                Dim lista As New List(Of model_agenti)
                lista = mng.elenco_record_tabella_agenti
                ' The connection is closed before the rows are added, so it is held only while the
                ' list is fetched.
                mng.chiudi_connessione()

                If Not IsNothing(lista) Then
                    For i As Integer = 0 To lista.Count - 1
                        Me.dtgrid.Rows.Add(lista(i).id_gente, lista(i).codice_agente, lista(i).denominazione_agente, lista(i).predefinito)
                    Next
                    lista = Nothing
                Else
                    ' BeginInvoke queues Close on the message loop so it runs after the current
                    ' handler, including Load, has finished.
                    Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                End If
            Else
                function_dll.msg_Errore_connesione_database()
                Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            End If
            Me.dtgrid.Focus()
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
        End Try
    End Sub

    ''' <summary>
    ''' Prepares the details panel for a new record: info is cleared so inserisci creates a fresh
    ''' one, and only the insert button is shown so the save goes through inserisci.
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
    ''' Expects the caller to have opened the connection and filled info.id_gente; returning True
    ''' means the save must be refused.
    ''' </summary>
    Private Function recordpredefinito_giainserito() As Boolean
        Dim prede As Boolean = False
        Try

            ' Passes table, key column, the current agent id and the flag column. Both
            ' predefinito_giainserito and errore return True, so the save is refused in either
            ' case, but only the first shows a message. If an exception is caught, the function
            ' returns True and the save is refused.
            Select Case mng.record_predefinito("agenti", "id_agente", info.id_gente, "predagente")
                Case view_record_predefinito.predefinito_giainserito
                    function_dll.msg_Errore_campo_predefinito()
                    prede = True
                    Return prede
                Case view_record_predefinito.nessun_record
                    Return False
                Case view_record_predefinito.errore
                    Return True
            End Select

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
            Me.Dispose()
            Return True
        End Try

    End Function

    ''' <summary>
    ''' Inside one transaction: take a new key from the A_agenti counter, confirm it, check the
    ''' default flag, insert, then commit. If the counter gives 12, info.id_gente becomes 12 and
    ''' that value is saved and shown in column 0 of the new grid row.
    ''' </summary>
    Private Sub inserisci()
        Try
            If IsNothing(info) Then
                info = New model_agenti
            End If

            If setta_oggetto() Then
                If mng.apri_connessione Then
                    mng.inizia_transazione()

                    ' The key is set before the default check, which passes info.id_gente to
                    ' record_predefinito.
                    info.id_gente = mng.recupera_ultimo_contatore_record(ContatoreTabella.A_agenti)
                    If mng.conferma_ultimo_contatore_record(ContatoreTabella.A_agenti, info.id_gente) = False Then
                        mng.chiudi_connessione()
                        distruggi_oggetto_info()
                        ProceduraKO()
                        Me.Dispose()
                        Exit Sub
                    End If
                    ' Records with the box unticked skip the check and are never refused for it.
                    If info.predefinito Then
                        If recordpredefinito_giainserito() Then
                            mng.chiudi_connessione()
                            distruggi_oggetto_info()
                            ' On refusal nothing is committed; the fields are kept so the user can
                            ' untick and press insert again, which builds a new info.
                            Exit Sub
                        End If
                    End If


                    If mng.inserimento_record_tabella_agenti(info) Then
                        ProceduraOk()
                        ' inserisci_griglia reads info, so it must run before
                        ' distruggi_oggetto_info clears it.
                        inserisci_griglia()
                        ' The details panel stays open with blank fields, ready for another entry.
                        azzera_campi()
                        distruggi_oggetto_info()

                        ' The commit comes only after the insert succeeded.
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
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
            If Not IsNothing(mng) Then
                mng.chiudi_connessione()
            End If
            Me.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Relies on info loaded by dettagli, which carries the key; setta_oggetto overwrites only
    ''' code, name and flag. No transaction is opened here, unlike inserisci.
    ''' </summary>
    Private Sub aggiorna()
        Try

            If setta_oggetto() Then
                If mng.apri_connessione Then

                    If info.predefinito Then
                        If recordpredefinito_giainserito() Then
                            mng.chiudi_connessione()
                            ' On refusal info is kept, so the user can change the fields and save
                            ' again.
                            Exit Sub
                        End If
                    End If


                    If mng.aggiornamento_record_tabella_agenti(info) Then
                        ProceduraOk()
                        nascondi_form_dettagli()
                        visualizza_form_griglia()
                        ' Patches the grid's current row, still the one picked in dettagli because
                        ' the grid stayed hidden during editing.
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

    ''' <summary>
    ''' Copies columns 1 to 3 from the controls rather than from info, leaving the key in column 0
    ''' as it was.
    ''' </summary>
    Private Sub aggiorna_griglia()
        Try
            dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value = txtcodice.Text
            dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value = txtdenominazione.Text
            dtgrid.Item(3, dtgrid.CurrentCell.RowIndex).Value = chkpred.Checked

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Values follow the same column order carica uses, so the new row matches the loaded ones.
    ''' </summary>
    Private Sub inserisci_griglia()
        Try
            dtgrid.Rows.Add(info.id_gente, info.codice_agente, info.denominazione_agente, info.predefinito)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Reads the key from column 0 of the current row and asks mng for the full record, which
    ''' replaces info; a Nothing result disposes the form.
    ''' </summary>
    Private Sub dettagli()
        Try
            If dtgrid.RowCount > 0 Then
                If mng.apri_connessione Then
                    info = New model_agenti
                    info.id_gente = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value
                    info = mng.dettagli_record_tabella_agenti(info)
                    If Not IsNothing(info) Then
                        visualizza_form_dettagli()
                        nascondi_form_griglia()
                        ' Only the modify button is shown, so the save goes through aggiorna with
                        ' the loaded key.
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
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Asks for confirmation, deletes by the key in column 0 and removes that row on success; a
    ''' failed delete reports through ProceduraKO but keeps the form open.
    ''' </summary>
    Private Sub elimina()
        Try
            Dim Res As New DialogResult
            If dtgrid.RowCount > 0 Then
                Res = MessageBox.Show("Sei sicuro di voler eliminare la voce selezionata?", "DrateZo", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                If Res = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If

                ' Only the key is filled; the delete needs nothing else from info.
                info = New model_agenti
                info.id_gente = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value

                If mng.apri_connessione Then
                    If mng.elimina_record_tabella_agenti(info) Then
                        ProceduraOk()
                        ' CurrentRow is still the row whose key was read, since nothing in between
                        ' changes the selection.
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

    ''' <summary>
    ''' Blank code and name and an unticked default flag are the starting state for a new entry.
    ''' </summary>
    Private Sub azzera_campi()
        Try

            txtcodice.Text = ""
            txtdenominazione.Text = ""
            chkpred.Checked = False

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    Private Sub setta_campi()
        Try

            txtdenominazione.Text = info.denominazione_agente
            txtcodice.Text = info.codice_agente
            chkpred.Checked = info.predefinito

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
            Me.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Needs info to be non-Nothing; copies the controls without validation, so empty text is
    ''' accepted. Returns True only when all three assignments complete; an exception gives False
    ''' and disposes the form.
    ''' </summary>
    Private Function setta_oggetto() As Boolean
        Dim ret As Boolean = False
        Try
            info.codice_agente = txtcodice.Text
            info.denominazione_agente = txtdenominazione.Text
            info.predefinito = chkpred.Checked

            ret = True

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
            Me.Dispose()
        End Try
        Return ret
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
    ''' Only drops this form's reference; callers that need info afterwards must create or load it
    ''' again.
    ''' </summary>
    Private Sub distruggi_oggetto_info()
        If Not IsNothing(info) Then
            info = Nothing
        End If
    End Sub


#End Region

End Class
