''' <summary>
''' A WinForms window for viewing and editing the "porto" records, with two panels filling the same
''' area. Panel1 holds the grid dtgrid and TableLayoutPanel1 holds the detail fields, and only one
''' of them is shown at a time. Every database operation opens the connection through mng and closes
''' it again before returning, while info carries the record being edited between the detail view
''' and the save. New, Details, Insert, Modify and Back move the user between the two panels. Most
''' failures show the exception message and dispose the window.
''' </summary>
Public Class view_porto

    ''' <summary>
    ''' Holds the record currently shown in the detail panel. It is set to Nothing whenever the user
    ''' goes back to the grid or a save finishes.
    ''' </summary>
    Private info As model_porto
    Private mng As manager_bancadati = New manager_bancadati
    ''' <summary>
    ''' When True, a double-click or Enter on a non-empty grid sets DialogResult to OK. That lets a
    ''' caller use the window as a picker and then read dtgrid's current row.
    ''' </summary>
    Public attivadoppoclick As Boolean


#Region "FUNZIONI PRIVATE"


    Private Sub imposta_form()

        Try

            ' Fixes the window at 451 by 451 pixels. Docking both panels to Fill lets them
            ' overlap, so the visibility toggles below decide which one appears.
            Me.Width = 451
            Me.Height = 451

            TableLayoutPanel1.Dock = DockStyle.Fill

            Panel1.Dock = DockStyle.Fill

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()

        End Try

    End Sub


    ''' <summary>
    ''' Reloads the whole grid from the database. Each row holds three columns: the id in column 0,
    ''' the description in column 1 and the default flag in column 2. The later methods read and
    ''' write the grid using these same indices.
    ''' </summary>
    Private Sub carica()

        Try

            Me.Cursor = Cursors.WaitCursor

            dtgrid.Rows.Clear()

            If mng.apri_connessione = True Then

                Dim elenco As List(Of model_porto) = New List(Of model_porto)()
                elenco = mng.elenco_record_tabella_porto()
                ' The connection is closed as soon as the list is fetched, so filling the grid
                ' does not hold it open.
                mng.chiudi_connessione()

                If Not IsNothing(elenco) Then

                    For i As Integer = 0 To elenco.Count() - 1 Step 1

                        dtgrid.Rows.Add(elenco(i).id_porto, elenco(i).descrizione_porto, elenco(i).predfinito)

                    Next

                    elenco = Nothing

                Else

                    ' The close is queued through BeginInvoke so it runs after the current handler
                    ' returns. This matters because carica also runs from the Load event.
                    Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))

                End If

            Else

                function_dll.msg_Errore_connesione_database()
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
    ''' Switches to the detail panel with empty fields and only the Insert button shown. It also
    ''' drops any earlier record, so inserisci starts from a fresh model_porto.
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


    Private Function recordpredefinito_giainserito() As Boolean

        ' Stays False for any return code other than 1, 2 or 3. Returns True when an exception
        ' disposes the form.
        recordpredefinito_giainserito = False

        Try

            ' A "default already present" result shows a message and returns True so the caller
            ' stops the save. The error result returns True without a message.
            Select Case mng.record_predefinito("porto", "id_porto", info.id_porto, "ppred")

                Case view_record_predefinito.predefinito_giainserito

                    function_dll.msg_Errore_campo_predefinito()
                    Return True

                Case view_record_predefinito.nessun_record

                    Return False

                Case view_record_predefinito.errore

                    Return True

            End Select

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
            Return True

        End Try


    End Function


    ''' <summary>
    ''' Inserts the new record inside a transaction. It takes the next id from counter 36 and
    ''' confirms that id, checks the default flag, and then writes the row. On success the detail
    ''' panel stays open with cleared fields so the user can enter another record. Every failure
    ''' path closes the connection and disposes the window.
    ''' </summary>
    Private Sub inserisci()

        Try

            If IsNothing(info) Then info = New model_porto

            If setta_oggetto() = True Then

                If mng.apri_connessione() = True Then

                    mng.inizia_transazione()

                    ' The id has to be assigned before the default check, because
                    ' recordpredefinito_giainserito passes info.id_porto to the manager.
                    info.id_porto = mng.recupera_ultimo_contatore_record(36)

                    If mng.conferma_ultimo_contatore_record(36, info.id_porto) = False Then

                        mng.chiudi_connessione()

                        distruggi_oggetto_info()

                        ProceduraKO()

                        Me.Dispose()
                        Exit Sub

                    End If

                    If info.predfinito = True Then

                        ' A second default is refused here. The connection is closed but the
                        ' window stays open, so the user can clear the checkbox and try again.
                        If recordpredefinito_giainserito() = True Then
                            mng.chiudi_connessione()
                            distruggi_oggetto_info()
                            Exit Sub
                        End If

                    End If

                    If mng.inserimento_record_tabella_porto(info) = True Then

                        ProceduraOk()

                        ' The grid row is added before info is released, because inserisci_griglia
                        ' reads its values from info.
                        inserisci_griglia()
                        azzera_campi()

                        distruggi_oggetto_info()

                        ' The transaction is committed only after the grid and fields have been
                        ' updated and info released.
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


    ''' <summary>
    ''' Saves the record loaded by dettagli. It relies on info still being set, so it is only
    ''' reachable through the Modify button, which dettagli makes visible. On success it goes back
    ''' to the grid and patches the current row in place instead of reloading everything.
    ''' </summary>
    Private Sub aggiorna()

        Try

            If setta_oggetto() = True Then

                If mng.apri_connessione() = True Then

                    If info.predfinito = True Then

                        If recordpredefinito_giainserito() = True Then
                            mng.chiudi_connessione()
                            Exit Sub
                        End If

                    End If

                    If mng.aggiornamento_record_tabella_porto(info) = True Then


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

            ' Writes into the current row. That row must still be the one opened in dettagli,
            ' since the id column is left as it is.
            dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value = txtdenominazione.Text
            dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value = chkpred.Checked

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()

        End Try

    End Sub


    Private Sub inserisci_griglia()

        Try

            dtgrid.Rows.Add(info.id_porto, info.descrizione_porto, info.predfinito)

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()

        End Try


    End Sub


    ''' <summary>
    ''' Opens the current grid row in the detail panel. It reads the id from column 0, replaces info
    ''' with the full record the manager returns, and shows only the Modify button. An empty grid
    ''' does nothing.
    ''' </summary>
    Private Sub dettagli()

        Try

            If dtgrid.RowCount > 0 Then

                If mng.apri_connessione() = True Then

                    info = New model_porto
                    info.id_porto = CInt(dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value)

                    ' A Nothing result means the record could not be read. In that case the window
                    ' is disposed instead of showing empty fields.
                    info = mng.dettagli_record_tabella_porto(info)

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


    ''' <summary>
    ''' Deletes the current row's record after a Yes/No confirmation. The grid row is removed only
    ''' when the manager reports success. Unlike insert and update, a failed delete leaves the
    ''' window open.
    ''' </summary>
    Private Sub elimina()

        Try

            If dtgrid.RowCount > 0 Then

                Dim result As DialogResult = MessageBox.Show("Sei sicuro di voler eliminare la voce selezionata?", "DrateZo", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                If result = Windows.Forms.DialogResult.No Then Exit Sub

                info = New model_porto
                info.id_porto = CInt(dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value)

                If mng.apri_connessione() = True Then

                    If mng.elimina_record_tabella_porto(info) = True Then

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


    ''' <summary>
    ''' Clears both detail fields so a new entry starts with no description and without the default
    ''' flag.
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
    ''' Copies info into the fields. setta_oggetto does the reverse, using the same pairing:
    ''' txtdenominazione with descrizione_porto and chkpred with predfinito.
    ''' </summary>
    Private Sub setta_campi()

        Try

            txtdenominazione.Text = info.descrizione_porto
            chkpred.Checked = info.predfinito

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()

        End Try

    End Sub


    ''' <summary>
    ''' Returns True once the field values are copied into info. It returns False only if an
    ''' exception occurred, and by then the window has already been disposed.
    ''' </summary>
    Private Function setta_oggetto() As Boolean

        setta_oggetto = False

        Try

            info.descrizione_porto = txtdenominazione.Text
            info.predfinito = chkpred.Checked

            Return True

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()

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
    ''' Releases only the reference held by this form. No call is made on the object itself.
    ''' </summary>
    Private Sub distruggi_oggetto_info()

        If Not IsNothing(info) Then info = Nothing

    End Sub


#End Region


#Region "ACTION HANDLER"


    ''' <summary>
    ''' Discards the record being edited and returns to the grid without saving. The grid is not
    ''' reloaded.
    ''' </summary>
    Private Sub tlsindietro_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tlsindietro.Click

        distruggi_oggetto_info()
        visualizza_form_griglia()
        nascondi_form_dettagli()

    End Sub


    Private Sub tlsinserisci_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tlsinserisci.Click

        inserisci()

    End Sub


    Private Sub tlsmodifica_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tlsmodifica.Click

        aggiorna()

    End Sub

    Private Sub tlsnuovo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tlsnuovo.Click

        aggiungi()

    End Sub


    Private Sub tlsdettagli_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tlsdettagli.Click

        dettagli()

    End Sub


    Private Sub tlselimina_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tlselimina.Click

        elimina()

    End Sub


    Private Sub tlsricarica_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tlsricarica.Click

        carica()

    End Sub


    ''' <summary>
    ''' On close, any record being edited is dropped and the manager's connection is closed before
    ''' the manager reference is released.
    ''' </summary>
    Private Sub view_porto_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed

        distruggi_oggetto_info()

        mng.chiudi_connessione()
        mng = Nothing

    End Sub


    ''' <summary>
    ''' The layout is set up and the grid panel is shown before loading, so the first view the user
    ''' sees is the filled grid.
    ''' </summary>
    Private Sub view_porto_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

        imposta_form()
        visualizza_form_griglia()
        nascondi_form_dettagli()

        carica()

    End Sub


    Private Sub dtgrid_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick

        If dtgrid.RowCount > 0 Then

            If attivadoppoclick = True Then

                ' For a form shown with ShowDialog, setting DialogResult closes it. The selected
                ' row is still available to the caller afterwards.
                Me.DialogResult = System.Windows.Forms.DialogResult.OK

            End If

        End If

    End Sub


    Private Sub dtgrid_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles dtgrid.KeyDown

        If dtgrid.RowCount > 0 Then

            If attivadoppoclick = True Then

                If e.KeyCode = Keys.Enter Then
                    ' Marking the key as handled stops the grid from also moving to the next row
                    ' on Enter. Otherwise the caller could read a different row than the one the
                    ' user picked.
                    e.Handled = True

                    Me.DialogResult = System.Windows.Forms.DialogResult.OK

                End If

            End If

        End If

    End Sub


#End Region

    Private Sub tlspulisci_Click(sender As Object, e As EventArgs) Handles tlspulisci.Click
        ' Only the displayed rows are cleared and the database is untouched. The Reload button
        ' fills the grid again through carica.
        dtgrid.Rows.Clear()
    End Sub

    Private Sub dtgrid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub

End Class
