''' <summary>
''' Lists the nations from the database in a grid and lets the user add, view, edit and delete them,
''' switching one form between a grid panel and a detail panel. Each action opens a connection
''' through mng, works on the shared info object, updates the grid in place instead of reloading it,
''' and closes the connection itself. Editing relies on dettagli filling info before aggiorna uses
''' it, and insertion relies on aggiungi clearing info so inserisci builds a new one. Errors are
''' shown in a message box, then the form is disposed or closed. When attivadoppoclick is set, Enter
''' or a double-click on a row ends the form with DialogResult OK.
''' </summary>
Public Class view_lista_nazioni


    ''' <summary>
    ''' Record being worked on: set by dettagli and elimina, created by inserisci when empty, read
    ''' by setta_oggetto and aggiorna, and reset to Nothing after each operation and when going
    ''' back.
    ''' </summary>
    Private info As model_nazioni
    Private mng As New manager_bancadati
    ''' <summary>
    ''' Public so the opener can set it before showing the form; when True, the grid's double-click
    ''' and Enter end the form with OK.
    ''' </summary>
    Public attivadoppoclick As Boolean

    Private Sub imposta_form()
        Try
            Me.Width = 332 + 8
            Me.Height = 391 + 28

            ' Both panels fill the whole form, and only one is visible at a time, toggled by the
            ' visualizza_ and nascondi_ helpers.
            Me.TableLayoutPanel1.Dock = DockStyle.Fill
            Me.Panel1.Dock = DockStyle.Fill

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")

            Me.Dispose()

        End Try
    End Sub
    Private Sub carica()
        Try
            Me.Cursor = Cursors.WaitCursor

            ' Cleared first so a reload from tlsricarica replaces the rows instead of appending
            ' duplicates.
            dtgrid.Rows.Clear()
            If mng.apri_connessione Then

                Dim lista As New List(Of model_nazioni)
                lista = mng.elenco_record_tabella_nazioni
                mng.chiudi_connessione()
                If Not IsNothing(lista) Then

                    ' Column 0 gets the id and column 1 the name; dettagli, elimina and
                    ' aggiorna_griglia rely on these column positions.
                    For i = 0 To lista.Count - 1
                        dtgrid.Rows.Add(lista(i).id_nazione, lista(i).denominazione)
                    Next

                    lista = Nothing
                Else
                    ' Close is posted with BeginInvoke so it runs after the current handler, such
                    ' as Load, has returned.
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
            ' Clearing info makes inserisci create a fresh model_nazioni instead of reusing one
            ' left over from a detail view.
            distruggi_oggetto_info()

            ' Shows the detail panel with only the insert button, so tlsmodifica cannot run
            ' aggiorna on this blank record.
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
            If IsNothing(info) Then
                info = New model_nazioni
            End If

            ' setta_oggetto copies the text box into info; if that copy throws, it has already
            ' shown the error and disposed the form, and returns False.
            If setta_oggetto() Then
                If mng.apri_connessione Then

                    ' Reading the counter, confirming it and inserting the row run inside one
                    ' transaction, committed only after the row is inserted and added to the grid.
                    mng.inizia_transazione()

                    ' The new id comes from the counter call with argument 31; the same argument
                    ' and the fetched id go to the confirmation, and if that fails nothing is
                    ' inserted and the form is disposed.
                    info.id_nazione = mng.recupera_ultimo_contatore_record(31)
                    If Not mng.conferma_ultimo_contatore_record(31, info.id_nazione) Then
                        mng.chiudi_connessione()
                        distruggi_oggetto_info()
                        ProceduraKO()

                        Me.Dispose()
                        Exit Sub
                    End If

                    If mng.inserimento_record_tabella_nazioni(info) Then

                        ProceduraOk()

                        ' The row is added from info rather than by reloading, so this must run
                        ' before distruggi_oggetto_info clears info.
                        inserisci_griglia()

                        ' After success the detail panel stays open with an empty box, so another
                        ' nation can be entered at once; the next inserisci builds a new info.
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
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")

            Me.Dispose()

        End Try
    End Sub
    Private Sub aggiorna()
        Try
            ' info here is the record loaded by dettagli, the only path that shows tlsmodifica; if
            ' info is Nothing, setta_oggetto throws internally and returns False.
            If setta_oggetto() Then

                If mng.apri_connessione Then

                    If mng.aggiornamento_record_tabella_nazioni(info) Then

                        ProceduraOk()

                        nascondi_form_dettagli()
                        visualizza_form_griglia()
                        ' Writes the name into the current row, which is still the row dettagli
                        ' opened because the grid panel stayed hidden meanwhile.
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
            ' Column 1 holds the name; the id in column 0 does not change on an update.
            dtgrid(1, dtgrid.CurrentCell.RowIndex).Value = Me.txtnazione.Text
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")

            Me.Dispose()

        End Try
    End Sub
    Private Sub inserisci_griglia()
        Try
            ' Same column order as carica: id first, then name.
            dtgrid.Rows.Add(info.id_nazione, info.denominazione)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub
    Private Sub dettagli()
        Try
            ' Guard needed because CurrentCell is read below and an empty grid has no current row.
            If dtgrid.RowCount > 0 Then
                If mng.apri_connessione Then

                    info = New model_nazioni
                    info.id_nazione = CInt(dtgrid(0, dtgrid.CurrentCell.RowIndex).Value)
                    ' info is replaced by the manager's result; a Nothing result disposes the form
                    ' without any message.
                    info = mng.dettagli_record_tabella_nazioni(info)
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
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")

            Me.Dispose()

        End Try
    End Sub
    Private Sub elimina()
        Try
            If dtgrid.RowCount > 0 Then


                Dim risposta As DialogResult
                ' Only an explicit No stops here; Yes goes on to the delete.
                risposta = MessageBox.Show("Sei sicuro di voler eliminare la voce selezionata?", "DrateZo", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                If risposta = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If

                ' Only the id is set, since it is all the delete call is given.
                info = New model_nazioni
                info.id_nazione = CInt(dtgrid(0, dtgrid.CurrentCell.RowIndex).Value)

                If mng.apri_connessione Then
                    If mng.elimina_record_tabella_nazioni(info) Then

                        ProceduraOk()
                        ' The grid row is removed locally; if the delete fails, the row stays and
                        ' the form remains open.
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
    Private Sub azzera_campi()
        Try
            txtnazione.Text = ""
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")

            Me.Dispose()

        End Try
    End Sub
    Private Sub setta_campi()
        Try
            txtnazione.Text = info.denominazione
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")

            Me.Dispose()

        End Try
    End Sub
    ''' <summary>
    ''' Returns True only when the name was copied; on an exception the message and Dispose have
    ''' already happened, so callers simply stop.
    ''' </summary>
    Private Function setta_oggetto() As Boolean
        Dim retur As Boolean = False
        Try
            info.denominazione = txtnazione.Text

            retur = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")

            Me.Dispose()

        End Try
        Return retur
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
    ''' Only drops the reference; the grid and the database are untouched.
    ''' </summary>
    Private Sub distruggi_oggetto_info()
        If Not IsNothing(info) Then
            info = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Runs when the form closes, including when setting DialogResult ends it, so the connection is
    ''' closed and the manager released here.
    ''' </summary>
    Private Sub view_lista_nazioni_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        distruggi_oggetto_info()
        mng.chiudi_connessione()

        mng = Nothing
    End Sub

    Private Sub view_lista_nazioni_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Size and docking come first, then the grid panel is shown and the detail panel hidden,
        ' and only then are the rows loaded.
        imposta_form()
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

    Private Sub tlsdettagli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsdettagli.Click
        dettagli()
    End Sub

    Private Sub tlselimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlselimina.Click
        elimina()
    End Sub

    Private Sub tlsricarica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsricarica.Click
        carica()
    End Sub

    Private Sub tlsindietro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsindietro.Click
        ' Going back discards the edited record without saving; the text box keeps its text until
        ' setta_campi or azzera_campi next runs.
        distruggi_oggetto_info()

        visualizza_form_griglia()
        nascondi_form_dettagli()
    End Sub

    Private Sub tlsinserisci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsinserisci.Click
        inserisci()
    End Sub

    Private Sub dtgrid_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
        If dtgrid.RowCount > 0 Then
            If attivadoppoclick Then
                ' On a form shown with ShowDialog, setting DialogResult closes it, leaving the
                ' chosen row as the grid's current row.
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub

    Private Sub dtgrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtgrid.KeyDown
        If dtgrid.RowCount > 0 Then
            If attivadoppoclick Then
                If e.KeyCode = Keys.Enter Then
                    ' Handled stops the grid's own Enter handling, which would move the selection
                    ' to the next row before the form closes.
                    e.Handled = True
                    Me.DialogResult = Windows.Forms.DialogResult.OK

                End If
            End If
        End If
    End Sub

    Private Sub tlspulisci_Click(sender As System.Object, e As System.EventArgs) Handles tlspulisci.Click
        ' Only empties the grid on screen; the database is untouched and tlsricarica loads the
        ' rows again.
        dtgrid.Rows.Clear()
    End Sub

    Private Sub dtgrid_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub
End Class
