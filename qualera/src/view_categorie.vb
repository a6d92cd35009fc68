''' <summary>
''' Manages a list of categories in one form that switches between a grid panel (Panel1) and a
''' details panel (TableLayoutPanel1). carica fills the grid from the manager. dettagli loads one
''' record into info and the text boxes, after which tlsmodifica runs aggiorna; aggiungi clears info
''' and the fields so that tlsinserisci runs inserisci. info is the record these steps share:
''' aggiorna needs it set by dettagli, and it is released after each successful save or on going
''' back. Database operations open the manager's connection and close it on their normal paths, and
''' most failures show a message and dispose the form. With attivadoppoclick set, the grid also
''' works as a picker that ends the dialog with OK.
''' </summary>
Public Class view_categorie

    ''' <summary>
    ''' Record shared between dettagli, aggiorna and inserisci. Nothing means no record is being
    ''' edited, and aggiorna then does nothing.
    ''' </summary>
    Private info As model_categorie
    ''' <summary>
    ''' Connection manager created with the form and set to Nothing in FormClosed, so nothing can
    ''' use it after the form closes.
    ''' </summary>
    Private mng As New manager_bancadati
	''' <summary>
	''' When True, a double-click or Enter on a non-empty grid sets DialogResult to OK. When False,
	''' both events are ignored.
	''' </summary>
	public attivadoppoclick as boolean

    Private Sub imposta_form()

            Try

                ' Both panels are docked to fill the form, and the visualizza_/nascondi_ helpers
                ' keep only one visible at a time.
                Me.Width = 340
                Me.Height = 419
                TableLayoutPanel1.Dock = DockStyle.Fill
                Panel1.Dock = DockStyle.Fill

            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
                Dispose()
            End Try

    End Sub

    Private Sub carica()

            Dim lista As List(Of model_categorie)

            Try

                Cursor = Cursors.WaitCursor
                ' Rows are cleared first so that a reload from tlsricarica replaces the grid
                ' rather than appending duplicate rows.
                dtgrid.Rows.Clear()
                If mng.apri_connessione Then

                    lista = New List(Of model_categorie)
                    lista = mng.elenco_record_tabella_categorie

                    ' The connection is closed right after the read and before the grid is filled,
                    ' so it is not held open while rows are added.
                    mng.chiudi_connessione()

                    If Not IsNothing(lista) Then

                        ' Column 0 gets the id and column 1 the description. dettagli and elimina
                        ' read the id back from column 0, and aggiorna_griglia writes to column 1.
                        For i = 0 To lista.Count - 1
                            dtgrid.Rows.Add(lista(i).id_categoria, lista(i).descrizione_categoria)
                        Next
                        lista = Nothing

                    Else
                        ' A Nothing list closes the form. Close is queued with BeginInvoke so that
                        ' it runs after the current handler returns, because carica is called from
                        ' Load as well as from a button.
                        BeginInvoke(New MethodInvoker(AddressOf Close))
                    End If


                Else
                    function_dll.msg_Errore_connesione_database()
                    BeginInvoke(New MethodInvoker(AddressOf Close))
                End If
                ' Focus goes to the grid so that the grid's KeyDown handler receives Enter
                ' straight away.
                dtgrid.Focus()
                Cursor = Cursors.Default

            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
                BeginInvoke(New MethodInvoker(AddressOf Close))
            End Try

    End Sub

    Private Sub aggiungi()

            Try

                ' Dropping info makes inserisci create a fresh model_categorie instead of reusing
                ' a record opened by dettagli.
                distruggi_oggetto_info()

                nascondi_form_griglia()
                visualizza_form_dettagli()
                ' Showing tlsinserisci and hiding tlsmodifica puts the details panel into insert
                ' mode; dettagli does the reverse.
                visualizza_bottone_inserisci()
                nascondi_bottone_modifica()

                azzera_campi()


            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
                Dispose()
            End Try

    End Sub

    Private Sub inserisci()

            Try

                ' info is normally Nothing here because aggiungi cleared it.
                If IsNothing(info) Then
                    info = New model_categorie
                End If

                If setta_oggetto() Then

                    If mng.apri_connessione Then

                        ' The counter read, its confirmation and the insert all happen after
                        ' inizia_transazione. conferma_transazione is called only on the success
                        ' path below.
                        mng.inizia_transazione()

                        ' The new id comes from counter 15 of the manager and must be confirmed
                        ' before use. If confirmation fails, the form is disposed without
                        ' inserting.
                        info.id_categoria = mng.recupera_ultimo_contatore_record(15)

                        If Not mng.conferma_ultimo_contatore_record(15, info.id_categoria) Then
                            mng.chiudi_connessione()
                            distruggi_oggetto_info()
                            ProceduraKO()
                            Dispose()
                            Exit Sub
                        End If

                        If mng.inserimento_record_tabella_categorie(info) Then
                            ' On success the row is added to the grid before azzera_campi and
                            ' distruggi_oggetto_info run, because inserisci_griglia reads info.
                            ' The details panel stays open with empty fields, ready for another
                            ' entry.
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
                            Dispose()
                            Exit Sub
                        End If


                    Else
                        distruggi_oggetto_info()
                        function_dll.msg_Errore_connesione_database()
                        Dispose()
                        Exit Sub
                    End If

                End If

            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
                mng.chiudi_connessione()
                Dispose()
            End Try

    End Sub

    Private Sub aggiorna()

            Try

                ' Without a record loaded by dettagli there is nothing to update, so the click is
                ' ignored.
                If IsNothing(info) Then
                    Exit Sub
                End If

                If setta_oggetto() Then

                    If mng.apri_connessione Then

                        If mng.aggiornamento_record_tabella_categorie(info) Then
                            ProceduraOk()
                            ' After saving, the form returns to the grid and copies the changed
                            ' description into the row.
                            nascondi_form_dettagli()
                            visualizza_form_griglia()
                            aggiorna_griglia()
                            distruggi_oggetto_info()
                            mng.chiudi_connessione()
                        Else
                            distruggi_oggetto_info()
                            mng.chiudi_connessione()
                            ProceduraKO()
                            Dispose()
                            Exit Sub
                        End If

                    Else
                        function_dll.msg_Errore_connesione_database()
                        Dispose()
                        Exit Sub
                    End If

                End If

            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
                Dispose()
            End Try

    End Sub

    Private Sub aggiorna_griglia()


            Try

                ' Writes the description into column 1 of the current grid row. This relies on the
                ' current cell still being the row that dettagli opened, since the grid stays
                ' hidden during editing.
                dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value = txtdenominazione.Text

            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
                Dispose()
            End Try


    End Sub

    Private Sub inserisci_griglia()

            Try
                ' Reads info, so in inserisci it must run before distruggi_oggetto_info.
                dtgrid.Rows.Add(info.id_categoria, info.descrizione_categoria)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
                Dispose()
            End Try

    End Sub


    Private Sub dettagli()

            Try

                ' An empty grid has no current row to read, so the click does nothing.
                If dtgrid.RowCount > 0 Then

                    If mng.apri_connessione Then

                        info = New model_categorie
                        ' Only the id from column 0 is set here. dettagli_record_tabella_categorie
                        ' returns the full record, which replaces info.
                        info.id_categoria = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value

                        info = mng.dettagli_record_tabella_categorie(info)
                        ' A Nothing result disposes the form without showing a message.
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
                            Dispose()
                            Exit Sub
                        End If


                    Else
                        function_dll.msg_Errore_connesione_database()
                        Dispose()
                        Exit Sub
                    End If

                End If

            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
                Dispose()
            End Try

    End Sub

    Private Sub elimina()

            Dim scelta As DialogResult

            Try

                If dtgrid.RowCount > 0 Then

                    ' Answering No leaves both the grid and the database unchanged.
                    scelta = MessageBox.Show("Sei sicuro di voler eliminare la voce selezionata?", "DrateZo", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                    If scelta = Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If

                    info = New model_categorie
                    info.id_categoria = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value

                    If mng.apri_connessione Then

                        If mng.elimina_record_tabella_categorie(info) Then
                            ProceduraOk()
                            ' The grid row is removed only after the database delete succeeds. On
                            ' failure the row stays and the form remains open, unlike the other
                            ' operations.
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
                        Dispose()
                        Exit Sub
                    End If

                End If

            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
                Dispose()
            End Try

    End Sub

    Private Sub azzera_campi()

            Try


                ' Both fields are emptied so that the next insert starts blank.
                txtdenominazione.Text = ""
                txtidsian.Text = ""
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
                Dispose()
            End Try

    End Sub

    Private Sub setta_campi()

            Try


                txtdenominazione.Text = info.descrizione_categoria
                ' id_sian is shown as text; setta_oggetto converts it back into a number.
                txtidsian.Text = info.id_sian

            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
                Dispose()
            End Try

    End Sub

    Private Function setta_oggetto() As Boolean

        setta_oggetto=false

            Try

                ' Copies the text boxes into info, which must already exist; inserisci creates it
                ' and dettagli loads it.
                info.descrizione_categoria = txtdenominazione.Text

                ' A non-numeric id_sian, including an empty box, is stored as 0. For example, "12"
                ' is stored as 12 and "abc" as 0.
                If Not IsNumeric(txtidsian.Text) Then
                    info.id_sian = 0
                Else
                    info.id_sian = txtidsian.Text
                End If

                ' This line is reached only when no exception occurred. After an exception the
                ' form is disposed and False is returned.
                setta_oggetto=true

            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
                Dispose()
            End Try
        return setta_oggetto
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

    Private Sub distruggi_oggetto_info()
        ' Only this form's reference is dropped; the record object itself is not disposed.
        If Not IsNothing(info) Then
            info = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Releases the shared record, closes the connection and drops the manager.
    ''' </summary>
    Private Sub view_categorie_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        distruggi_oggetto_info()
        mng.chiudi_connessione()
        mng = Nothing
    End Sub

    ''' <summary>
    ''' The grid panel is shown and the details panel hidden before loading, so the form opens in
    ''' list mode.
    ''' </summary>
    Private Sub view_categorie_Load(sender As Object, e As EventArgs) Handles MyBase.Load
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

    ''' <summary>
    ''' Going back discards the edited record without saving. The text boxes keep their values until
    ''' the next aggiungi or dettagli.
    ''' </summary>
    Private Sub tlsindietro_Click(sender As Object, e As EventArgs) Handles tlsindietro.Click
        distruggi_oggetto_info()
        visualizza_form_griglia()
        nascondi_form_dettagli()
    End Sub

    Private Sub tlsinserisci_Click(sender As Object, e As EventArgs) Handles tlsinserisci.Click
        inserisci()
    End Sub

	Private Sub dtgrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
        If dtgrid.RowCount > 0 Then
			If attivadoppoclick Then
				' On a form shown with ShowDialog, setting DialogResult closes the form.
				DialogResult = Windows.Forms.DialogResult.OK
			End If
        End If
	End Sub

	Private Sub dtgrid_KeyDown(sender As Object, e As KeyEventArgs) Handles dtgrid.KeyDown
        If dtgrid.RowCount > 0 Then
			If attivadoppoclick Then
	    		If e.KeyCode = Keys.Enter Then
                    ' Handled stops the grid's own Enter handling, which would otherwise move the
                    ' selection to the next row.
                    e.Handled = True
	    			DialogResult = Windows.Forms.DialogResult.OK
                End If
            End If
        End If
	End Sub

    Private Sub dtgrid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub

    Private Sub tlspulisci_Click(sender As Object, e As EventArgs) Handles tlspulisci.Click
        ' Only empties the grid. The database is untouched, and tlsricarica reloads the rows.
        dtgrid.Rows.Clear()
    End Sub
End Class
