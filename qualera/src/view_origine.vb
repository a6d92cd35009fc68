''' <summary>
''' Windows form that lists origine records in a grid and lets the user add, view, edit and delete
''' them through manager_bancadati. Two overlapping panels are docked to fill the form: Panel1 holds
''' the grid and TableLayoutPanel1 the detail fields, and the toolbar handlers switch which one is
''' visible. The shared info field carries one record between the detail fields and the manager:
''' dettagli fills it from the database, setta_oggetto copies the controls into it, and inserisci or
''' aggiorna save it. Each database step opens the connection, calls the manager and closes it
''' again, and many failure paths show a message and dispose the form. When attivadoppoclick is
''' True, a double click or Enter on the grid sets DialogResult to OK so a caller can use the form
''' as a picker.
''' </summary>
Public Class view_origine

    ''' <summary>
    ''' Record currently being inserted, shown or edited; it is set to Nothing between operations so
    ''' a new insert starts from a fresh object.
    ''' </summary>
    Private info As model_origine
    ''' <summary>
    ''' Created with the form and used by every database step; it is closed and released in
    ''' view_origine_FormClosed.
    ''' </summary>
    Private mng As New manager_bancadati
    ''' <summary>
    ''' Set by the caller before showing the form; only when True do double click and Enter in the
    ''' grid end the dialog with OK.
    ''' </summary>
    Public attivadoppoclick As Boolean


    Private Sub imposta_form()
        Try
            Me.Width = 340
            Me.Height = 419

            ' Both panels fill the same area, so only the visibility helpers decide whether the
            ' grid or the detail fields are seen.
            TableLayoutPanel1.Dock = Windows.Forms.DockStyle.Fill
            Panel1.Dock = Windows.Forms.DockStyle.Fill

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

#Region "PROCEDURE"
    Private Sub carica()
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The grid is emptied before connecting, so a failed reload leaves it empty rather
            ' than showing stale rows.
            dtgrid.Rows.Clear()

            If mng.apri_connessione = True Then

                Dim listarecord As New List(Of model_origine)
                listarecord = mng.elenco_record_tabella_origine

                ' The connection is closed as soon as the list is fetched, before the grid is
                ' filled.
                mng.chiudi_connessione()

                If IsNothing(listarecord) = False Then

                    For i As Integer = 0 To listarecord.Count - 1
                        ' Column 0 holds the id and column 1 the description; dettagli and elimina
                        ' read the id back from column 0, and aggiorna_griglia rewrites column 1.
                        dtgrid.Rows.Add(listarecord(i).id_origine, listarecord(i).descrizione_origine)
                    Next
                    listarecord = Nothing

                Else
                    ' Close is posted to the message queue with BeginInvoke, so it runs after the
                    ' current handler (for example Load) returns rather than in the middle of it.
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

    Private Sub inserisci()
        Try

            ' After aggiungi the field is Nothing, so a new model is created here; setta_oggetto
            ' then fills it from the controls.
            If IsNothing(info) = True Then info = New model_origine
            If setta_oggetto() = True Then

                If mng.apri_connessione = True Then

                    'INIZIO TRANSAZIONE'
                    mng.inizia_transazione()

                    ' The new id comes from the manager's counter and must be confirmed before the
                    ' row is inserted.
                    info.id_origine = mng.recupera_ultimo_contatore_record(33)

                    If mng.conferma_ultimo_contatore_record(33, info.id_origine) = False Then
                        mng.chiudi_connessione()
                        distruggi_oggetto_info()
                        ProceduraKO()
                        Me.Dispose()
                    Else
                        If mng.inserimento_record_tabella_origine(info) = True Then
                            ProceduraOk()
                            ' inserisci_griglia reads info, so it has to run before
                            ' distruggi_oggetto_info clears the field.
                            inserisci_griglia()
                            azzera_campi()
                            distruggi_oggetto_info()
                            'COMMIT DELLA TRANSAZIONE'
                            mng.conferma_transazione()
                            mng.chiudi_connessione()
                        Else
                            mng.chiudi_connessione()
                            distruggi_oggetto_info()
                            ProceduraKO()
                            Me.Dispose()
                        End If

                    End If


                Else
                    distruggi_oggetto_info()
                    function_dll.msg_Errore_connesione_database()
                    Me.Dispose()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    Private Sub aggiorna()
        Try

            ' Relies on info having been loaded by dettagli; if it is Nothing, setta_oggetto
            ' throws inside its own Try, shows the message, disposes the form and returns False,
            ' so nothing is saved.
            If setta_oggetto() = True Then

                If mng.apri_connessione() = True Then

                    If mng.aggiornamento_record_tabella_origine(info) = True Then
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
                    End If

                Else
                    function_dll.msg_Errore_connesione_database()
                    Me.Dispose()
                End If

            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    Private Sub aggiorna_griglia()
        Try
            ' Updates only the description cell of the current row, assuming the selection has not
            ' moved since dettagli opened the record; a missing CurrentCell throws and lands in
            ' the Catch.
            dtgrid(1, dtgrid.CurrentCell.RowIndex).Value = txtdenominazione.Text
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    Private Sub inserisci_griglia()
        Try
            dtgrid.Rows.Add(info.id_origine, info.descrizione_origine)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    Private Sub dettagli()
        Try
            ' With an empty grid there is no current row to read, so nothing happens.
            If dtgrid.RowCount > 0 Then
                If mng.apri_connessione() = True Then

                    info = New model_origine
                    info.id_origine = CInt(dtgrid(0, dtgrid.CurrentCell.RowIndex).Value)

                    ' The manager's returned object replaces the id-only model; Nothing means the
                    ' record was not found and the form is disposed.
                    info = mng.dettagli_record_tabella_origine(info)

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
                    End If

                Else
                    function_dll.msg_Errore_connesione_database()
                    Me.Dispose()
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

                Dim rispota_msg As DialogResult
                rispota_msg = MessageBox.Show("Sei sicuro di voler eliminare la voce selezionata?", "DrateZo", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                ' Answering No leaves before info or the connection is touched.
                If rispota_msg = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If

                info = New model_origine
                info.id_origine = CInt(dtgrid(0, dtgrid.CurrentCell.RowIndex).Value)
                If mng.apri_connessione = True Then
                    If mng.elimina_record_tabella_origine(info) = True Then
                        ProceduraOk()
                        ' The grid row is removed only after the database delete reports success.
                        ' On failure the form stays open, unlike the other operations.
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
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub
#End Region

#Region "FUNZIONI"
    Private Sub azzera_campi()
        Try
            txtdenominazione.Text = ""
            txtidsian.Text = ""
            chkoriginespecifica.Checked = False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    Private Sub setta_campi()
        Try
            txtdenominazione.Text = info.descrizione_origine
            ' An id_sian of 0 is shown as "0", not as an empty box.
            txtidsian.Text = CStr(info.id_sian)
            chkoriginespecifica.Checked = info.carica_origine_specifica
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only after every field has been copied into info; any exception shows the
    ''' message, disposes the form and returns False.
    ''' </summary>
    Private Function setta_oggetto() As Boolean
        setta_oggetto = False
        Try
            info.descrizione_origine = txtdenominazione.Text
            ' Non-numeric or empty text stores 0, so "abc" or "" gives id_sian = 0 and "12" gives
            ' 12. Numeric text that is out of range for Integer, such as "99999999999", makes CInt
            ' throw and ends in the Catch. CInt rounds halves to even, so "12.5" becomes 12.
            If IsNumeric(txtidsian.Text) = False Then
                info.id_sian = 0
            Else
                info.id_sian = CInt(txtidsian.Text)
            End If
            info.carica_origine_specifica = chkoriginespecifica.Checked
            setta_oggetto = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Function
#End Region

#Region "GESTIONE FORM"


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
    ''' Dropping the reference makes the next inserisci build a new model, so it cannot overwrite
    ''' the record last shown.
    ''' </summary>
    Private Sub distruggi_oggetto_info()
        If IsNothing(info) = False Then
            info = Nothing
        End If
    End Sub

#End Region

#Region "AZIONI"

    ''' <summary>
    ''' Releases the edited record and the manager's connection when the form closes, whatever path
    ''' led there.
    ''' </summary>
    Private Sub view_origine_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        distruggi_oggetto_info()
        mng.chiudi_connessione()
        mng = Nothing
    End Sub

    Private Sub view_origine_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The order matters: sizing and docking come first, then the grid is made visible and the
        ' details hidden, and only then are the rows loaded.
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
        ' Leaves the detail view without saving, discarding any edits held in info.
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
                ' On a form shown modally, setting DialogResult ends the dialog, and the caller
                ' can then read the grid's current row.
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub

   Private Sub dtgrid_KeyDown(sender As Object, e As KeyEventArgs) Handles dtgrid.KeyDown
        If dtgrid.RowCount > 0 Then
            If attivadoppoclick = True Then
                If e.KeyCode = Keys.Enter Then
                    ' Marking the key as handled stops the grid's own Enter handling from moving
                    ' the selection to the next row before the dialog closes.
                    e.Handled = True
                   Me.DialogResult = Windows.Forms.DialogResult.OK
                End If
            End If
        End If
   End Sub

    Private Sub dtgrid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub

    Private Sub tlspulisci_Click(sender As Object, e As EventArgs) Handles tlspulisci.Click
        ' Only empties the grid on screen; tlsricarica reloads the rows from the database.
        dtgrid.Rows.Clear()
    End Sub
#End Region


End Class
