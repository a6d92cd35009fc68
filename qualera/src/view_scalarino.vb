''' <summary>
''' Lists scalarino records in a grid and lets the user add, edit and delete them through a details
''' panel, saving each change through manager_bancadati. The grid panel and the details panel both
''' fill the form and are swapped by toggling their visibility, with the insert or modify toolbar
''' button shown to match the current mode. The info field carries the record being worked on
''' between the details panel and the database calls, and it is cleared after each operation. Each
''' database operation opens the manager's connection, runs its calls and closes it again, and most
''' failures show a message and dispose the form. When attivadoppoclick is set, double-clicking a
''' row or pressing Enter in the grid closes the form with an OK result.
''' </summary>
Public Class view_scalarino

    ''' <summary>
    ''' Record shown or edited in the details panel; dettagli and elimina recreate it, and inserisci
    ''' creates it when it is Nothing.
    ''' </summary>
    Private info As model_scalarino
    Private mng As New manager_bancadati
    ''' <summary>
    ''' Set by the caller before showing the form; when True, a grid double-click or Enter sets
    ''' DialogResult to OK.
    ''' </summary>
    Public attivadoppoclick As Boolean

    Private Sub imposta_form()

        Try

            Me.Width = 340
            Me.Height = 419

            ' Both containers fill the form and overlap, so only the visibility helpers decide
            ' which one is seen.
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

            ' Clearing first makes a reload replace the rows instead of appending duplicates.
            dtgrid.Rows.Clear()

            If mng.apri_connessione = True Then
                Dim elenco As New List(Of model_scalarino)
                Dim i As Integer
                elenco = mng.elenco_record_tabella_scalarino()
                ' The connection is closed as soon as the list is read, before the grid is filled.
                mng.chiudi_connessione()

                If IsNothing(elenco) = False Then
                    For i = 0 To elenco.Count - 1
                        ' Column 0 holds the id and column 1 the text; dettagli, elimina and
                        ' aggiorna_griglia read the grid by this order.
                        dtgrid.Rows.Add(New Object() {elenco(i).id, elenco(i).scalarino})
                    Next
                    elenco = Nothing
                Else
                    ' BeginInvoke queues Close on the message loop, so the form closes after this
                    ' method and the Load handler that calls it have returned.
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

    Private Sub aggiungi()

        Try

            ' Clearing info makes inserisci build a fresh model instead of reusing one left over
            ' from a details view.
            distruggi_oggetto_info()
            nascondi_form_griglia()
            visualizza_form_dettagli()
            ' Showing insert and hiding modify ties the save button to the insert path.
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
            If IsNothing(info) Then
                info = New model_scalarino()
            End If

            ' setta_oggetto copies the text box into info; nothing is written when it returns
            ' False.
            If setta_oggetto() = True Then
                If mng.apri_connessione() = True Then
                    mng.inizia_transazione()

                    ' The new id is read from the manager's counter for key 66 inside the
                    ' transaction and must be confirmed before the row is written; if confirmation
                    ' fails, the connection is closed without committing and the form is disposed.
                    info.id = mng.recupera_ultimo_contatore_record(66)
                    If mng.conferma_ultimo_contatore_record(66, info.id) = False Then
                        mng.chiudi_connessione()
                        distruggi_oggetto_info()
                        ProceduraKO()
                        Me.Dispose()
                        Exit Sub
                    End If

                    ' On success the grid gets the new row from info and the text box is cleared
                    ' before info is dropped and the transaction committed, so the details panel
                    ' stays open for another entry.
                    If mng.inserimento_record_tabella_scalarino(info) = True Then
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
                    function_dll.msg_Errore_connesione_database()
                    Me.Dispose()
                    Exit Sub
                End If
            End If

        Catch ex As Exception
            ' The connection is closed on any exception, because the exception may come after
            ' apri_connessione succeeded.
            mng.chiudi_connessione()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try

    End Sub

    Private Sub aggiorna()

        Try
            If setta_oggetto() = True Then
                If mng.apri_connessione() = True Then

                    ' Updates by the id loaded in dettagli; on success the form returns to the
                    ' grid and only the text cell of the current row is rewritten, with no reload.
                    If mng.aggiornamento_record_tabella_scalarino(info) = True Then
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
            ' Relies on the current row still being the one opened in dettagli and writes the
            ' edited text into column 1.
            dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value = txtdescrizione.Text

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try

    End Sub

    Private Sub inserisci_griglia()

        Try
            dtgrid.Rows.Add(New Object() {info.id, info.scalarino})

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try

    End Sub

    Private Sub dettagli()

        Try
            ' With an empty grid nothing happens.
            If dtgrid.RowCount > 0 Then

                If mng.apri_connessione() = True Then
                    info = New model_scalarino()
                    ' Only the id is set; the manager returns the full record or Nothing, and that
                    ' result replaces info.
                    info.id = CInt(dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value)

                    info = mng.dettagli_record_tabella_scalarino(info)
                    If IsNothing(info) = False Then

                        visualizza_form_dettagli()
                        nascondi_form_griglia()
                        nascondi_bottone_inserisci()
                        visualizza_bottone_modifica()
                        setta_campi()

                        mng.chiudi_connessione()
                    Else
                        ' A missing record closes the connection and disposes the form without a
                        ' message.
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

                Dim sceltadelutente As DialogResult

                sceltadelutente = MessageBox.Show("Sei sicuro di voler eliminare la voce selezionata?", "DrateZo", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                ' With YesNo buttons, any answer other than No goes on to the delete.
                If sceltadelutente = Windows.Forms.DialogResult.No Then Exit Sub

                info = New model_scalarino
                info.id = CInt(dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value)

                If mng.apri_connessione = True Then
                    If mng.elimina_record_tabella_scalarino(info) = True Then
                        ProceduraOk()
                        ' The row is removed from the grid only after the database delete
                        ' succeeds.
                        dtgrid.Rows.Remove(dtgrid.CurrentRow)
                        distruggi_oggetto_info()
                        mng.chiudi_connessione()
                    Else
                        distruggi_oggetto_info()
                        mng.chiudi_connessione()
                        ' Unlike the other operations, a failed delete leaves the form open.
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

    Private Sub azzera_campi()

        Try
            txtdescrizione.Text = ""

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try

    End Sub

    Private Sub setta_campi()

        Try
            txtdescrizione.Text = info.scalarino

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try

    End Sub

    Private Function setta_oggetto() As Boolean

        ' Stays False when the copy throws, for example when info is Nothing; the form has then
        ' already been disposed, and callers skip the database step.
        Dim ritorno As Boolean = False

        Try
            info.scalarino = txtdescrizione.Text
            ritorno = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try

        Return ritorno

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
    ''' Drops the reference to the current record and does nothing when info is already Nothing.
    ''' </summary>
    Private Sub distruggi_oggetto_info()
        If IsNothing(info) = False Then
            info = Nothing
        End If
    End Sub

    Private Sub view_scalarino_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Releases the record and the connection whichever way the form closes, then drops the
        ' manager.
        distruggi_oggetto_info()
        mng.chiudi_connessione()
        mng = Nothing
    End Sub

    Private Sub view_scalarino_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Layout is set and the grid panel shown before carica fills the grid.
        imposta_form()
        visualizza_form_griglia()
        nascondi_form_dettagli()
        carica()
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
        carica()
    End Sub

    Private Sub tlsindietro_Click(sender As Object, e As EventArgs) Handles tlsindietro.Click
        ' Returns to the grid without saving, and the record in the details panel is dropped.
        distruggi_oggetto_info()
        visualizza_form_griglia()
        nascondi_form_dettagli()
    End Sub

    Private Sub tlsinserisci_Click(sender As Object, e As EventArgs) Handles tlsinserisci.Click
        inserisci()
    End Sub

    Private Sub dtgrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick

        If dtgrid.RowCount > 0 Then
            If attivadoppoclick = True Then
                ' Setting DialogResult on a form shown with ShowDialog closes it and returns OK to
                ' the caller; with an empty grid or the flag off, a double-click does nothing.
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If

    End Sub

    Private Sub dtgrid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub

    Private Sub dtgrid_KeyDown(sender As Object, e As KeyEventArgs) Handles dtgrid.KeyDown

        If dtgrid.RowCount > 0 Then
            If attivadoppoclick = True Then
                If e.KeyCode = Keys.Enter Then
                    ' Marking the key as handled keeps the grid from running its own Enter
                    ' handling, which would move the selection to the next row.
                    e.Handled = True
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                End If
            End If
        End If

    End Sub

    Private Sub tlspulisci_Click(sender As Object, e As EventArgs) Handles tlspulisci.Click
        ' Empties only the displayed rows; the database is untouched and tlsricarica reloads them.
        Me.dtgrid.Rows.Clear()
    End Sub
End Class
