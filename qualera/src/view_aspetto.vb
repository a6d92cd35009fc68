''' <summary>
''' This form keeps the appearance entries. A grid panel and a detail panel are swapped in place.
''' When attivadoppoclick is set, the form can also return a chosen row.
''' </summary>
Public Class view_aspetto

    'entita
    Private info As model_aspetto

    'connessione database
    Private mng As manager_bancadati = New manager_bancadati

    'apertura form con doppio click abilitata
    Public attivadoppoclick As Boolean

    ''' <summary>
    ''' Both panels are docked Fill and overlap. Only their Visible flags decide which one the user
    ''' sees.
    ''' </summary>
    Private Sub imposta_form()
        Try

            'imposto il form
            Me.Width = 451
            Me.Height = 451

            'imposto la dimensione delle tabelle
            TableLayoutPanel1.Dock = DockStyle.Fill
            Panel1.Dock = DockStyle.Fill

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")

            Me.Dispose()

        End Try
    End Sub
    ''' <summary>
    ''' The grid is cleared first so that a reload through tlsricarica does not duplicate rows. The
    ''' connection is closed as soon as the list is read.
    ''' </summary>
    Private Sub carica()
        Try

            'imposto il puntatore
            Me.Cursor = Cursors.WaitCursor

            'azzero la datagrid
            dtgrid.Rows.Clear()

            'apro la connessione
            If mng.apri_connessione() Then

                'oggetto entita
                Dim elenco As New List(Of model_aspetto)
                ' The empty list created above is replaced by the returned one. Nothing from the
                ' manager closes the form.
                elenco = mng.elenco_record_tabella_aspetto()
                mng.chiudi_connessione()

                'carico il form
                If Not IsNothing(elenco) Then

                    'inserisco i record nella griglia
                    For i As Integer = 0 To elenco.Count - 1
                        ' The values go in designer column order: id (hidden, index 0), codice,
                        ' pred. dettagli, elimina and aggiorna_griglia read by these indexes.
                        dtgrid.Rows.Add(elenco(i).id_aspetto, elenco(i).descrizione_aspetto, elenco(i).predfinito)
                    Next i

                    'distruggo l'oggetto entita
                    elenco = Nothing

                Else

                    'chiudo il form
                    Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))

                End If
            Else
                ' The close is posted with BeginInvoke instead of run directly, because carica
                ' also runs from Load.
                function_dll.msg_Errore_connesione_database()
                'chiudo il form
                Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))

            End If

            'imposto il focus sulla datagrid
            dtgrid.Focus()

            'ripristino il puntamento
            Me.Cursor = Cursors.Default

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")

            'chiudo il form
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))

        End Try
    End Sub
    ''' <summary>
    ''' This drops any loaded entity so inserisci builds a new one. It then switches to the detail
    ''' panel with only the Inserisci button shown and empty fields.
    ''' </summary>
    Private Sub aggiungi()
        Try

            'richiamo le funzioni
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
    ''' This returns True when saving must be blocked. mng.record_predefinito result 1 shows the
    ''' error and blocks, 2 means no default exists yet, and 3 blocks without a message.
    ''' </summary>
    Private Function recordpredefinito_giainserito() As Boolean

        'funzione
        Dim gia_inserito As Boolean = False

        Try

            'ricavo lo stato del record predefinito
            Select Case mng.record_predefinito("aspetto", "id_aspetto", info.id_aspetto, "ppred")

                Case view_record_predefinito.predefinito_giainserito

                    'visualizzo il messaggio di errore
                    function_dll.msg_Errore_campo_predefinito()
                    gia_inserito = True
                    Return gia_inserito

                Case view_record_predefinito.nessun_record

                    'non ci sono problemi non esiste nessun campo predefinito nella tabella
                    gia_inserito = False
                    Return gia_inserito

                Case view_record_predefinito.errore

                    gia_inserito = True
                    Return gia_inserito

            End Select

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            gia_inserito = True
            Me.Dispose()

        End Try
        ' This is reached for any other result, so the caller goes on as if no default existed;
        ' after an exception it returns True and the save is blocked.
        Return gia_inserito
    End Function
    ''' <summary>
    ''' Order matters here. The key is reserved from counter 11 and confirmed before the default
    ''' check, because recordpredefinito_giainserito reads info.id_aspetto. conferma_transazione is
    ''' reached only after a successful insert; every early return just closes the connection.
    ''' </summary>
    Private Sub inserisci()
        Try

            'verifico se esiste l'oggetto entita'
            If IsNothing(info) Then
                ' info is Nothing after aggiungi, so a fresh entity is created here. The id is
                ' assigned later from the counter.
                info = New model_aspetto
            End If

            'procedimento
            If setta_oggetto() Then

                'apro la connessione
                If mng.apri_connessione() Then

                    'inizio transazione
                    mng.inizia_transazione()

                    'imposto il valore del campo chiave
                    info.id_aspetto = mng.recupera_ultimo_contatore_record(11)

                    'verifico il risultato
                    If Not mng.conferma_ultimo_contatore_record(11, info.id_aspetto) Then

                        'chiudo la connessione col database
                        mng.chiudi_connessione()

                        'distruggo l'oggetto entita'
                        distruggi_oggetto_info()

                        'errore
                        ProceduraKO()

                        'chiudo il form
                        Me.Dispose()

                        'termino la funzione
                        Return

                    End If

                    'verifico se il record e' predefinito
                    If info.predfinito = True Then
                        ' This check runs only when the new entry is flagged as default. When it
                        ' blocks, the connection is closed and the entered fields are kept.
                        If recordpredefinito_giainserito() Then
                            'chiudo la connessione col database
                            mng.chiudi_connessione()

                            'distruggo l'oggetto entita'
                            distruggi_oggetto_info()

                            'termino la funzione
                            Return

                        End If
                    End If


                    'effettuo l'inserimento
                    If mng.inserimento_record_tabella_aspetto(info) Then

                        'visualizzo un messaggio
                        ProceduraOk()

                        'aggiorno la griglia
                        inserisci_griglia()

                        'azzero i campi
                        azzera_campi()

                        'distruggo l'oggetto info
                        distruggi_oggetto_info()

                        'conferma transazione
                        mng.conferma_transazione()

                        'chiudo la connessione con database
                        mng.chiudi_connessione()

                    Else

                        'chiudo la connessione col database
                        mng.chiudi_connessione()

                        'distruggo l'oggetto entita'
                        distruggi_oggetto_info()

                        'visualizzo un messaggio
                        ProceduraKO()

                        'chiudo il form
                        Me.Dispose()

                        'termino la funzione
                        Return

                    End If
                Else

                    'distruggo l'oggetto entita'
                    distruggi_oggetto_info()

                    'Visualizzo un messaggio
                    function_dll.msg_Errore_connesione_database()

                    'disponibilizzo la memoria
                    Me.Dispose()

                    'termino la procedura
                    Return

                End If

            Else

                'termino la procedura
                Return

            End If
        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")

            Me.Dispose()

        End Try
    End Sub
    ''' <summary>
    ''' This relies on info having been loaded by dettagli. With no info, setta_oggetto fails,
    ''' disposes the form and returns False. Unlike inserisci, no transaction is opened here.
    ''' </summary>
    Private Sub aggiorna()
        Try

            'procedimento
            If Not setta_oggetto() Then

                'termino la procedura
                Return

            Else

                'apro la connessione
                If mng.apri_connessione() Then

                    'verificare che non sia gia stato inserito
                    If info.predfinito = True Then
                        ' For an edit, info.id_aspetto is the id loaded by dettagli, so the
                        ' existing record is the one checked.
                        If recordpredefinito_giainserito() Then
                            'chiudo la connessione col database
                            mng.chiudi_connessione()

                            'termino la funzione
                            Return

                        End If
                    End If

                    'effettuo l'aggiornamento
                    If mng.aggiornamento_record_tabella_aspetto(info) Then

                        'visualizzo un messaggio
                        ProceduraOk()

                        'nascondo le dettagli
                        nascondi_form_dettagli()

                        'visualizzo la griglia
                        visualizza_form_griglia()

                        'aggiorno la griglia
                        aggiorna_griglia()

                        'distruggo l'oggetto info
                        distruggi_oggetto_info()

                        'chiudo la connessione col database
                        mng.chiudi_connessione()

                    Else

                        'distruggo l'oggetto entita'
                        distruggi_oggetto_info()

                        'chiudo la connessione col database
                        mng.chiudi_connessione()

                        'visualizzo un messaggio
                        ProceduraKO()

                        'chiudo il form
                        Me.Dispose()

                        'termino la funzione
                        Return

                    End If
                Else

                    'Visualizzo un messaggio
                    function_dll.msg_Errore_connesione_database()

                    'libero la memoria
                    Me.Dispose()

                    'fine funzione
                    Return

                End If
            End If
        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")

            'disponibilizzo la memoria
            Me.Dispose()

        End Try
    End Sub
    ''' <summary>
    ''' This writes the text box and check box into columns 1 and 2 of the current row. It relies on
    ''' the current cell still being on the row opened by dettagli, since the grid stays hidden
    ''' while editing.
    ''' </summary>
    Private Sub aggiorna_griglia()
        Try

            'modifico la riga della griglia
            dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value = txtdenominazione.Text
            dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value = chkpred.Checked

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()

        End Try
    End Sub
    ''' <summary>
    ''' This reads from info, not from the controls, so it must run before distruggi_oggetto_info in
    ''' inserisci.
    ''' </summary>
    Private Sub inserisci_griglia()
        Try

            'aggiungo i dati alla griglia
            dtgrid.Rows.Add(info.id_aspetto, info.descrizione_aspetto, info.predfinito)

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()

        End Try
    End Sub
    ''' <summary>
    ''' The row's id comes from hidden column 0. info is then replaced by the record read from the
    ''' database, and a Nothing result disposes the form.
    ''' </summary>
    Private Sub dettagli()
        Try

            'procedimento
            If dtgrid.RowCount > 0 Then

                'apro la connessione
                If mng.apri_connessione() Then

                    'carico l'oggetto
                    info = New model_aspetto
                    info.id_aspetto = CInt(dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value)
                    info = mng.dettagli_record_tabella_aspetto(info)

                    If Not IsNothing(info) Then

                        'visualizzo il form dettagli
                        visualizza_form_dettagli()

                        'nascondo la griglia
                        nascondi_form_griglia()

                        'nascondo il bottone inserisci
                        nascondi_bottone_inserisci()

                        'visualizzo il bottone modifica
                        visualizza_bottone_modifica()

                        'setto i campi
                        setta_campi()

                        'chiudo la connessione
                        mng.chiudi_connessione()

                    Else

                        'distruggo l'oggetto info
                        distruggi_oggetto_info()

                        'chiudo la connessione
                        mng.chiudi_connessione()

                        'libero la memoria
                        Me.Dispose()

                        'termino la finzione
                        Return

                    End If
                Else

                    'visualizzo il messaggio
                    function_dll.msg_Errore_connesione_database()

                    'libero la memoria
                    Me.Dispose()

                    'termino la procedura
                    Return

                End If

            End If
        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()

        End Try
    End Sub
    ''' <summary>
    ''' The user is asked first. The grid row is removed only after the database delete succeeds,
    ''' and a failed delete keeps the form open.
    ''' </summary>
    Private Sub elimina()
        Try

            'procedimento
            If dtgrid.RowCount > 0 Then

                'verifico se cancellare la voce
                Dim result As DialogResult = MessageBox.Show("Sei sicuro di voler eliminare la voce selezionata?", "DrateZo", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                If result = DialogResult.No Then

                    'termino la funzione
                    Return

                End If

                'carico l'oggetto
                info = New model_aspetto
                ' The id is taken from the current row before the connection opens. The same row
                ' is removed on success.
                info.id_aspetto = CInt(dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value)

                'apro la connessione
                If mng.apri_connessione() Then

                    'procedimento
                    If mng.elimina_record_tabella_aspetto(info) Then

                        'visualizzo il messaggio
                        ProceduraOk()

                        'cancello la riga dalla griglia
                        dtgrid.Rows.Remove(dtgrid.CurrentRow)

                        'distruggo l'oggetto info
                        distruggi_oggetto_info()

                        'chiudo la connessione col database
                        mng.chiudi_connessione()

                    Else

                        'distruggo l'oggetto entita'
                        distruggi_oggetto_info()

                        'chiudo la connessione col database
                        mng.chiudi_connessione()

                        'visualizzo il messaggio
                        ProceduraKO()

                    End If
                Else

                    'visualizzo il messaggio
                    function_dll.msg_Errore_connesione_database()

                    'libero la memoria
                    Me.Dispose()

                    'termino la funzione
                    Return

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
            chkpred.Checked = False

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()

        End Try
    End Sub
    Private Sub setta_campi()
        Try

            txtdenominazione.Text = info.descrizione_aspetto
            chkpred.Checked = info.predfinito

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()

        End Try
    End Sub
    ''' <summary>
    ''' This copies the controls into info. If info is Nothing, the assignment throws, the form is
    ''' disposed, and the result stays False.
    ''' </summary>
    Private Function setta_oggetto() As Boolean
        setta_oggetto = False
        Try

            info.descrizione_aspetto = txtdenominazione.Text
            info.predfinito = chkpred.Checked

            'ok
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
    ''' Clearing info marks that no entry is being added or edited.
    ''' </summary>
    Private Sub distruggi_oggetto_info()
        If Not IsNothing(info) Then
            info = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Going back discards the edited entity without saving. The field values stay until the next
    ''' aggiungi or setta_campi.
    ''' </summary>
    Private Sub tlsindietro_Click(sender As Object, e As EventArgs) Handles tlsindietro.Click

        'distruggo l'oggetto info
        distruggi_oggetto_info()

        'visualizzo il form griglia
        visualizza_form_griglia()
        nascondi_form_dettagli()

    End Sub
    Private Sub tlsinserisci_Click(sender As Object, e As EventArgs) Handles tlsinserisci.Click
        Me.inserisci()
    End Sub
    Private Sub tlsmodifica_Click(sender As Object, e As EventArgs) Handles tlsmodifica.Click
        Me.aggiorna()
    End Sub
    Private Sub tlsnuovo_Click(sender As Object, e As EventArgs) Handles tlsnuovo.Click
        Me.aggiungi()
    End Sub
    Private Sub tlsdettagli_Click(sender As Object, e As EventArgs) Handles tlsdettagli.Click
        Me.dettagli()
    End Sub
    Private Sub tlselimina_Click(sender As Object, e As EventArgs) Handles tlselimina.Click
        Me.elimina()
    End Sub
    Private Sub tlsricarica_Click(sender As Object, e As EventArgs) Handles tlsricarica.Click
        Me.carica()
    End Sub
    ''' <summary>
    ''' mng is set to Nothing after closing the connection, so nothing may use it once the form is
    ''' closed.
    ''' </summary>
    Private Sub view_aspetto_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

        'distruggo l'oggetto info
        distruggi_oggetto_info()

        'chiudo la connesione database 
        mng.chiudi_connessione()

        'libero la memoria della connessione
        mng = Nothing

    End Sub
    ''' <summary>
    ''' The docking in imposta_form must come before the panels are switched and the grid is loaded.
    ''' </summary>
    Private Sub view_aspetto_Load(sender As Object, e As EventArgs) Handles Me.Load

        'imposto il form
        imposta_form()
        visualizza_form_griglia()
        nascondi_form_dettagli()

        'carica
        carica()

    End Sub
    ''' <summary>
    ''' Setting DialogResult closes a form shown with ShowDialog and hands OK to the caller. This
    ''' happens only when attivadoppoclick is set and the grid has rows.
    ''' </summary>
    Private Sub dtgrid_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick

        If dtgrid.RowCount > 0 Then
            If Me.attivadoppoclick Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If

    End Sub
    ''' <summary>
    ''' This does the same as the double click, with the Enter key.
    ''' </summary>
    Private Sub dtgrid_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dtgrid.KeyDown

        If dtgrid.RowCount > 0 Then
            If Me.attivadoppoclick Then
                If e.KeyCode = Keys.Enter Then
                    e.Handled = True
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' This clears only the displayed rows. The database is untouched, and tlsricarica reloads
    ''' them.
    ''' </summary>
    Private Sub tlspulisci_Click(sender As Object, e As EventArgs) Handles tlspulisci.Click
        dtgrid.Rows.Clear()
    End Sub

    Private Sub dtgrid_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub
End Class
