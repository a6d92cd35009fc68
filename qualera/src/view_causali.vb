''' <summary>
''' Keeps a list of causali records in a form with two overlapping views: a grid panel listing the
''' records and a detail layout for editing one record. The grid is filled from the manager on load
''' or on reload. The bottom toolbar starts the new, detail and delete actions, and the top toolbar
''' saves, updates or goes back. The field info holds the record being worked on and is shared by
''' the detail, insert, update and delete paths, then cleared at the end of each one. Each database
''' action opens the connection through mng and closes it before it ends. When attivadoppoclick is
''' set, a double click or Enter on a non-empty grid sets DialogResult to OK.
''' </summary>
Public Class view_causali
    ''' <summary>
    ''' Record being inserted, edited or deleted. distruggi_oggetto_info clears it when an operation
    ''' finishes and when the user goes back.
    ''' </summary>
    Dim info As model_causali
    ''' <summary>
    ''' One manager instance is reused for every open, query and close. It is set to Nothing on
    ''' FormClosed, so no database call can run after that.
    ''' </summary>
    Dim mng As New manager_bancadati
    ''' <summary>
    ''' When True, the form works as a picker: double click or Enter on a non-empty grid sets
    ''' DialogResult to OK, and a form shown modally then closes.
    ''' </summary>
    Public attivadoppoclick As Boolean

#Region "Gestione form"
    Private Sub imposta_form()
        Try
            ' Fixed size of 451 by 451. Both panels fill the client area and lie on top of each
            ' other, so only their visibility decides which one the user sees.
            Me.Width = 451
            Me.Height = 451
            TableLayoutPanel1.Dock = DockStyle.Fill
            Panel1.Dock = DockStyle.Fill
        Catch ex As Exception
            ' Any layout error is shown and the form is disposed.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub
#End Region

#Region "Procedure"
    ''' <summary>
    ''' Rebuilds the grid from the database. Rows are cleared first, so a reload does not duplicate
    ''' entries. Each record then adds one row with id, description and default flag in columns 0, 1
    ''' and 2, the order that dettagli, elimina and aggiorna_griglia read back.
    ''' </summary>
    Private Sub carica()
        'ARRAY DI RECORD TABELLA CAUSALI
        Dim array_record_causali As List(Of model_causali)
        Try
            Me.Cursor = Cursors.WaitCursor
            dtgrid.Rows.Clear()
            'APRO CONNESSIONE
            If mng.apri_connessione() Then
                'INIZIALIZZO ARRAY DI RECORD
                array_record_causali = New List(Of model_causali)
                'ESTRAGGO RECORD
                array_record_causali = mng.elenco_record_tabella_causali()
                ' The connection is closed before the grid is filled because the records are
                ' already in the list.
                mng.chiudi_connessione()
                'SE LA LISTA NON è NULLA
                If Not IsNothing(array_record_causali) Then
                    For i As Integer = 0 To array_record_causali.Count - 1
                        dtgrid.Rows.Add(array_record_causali.Item(i).id_causale, array_record_causali.Item(i).descrizione_causale, array_record_causali.Item(i).predfinito)
                    Next
                    array_record_causali = Nothing
                Else
                    ' A Nothing list closes the form through BeginInvoke, so the close runs after
                    ' the current handler, often Load, has returned.
                    Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                End If
            Else
                function_dll.msg_Errore_connesione_database()
                ' If the connection cannot open, the error is shown and the form closes the same
                ' deferred way.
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
    ''' Switches to an empty detail view for a new record. info is cleared so that inserisci creates
    ''' a fresh object, only the insert button is shown, and the fields are blanked.
    ''' </summary>
    Private Sub aggiungi()
        Try
            'cancello oggetto che conteine i parametri
            distruggi_oggetto_info()
            'nascondo lista
            nascondi_form_griglia()
            'visualizzo form inserimento
            visualizza_form_dettagli()
            'visualizzo bottone inserimento
            visualizza_bottone_inserisci()
            'nascondo bottone per agggiornare
            nascondi_bottone_modifica()
            'azzero campi per avere la visuale vuota
            azzera_campi()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Maps the result of record_predefinito: 1 shows a message and blocks, 2 allows, 3 blocks
    ''' silently. Any other value returns False and so allows the save; an exception returns True.
    ''' </summary>
    Private Function recordpredefinito_giainserito() As Boolean
        recordpredefinito_giainserito = False
        Try
            ' Checks table causali, key column id_causale and flag column ppred for the current
            ' info.id_causale, so info must be set before this call.
            Select Case mng.record_predefinito("causali", "id_causale", info.id_causale, "ppred")
                'se il contatore è un record giainserito massaggio e esco dalla fnzione
                Case view_record_predefinito.predefinito_giainserito
                    function_dll.msg_Errore_campo_predefinito()
                    recordpredefinito_giainserito = True
                    Return recordpredefinito_giainserito
                Case view_record_predefinito.nessun_record
                    recordpredefinito_giainserito = False
                    Return recordpredefinito_giainserito
                Case view_record_predefinito.errore
                    recordpredefinito_giainserito = True
                    Return recordpredefinito_giainserito
            End Select
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            recordpredefinito_giainserito = True
            Me.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Saves the detail view as a new record. The id comes from the counter, the default flag is
    ''' checked, and then the row is inserted and appended to the grid. On success the detail view
    ''' stays open with cleared fields, so another record can be typed straight away.
    ''' </summary>
    Private Sub inserisci()
        Try
            'se l'oggetto info è nullo
            If IsNothing(info) Then
                'inizializzo
                info = New model_causali
            End If

            'SE RIESCE AD COLLEGARE I VALOR DEI CELLE E I VALORI DEI PARAMETRI FUNZIONE
            If setta_oggetto() Then
                'APRO CONNESSIONE
                If mng.apri_connessione() Then
                    ' The transaction starts before the counter is read, so the counter steps and
                    ' the insert run inside it. conferma_transazione is reached only when the
                    ' insert succeeds.
                    mng.inizia_transazione()
                    'INIZIALIZZO CONTATORE E AGGIUNGO UNO AL PRECEDENTE 
                    info.id_causale = mng.recupera_ultimo_contatore_record(16)
                    'verifica di aggiornamento 
                    'SE il contatore non si aggiorna
                    If Not mng.conferma_ultimo_contatore_record(16, info.id_causale) Then
                        'CHIUDO CONNESSIONE DB
                        mng.chiudi_connessione()
                        'CANCELLO OBJET
                        distruggi_oggetto_info()
                        'MSG ERRORE E ESCI
                        ProceduraKO()
                        ' When the counter cannot be confirmed, nothing is inserted and the form
                        ' is disposed after the error message.
                        Me.Dispose()
                        Exit Sub
                    End If
                    'SE il record che sto inserendo è predefinito e un record predefinito è gia stato inserito
                    If info.predfinito Then
                        ' Runs only for records flagged as default. A True result ends the save
                        ' and leaves the typed fields as they are.
                        If recordpredefinito_giainserito() Then
                            'chiudi connessione
                            mng.chiudi_connessione()
                            'cancella oggetto parametri query
                            distruggi_oggetto_info()
                            'ESCO
                            Exit Sub
                        End If
                    End If
                    'ISERIMENTO RECORD se la variabile ritornata dal metodo avvenuta corretamente è vera
                    If mng.inserimento_record_tabella_causali(info) Then
                        'CONFERMA OPERAZIONE
                        ProceduraOk()
                        ' The grid row is added from info before info is cleared, because
                        ' inserisci_griglia reads its id, description and flag.
                        inserisci_griglia()
                        'AZZERO CAMPI
                        azzera_campi()
                        distruggi_oggetto_info()
                        mng.conferma_transazione()
                        'CHIUDO CONNESSIONE
                        mng.chiudi_connessione()
                    Else
                        mng.chiudi_connessione()
                        distruggi_oggetto_info()
                        ProceduraKO()
                        Me.Dispose()
                        Exit Sub
                    End If
                Else
                    ' Reached when the connection cannot open: info is dropped, the error is shown
                    ' and the form is disposed.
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
    ''' Writes the edited fields back to the record loaded by dettagli. It relies on info already
    ''' holding that record's id, since setta_oggetto copies only the description and the flag.
    ''' Unlike inserisci it opens no transaction, and on success it returns to the grid view.
    ''' </summary>
    Private Sub aggiorna()
        Try

            If setta_oggetto() Then
                If mng.apri_connessione() Then
                    'SE il record che sto inserendo è predefinito e un record predefinito è gia stato inserito
                    If info.predfinito Then
                        If recordpredefinito_giainserito() Then
                            'chiudi connessione
                            mng.chiudi_connessione()
                            'ESCO
                            Exit Sub
                        End If
                    End If
                    ' On success aggiorna_griglia writes into the current grid row, so the
                    ' selection must still be the row that was opened in dettagli.
                    If mng.aggiornamento_record_tabella_causali(info) Then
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
    ''' Updates columns 1 and 2 of the selected row from the text box and the check box, not from
    ''' info. The id in column 0 is left unchanged.
    ''' </summary>
    Private Sub aggiorna_griglia()
        Try
            dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value = txtdenominazione.Text
            dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value = chkpred.Checked
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub
    Private Sub inserisci_griglia()
        Try
            ' Appends one row in the same column order that carica uses.
            dtgrid.Rows.Add(info.id_causale, info.descrizione_causale, info.predfinito)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Loads the selected row's full record. The id from column 0 is put into a new info, the
    ''' manager call replaces it with the loaded record, and the detail view is shown with only the
    ''' modify button, ready for aggiorna. Nothing happens when the grid is empty.
    ''' </summary>
    Private Sub dettagli()
        Try
            If dtgrid.RowCount > 0 Then
                'APRO CONNESSIONE
                If mng.apri_connessione() Then
                    'INIZALIZZO OGGETTO
                    info = New model_causali()
                    'settiamo oggetti con id del record da modificare
                    info.id_causale = CInt(dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value)
                    ' A Nothing result means the record was not loaded. This method then disposes
                    ' the form without showing a message of its own.
                    info = mng.dettagli_record_tabella_causali(info)
                    'SE LE INFO SONO STATE CORRETAMENTE AGGIUNTE
                    If Not IsNothing(info) Then
                        visualizza_form_dettagli()
                        nascondi_form_griglia()
                        nascondi_bottone_inserisci()
                        visualizza_bottone_modifica()
                        'SETTO CAMPI PER MODIFICARLI E AGGIORNARE RECORD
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
    ''' Deletes the selected record after a Yes/No confirmation. On success the grid row is removed
    ''' directly instead of reloading the list. A failed delete shows the error and, unlike the
    ''' other actions, keeps the form open.
    ''' </summary>
    Private Sub elimina()
        Try

            If dtgrid.RowCount > 0 Then
                Dim risp As DialogResult
                risp = MessageBox.Show("Sei sicuro di voler eliminare la voce selezionata?", "DrateZo", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                If risp = Windows.Forms.DialogResult.No Then
                    Exit Sub
                Else
                    info = New model_causali()
                    ' CInt on column 0 relies on the numeric id stored there by carica or
                    ' inserisci_griglia.
                    info.id_causale = CInt(dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value)
                    If mng.apri_connessione() Then
                        If mng.elimina_record_tabella_causali(info) Then
                            ProceduraOk()
                            dtgrid.Rows.Remove(dtgrid.CurrentRow)
                            distruggi_oggetto_info()
                            mng.chiudi_connessione()
                        Else
                            distruggi_oggetto_info()
                            mng.chiudi_connessione()
                            ProceduraKO()
                            Exit Sub
                        End If
                    Else
                        function_dll.msg_Errore_connesione_database()
                        Me.Dispose()
                        Exit Sub
                    End If
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

#End Region

#Region "Gestione controlli form"
    'AZZERA VALORI CAMPI 
    Private Sub azzera_campi()
        Try
            txtdenominazione.Text = ""
            chkpred.Checked = False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try

    End Sub
    'SETTA IL VALORE DEI CAMPI ASSOCIANDOLI Al VALORE DELL'OGGETTO INFO
    Private Sub setta_campi()
        Try
            txtdenominazione.Text = info.descrizione_causale
            chkpred.Checked = info.predfinito
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Copies the two editable fields into info and leaves the id alone. inserisci sets the id
    ''' afterwards from the counter, and aggiorna keeps the one loaded by dettagli. If info is
    ''' Nothing, the assignment throws, the method returns False and the form is disposed.
    ''' </summary>
    Private Function setta_oggetto() As Boolean
        setta_oggetto = False
        Try
            info.descrizione_causale = txtdenominazione.Text
            info.predfinito = chkpred.Checked
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
        Return setta_oggetto
    End Function
    'NASCONDI
    Private Sub visualizza_form_griglia()
        ' Panel1 holds the grid and TableLayoutPanel1 holds the detail fields. Each action shows
        ' one and hides the other.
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

    'BOTTONI FORM
    Private Sub visualizza_bottone_inserisci()
        ' tlsinserisci and tlsmodifica are shown one at a time, so the detail view saves either as
        ' a new record or as an update.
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
    'DISTRUGGE OGGETTO
    Private Sub distruggi_oggetto_info()
        ' Only this form's reference is dropped. inserisci depends on this to know it must create
        ' a new object.
        If Not IsNothing(info) Then info = Nothing
    End Sub
#End Region

#Region "Barra superiore"

    ''' <summary>
    ''' Back returns to the grid and drops info. Anything typed in the fields is not saved.
    ''' </summary>
    Private Sub tlsindietro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsindietro.Click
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

#End Region

#Region "Barra inferiore"

    Private Sub tlsnuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsnuovo.Click
        aggiungi()
    End Sub
    Private Sub tlsdettagli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsdettagli.Click
        dettagli()
    End Sub
    Private Sub tlselimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlselimina.Click
        elimina()
    End Sub
    ''' <summary>
    ''' Reload discards the grid contents and reads every record again through carica.
    ''' </summary>
    Private Sub tlsricarica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsricarica.Click
        carica()
    End Sub
#End Region

#Region "eventi form"
    ''' <summary>
    ''' Closes the connection whenever the form closes, including closes started by the deferred
    ''' calls in carica. After that mng is set to Nothing.
    ''' </summary>
    Private Sub view_causali_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        distruggi_oggetto_info()
        mng.chiudi_connessione()
        mng = Nothing
    End Sub
    ''' <summary>
    ''' Order matters here: the layout is set first, then the grid view is shown and the detail view
    ''' hidden, and only then are the records loaded into the visible grid.
    ''' </summary>
    Private Sub view_causali_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        imposta_form()
        visualizza_form_griglia()
        nascondi_form_dettagli()
        carica()
    End Sub
    Private Sub dtgrid_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellContentClick
    End Sub

    Private Sub dtgrid_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
        ' Picker mode only. With attivadoppoclick False, a double click does nothing here.
        If dtgrid.RowCount > 0 Then
            If attivadoppoclick = True Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub

    Private Sub dtgrid_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dtgrid.KeyDown
        If dtgrid.RowCount > 0 Then
            If attivadoppoclick = True Then
                If e.KeyCode = Keys.[Enter] Then
                    ' Handled stops the grid's own Enter handling, which would otherwise move the
                    ' current cell down one row before the dialog returns.
                    e.Handled = True
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                End If
            End If
        End If
    End Sub


    Private Sub tlspulisci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlspulisci.Click
        ' Clears only what the grid shows. The database is untouched, and Ricarica brings the rows
        ' back.
        dtgrid.Rows.Clear()
    End Sub
#End Region

End Class
