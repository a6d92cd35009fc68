''' <summary>
''' Lists the records returned by mng.elenco_record_tabella_nostra_banca in dtgrid and lets the user
''' add, view, update and delete them, switching between the grid panel (Panel1) and the details
''' panel (TableLayoutPanel1). Each database action opens the manager's connection, calls one
''' manager method and closes it. The field info carries a record from dettagli to aggiorna, while
''' inserisci creates a new one. After a save, the grid is patched in place rather than reloaded.
''' With attivadoppoclick True the form acts as a picker: double-click or Enter sets DialogResult to
''' OK, leaving the chosen row current for the caller.
''' </summary>
Public Class view_nostrebanche

#Region "VARIABILI"

    ''' <summary>
    ''' Set by the caller before showing the form; it also decides the DialogResult set in
    ''' FormClosed.
    ''' </summary>
    Public attivadoppoclick As Boolean                                                                                          'Serve per sapere se esiste una funzione che deve essere attivata al doppio click

    ''' <summary>
    ''' Record being viewed or edited. Nothing when idle: dettagli loads it, inserisci creates it if
    ''' absent, and distruggi_oggetto_info clears it after each operation.
    ''' </summary>
    Private info As model_nostrebanche
    ''' <summary>
    ''' One manager per form, shared by every operation and released in FormClosed.
    ''' </summary>
    Private mng As New manager_bancadati

#End Region

#Region "PROCEDURE"

    ''' <summary>
    ''' Both panels fill the same area, so only one is shown at a time through the
    ''' visualizza_/nascondi_ helpers.
    ''' </summary>
    Private Sub imposta_form()

        Try

            Me.Width = 340
            Me.Height = 419

            TableLayoutPanel1.Dock = DockStyle.Fill
            Panel1.Dock = DockStyle.Fill

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the grid by column position: 0 = id_banca, 1 = descrizione_banca, 2 = saldo_banca.
    ''' dettagli and elimina read the id from column 0, and aggiorna_griglia writes the name into
    ''' column 1.
    ''' </summary>
    Private Sub carica()
        Try

            Me.Cursor = Cursors.WaitCursor

            ' Cleared before the connection attempt, so a failed load leaves the grid empty.
            dtgrid.Rows.Clear()

            If mng.apri_connessione = True Then

                Dim lista_nostrebanche As New List(Of model_nostrebanche)

                lista_nostrebanche = mng.elenco_record_tabella_nostra_banca()

                ' The connection is closed right after the read, before the grid is filled.
                mng.chiudi_connessione()

                If Not IsNothing(lista_nostrebanche) Then

                    For i As Integer = 0 To lista_nostrebanche.Count - 1

                        dtgrid.Rows.Add(lista_nostrebanche(i).id_banca, lista_nostrebanche(i).descrizione_banca, lista_nostrebanche(i).saldo_banca)

                    Next
                    lista_nostrebanche = Nothing
                Else

                    ' A Nothing list closes the form; BeginInvoke queues Close to run after the
                    ' current handler, such as Load, has returned.
                    BeginInvoke(New MethodInvoker(AddressOf Me.Close))

                End If

            Else

                function_dll.msg_Errore_connesione_database()
                BeginInvoke(New MethodInvoker(AddressOf Me.Close))

            End If

            dtgrid.Focus()
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            BeginInvoke(New MethodInvoker(AddressOf Me.Close))
        End Try
    End Sub
    ''' <summary>
    ''' Prepares the details panel for a new record: dropping info makes inserisci create a fresh
    ''' object, the insert button replaces the modify button, and the fields are blanked.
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
    ''' Inserts inside a transaction. The id is read from the counter for table key 13 and confirmed
    ''' with the same key before the insert runs; the transaction is committed only after the insert
    ''' succeeds. The details panel stays open with blank fields, so another record can be entered
    ''' at once.
    ''' </summary>
    Private Sub inserisci()
        Try

            If IsNothing(info) Then info = New model_nostrebanche

            If setta_oggetto() = True Then

                If mng.apri_connessione = True Then                                                             'apro la connessione
                    mng.inizia_transazione()                                                                      'avvio transazione

                    ' The new id comes from the counter, not from the insert itself, so it must be
                    ' confirmed before it is used.
                    info.id_banca = mng.recupera_ultimo_contatore_record(13)                                    'recupero l'ultimo contatore record per la tabella su cui devo inserire il record

                    ' If confirmation fails, the connection is closed and the form disposed
                    ' without attempting the insert.
                    If mng.conferma_ultimo_contatore_record(13, info.id_banca) = False Then                     'confermo l'ultimo contatore record e restituisce VERO o FALSO se TUTTO OK oppure KO
                        mng.chiudi_connessione()
                        distruggi_oggetto_info()
                        ProceduraKO()
                        Me.Dispose()                                                                              'permetto di uscire nel caso in cui per un qualunque motivo non riesco a confermare l'ultimo contatore record
                        Exit Sub
                    End If

                    If mng.inserimento_record_tabella_nostra_banca(info) = True Then                          'eseguo il salvataggio
                        ProceduraOk()
                        ' Adds the row locally with balance 0 instead of reloading. It must run
                        ' before distruggi_oggetto_info, which sets info to Nothing.
                        inserisci_griglia()
                        azzera_campi()
                        distruggi_oggetto_info()
                        ' The commit comes after the grid row is added and the fields are reset.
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
    ''' <summary>
    ''' Writes the edited fields onto the info loaded by dettagli and saves it. setta_oggetto needs
    ''' info still set. On success the form returns to the grid view.
    ''' </summary>
    Private Sub aggiorna()

        Try

            If setta_oggetto() = True Then                                                                      'Setto l'oggetto
                If mng.apri_connessione = True Then                                                             'apro la connessione 
                    If mng.aggiornamento_record_tabella_nostra_banca(info) = True Then                          'eseguo l'aggiornamento 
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
    ''' <summary>
    ''' Only column 1 of the current row changes, because the grid shows neither IBAN nor BIC and
    ''' the id is not edited. The current cell is assumed to still be on the row opened by dettagli.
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

            ' The balance column starts at 0 for a newly inserted bank.
            dtgrid.Rows.Add(info.id_banca, info.descrizione_banca, 0)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Loads the full record for the current grid row. A fresh info holding only id_banca goes to
    ''' the manager, and the manager's result replaces it; a Nothing result disposes the form.
    ''' </summary>
    Private Sub dettagli()

        Try

            If dtgrid.RowCount > 0 Then
                If mng.apri_connessione = True Then                                                                     'apro la connessione

                    info = New model_nostrebanche
                    ' Column 0 holds id_banca, as placed by carica or inserisci_griglia.
                    info.id_banca = CInt(dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value)
                    info = mng.dettagli_record_tabella_nostra_banca(info)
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
    ''' <summary>
    ''' Asks for confirmation, then deletes the current row's record by id. On success the row is
    ''' removed from the grid directly. On failure the form stays open after the error message.
    ''' </summary>
    Private Sub elimina()

        Try

            If dtgrid.RowCount > 0 Then

                Dim risp As DialogResult = MessageBox.Show("Sei sicuro di voler eliminare la voce selezionata?", "DrateZo", MessageBoxButtons.YesNo, MessageBoxIcon.Information)

                ' Only an explicit No aborts, since the dialog offers just Yes and No.
                If risp = Windows.Forms.DialogResult.No Then Exit Sub

                info = New model_nostrebanche
                info.id_banca = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value

                If mng.apri_connessione = True Then
                    If mng.elimina_record_tabella_nostra_banca(info) = True Then
                        ProceduraOk()
                        dtgrid.Rows.Remove(dtgrid.CurrentRow)
                        distruggi_oggetto_info()
                        mng.chiudi_connessione()                                                                    'chiudo la connessione
                    Else
                        distruggi_oggetto_info()
                        mng.chiudi_connessione()                                                                    'chiudo la connessione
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

            txtdenominazione.Text = ""
            txtiban.Text = ""
            txtbic.Text = ""

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub
    Private Sub setta_campi()
        Try

            txtdenominazione.Text = info.descrizione_banca
            txtbic.Text = info.bic
            txtiban.Text = info.iban

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Copies the three text boxes onto info and returns True. If info is Nothing, the first
    ''' assignment throws, the form is disposed and False is returned.
    ''' </summary>
    Private Function setta_oggetto() As Boolean
        ' The function name doubles as its result variable, so it stays False unless every
        ' assignment in the Try completes.
        setta_oggetto = False
        Try

            info.descrizione_banca = txtdenominazione.Text

            info.bic = txtbic.Text

            info.iban = txtiban.Text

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
    ''' Clears only the reference, so the next operation starts without a leftover record.
    ''' </summary>
    Private Sub distruggi_oggetto_info()
        If Not IsNothing(info) Then
            info = Nothing
        End If
    End Sub

#End Region

#Region "EVENTI"

    ''' <summary>
    ''' Runs on every close. The manager's connection is closed and mng released last, because
    ''' nothing on the form uses it afterwards.
    ''' </summary>
    Private Sub view_nostrebanche_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Opened to add a bank (not as a picker), closing returns OK so the caller reloads its list.
        If attivadoppoclick = False Then Me.DialogResult = Windows.Forms.DialogResult.OK
        distruggi_oggetto_info()
        mng.chiudi_connessione()
        mng = Nothing
    End Sub
    ''' <summary>
    ''' Layout is set first, then the grid panel is shown and the details hidden, and only then is
    ''' data loaded.
    ''' </summary>
    Private Sub view_nostrebanche_Load(sender As Object, e As EventArgs) Handles Me.Load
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
        ' Discards the open record without saving and returns to the grid. The typed text stays in
        ' the fields until the next aggiungi or dettagli.
        distruggi_oggetto_info()
        visualizza_form_griglia()
        nascondi_form_dettagli()
    End Sub
    Private Sub tlsinserisci_Click(sender As Object, e As EventArgs) Handles tlsinserisci.Click
        inserisci()
    End Sub
    Private Sub dtgrid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellContentClick
        'NON TOGLIERE NECESSARIO PER IL DEEP METODO CUSTOMGRID
    End Sub
    ''' <summary>
    ''' In picker mode this sets DialogResult to OK, which closes a modal form. FormClosed leaves
    ''' that value in place because attivadoppoclick is True.
    ''' </summary>
    Private Sub dtgrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
        If dtgrid.RowCount > 0 Then
            If attivadoppoclick = True Then Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub
    Private Sub dtgrid_KeyDown(sender As Object, e As KeyEventArgs) Handles dtgrid.KeyDown
        If dtgrid.RowCount > 0 Then
            If attivadoppoclick = True Then
                If e.KeyCode = Keys.Enter Then
                    ' Handled stops the grid's default Enter action of moving to the next row, so
                    ' the selected row remains current for the caller.
                    e.Handled = True
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Empties only the grid; the database is untouched and tlsricarica reloads it.
    ''' </summary>
    Private Sub tlspulisci_Click(sender As Object, e As EventArgs) Handles tlspulisci.Click
        dtgrid.Rows.Clear()
    End Sub

#End Region

End Class
