' Shows the transport records in a grid and lets the user add, view, edit and delete them through
' a single data manager. Two overlapping areas share the form: Panel1 holds the grid and
' TableLayoutPanel1 holds the detail fields, and the handlers switch their visibility so only one
' shows at a time. The field info carries the record being worked on from the detail fields to the
' manager and is cleared after each operation. Each write opens the manager's connection, checks
' the default-flag rule, calls the manager and closes the connection. When attivadoppoclick is
' set, double-click or Enter returns DialogResult OK, so a caller can use the form as a picker.
Imports ixtelio

Public Class viewTrasporti
    ''' <summary>
    ''' Record currently loaded or being edited. dettagli and elimina set it, inserisci creates it
    ''' when it is Nothing, and distruggi_oggetto_info resets it to Nothing after every operation.
    ''' </summary>
    Private info As model_trasporto
    ''' <summary>
    ''' One manager for the whole life of the form. Each operation opens and closes its connection,
    ''' and FormClosed closes it one last time and releases it.
    ''' </summary>
    Private mng As New manager_bancadati

    ''' <summary>
    ''' Set by the caller before showing the form. When True, double-click or Enter on a row sets
    ''' DialogResult OK, which ends a modal ShowDialog so the caller can read the selected row.
    ''' </summary>
    Public attivadoppoclick As Boolean

#Region "FUNZIONI"
    ''' <summary>
    ''' Fixes the size at 451 by 451 and docks both areas to fill the form, so visibility alone
    ''' decides which one is seen.
    ''' </summary>
    Private Sub imposta_form()
        Try
            Me.Width = 451
            Me.Height = 451
            Me.TableLayoutPanel1.Dock = DockStyle.Fill
            Me.Panel1.Dock = DockStyle.Fill

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from the manager's list. Column order is id, description and default flag:
    ''' dettagli and elimina read the id from column 0, and aggiorna_griglia writes columns 1 and 2.
    ''' </summary>
    Private Sub carica()
        Try
            Me.Cursor = Cursors.WaitCursor


            ' Clearing first keeps a reload from duplicating rows.
            Me.dtgrid.Rows.Clear()

            Dim dati As List(Of model_trasporto) = New List(Of model_trasporto)
            dati = Me.mng.elenco_record_tabella_trasporto()

            ' A Nothing list counts as a failure. Close is posted with BeginInvoke so it runs
            ' after the current handler, such as Load, has returned.
            If Not IsNothing(dati) Then

                For i As Int32 = 0 To dati.Count - 1
                    Me.dtgrid.Rows.Add(dati.Item(i).id_trasporto, dati.Item(i).descrizione_trasporto, dati.Item(i).predfinito)
                Next
                dati = Nothing
            Else
                Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            End If

            Me.dtgrid.Focus()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
        End Try
    End Sub

    ''' <summary>
    ''' Puts the detail area in insert mode. Clearing info makes inserisci build a fresh model, the
    ''' Inserisci button replaces Modifica, and the fields are blanked.
    ''' </summary>
    Private Sub aggiungi()
        Try

            Me.distruggi_oggetto_info()

            Me.nascondi_form_griglia()
            Me.visualizza_form_dettagli()

            Me.visualizza_bottone_inserisci()
            Me.nascondi_bottone_modifica()

            Me.azzera_campi()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    'FUNZIONE PER CONTROLLARE SE IL RECORD PREDEFINITO L'UTENTE CI PROVA A INSERIRLO GIA ESISTERE
    Private Function recordpredefinito_giainserito() As Boolean
        ' Returns True whenever the save must be blocked: when the manager reports that table
        ' trasporti already has a default record, or when it reports an error, in which case the
        ' form is also disposed. Any value not listed below leaves the result False.
        Dim result As Boolean = False
        Try
            Select Case Me.mng.record_predefinito("trasporti", "id_trasporto", Me.info.id_trasporto, "ppred")
                Case view_record_predefinito.predefinito_giainserito
                    msg_Errore_campo_predefinito()
                    result = True
                    Return result
                Case view_record_predefinito.nessun_record
                    result = False
                    Return result
                Case view_record_predefinito.errore
                    result = True
                    Me.Dispose()
                    Return result
            End Select

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical + vbOKOnly, "DrateZo")
            result = True
            Me.Dispose()
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Saves a new record. The id is taken from the table counter inside a transaction, and the
    ''' transaction is committed only after the insert succeeds.
    ''' </summary>
    Private Sub inserisci()
        Try

            ' After aggiungi info is Nothing, so a new model receives the field values.
            If IsNothing(Me.info) Then
                Me.info = New model_trasporto
            End If


            If Me.setta_oggetto() = True Then
                If Me.mng.apri_connessione() = True Then
                    Me.mng.inizia_transazione()
                    ' The counter value becomes the new id. If it returns 12, the row is inserted
                    ' with id 12 and the grid row added afterwards shows 12.
                    Me.info.id_trasporto = Me.mng.recupera_ultimo_contatore_record(ContatoreTabella.Trasporto)
                    If Me.mng.conferma_ultimo_contatore_record(ContatoreTabella.Trasporto, Me.info.id_trasporto) = False Then
                        Me.mng.chiudi_connessione()
                        Me.distruggi_oggetto_info()
                        ProceduraKO()
                        Me.Dispose()
                    End If

                    '  CONTROLLO SE IL RECORD DA INSERIRE DOVREBBE ESSERE PREDEFINITO, MA UN RECORD PREDEFINITO E' GIa PRESENTE
                    If Me.info.predfinito = True Then
                        If recordpredefinito_giainserito() = True Then
                            Me.mng.chiudi_connessione()
                            Me.distruggi_oggetto_info()
                            Exit Sub
                        End If
                    End If

                    ' inserisci_griglia reads info, so it must run before distruggi_oggetto_info.
                    ' The fields are blanked so the user can enter another record without leaving
                    ' insert mode.
                    If Me.mng.inserimento_record_tabella_trasporto(Me.info) = True Then
                        ProceduraOk()
                        Me.inserisci_griglia()
                        Me.azzera_campi()
                        Me.distruggi_oggetto_info()
                        mng.conferma_transazione()
                        Me.mng.chiudi_connessione()
                    Else
                        Me.mng.chiudi_connessione()
                        Me.distruggi_oggetto_info()
                        ProceduraKO()
                        Me.Dispose()
                    End If
                Else
                    Me.distruggi_oggetto_info()
                    msg_Errore_connesione_database()
                    Me.Dispose()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Saves changes to the record loaded by dettagli. setta_oggetto writes into info, so info must
    ''' already be set. No transaction is opened here.
    ''' </summary>
    Private Sub aggiorna()
        Try
            If Me.setta_oggetto() = True Then
                If Me.mng.apri_connessione() = True Then
                    Dim esito As Boolean
                    If Me.info.predfinito = True Then
                        '  CONTROLLO SE IL RECORD DA INSERIRE DOVREBBE ESSERE PREDEFINITO, MA UN RECORD PREDEFINITO E' GIa PRESENTE
                        If recordpredefinito_giainserito() = True Then
                            Me.mng.chiudi_connessione()
                            Exit Sub
                        End If
                    End If

                    esito = Me.mng.aggiornamento_record_tabella_trasporto(Me.info)
                    If esito = True Then
                        ProceduraOk()
                        ' On success the view returns to the grid and the current row is updated
                        ' in place instead of reloading.
                        Me.nascondi_form_dettagli()
                        Me.visualizza_form_griglia()
                        Me.aggiorna_griglia()

                        Me.distruggi_oggetto_info()
                        Me.mng.chiudi_connessione()
                    Else
                        Me.distruggi_oggetto_info()
                        Me.mng.chiudi_connessione()
                        ProceduraKO()
                        Me.Dispose()
                    End If
                Else
                    msg_Errore_connesione_database()
                    Me.Dispose()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Copies the text box and check box, not info, into the row of the current cell. It relies on
    ''' the current cell still being on the row that dettagli opened.
    ''' </summary>
    Private Sub aggiorna_griglia()
        Try
            Me.dtgrid.Item(1, Me.dtgrid.CurrentCell.RowIndex).Value = Me.txtdenominazione.Text
            Me.dtgrid.Item(2, Me.dtgrid.CurrentCell.RowIndex).Value = Me.chkpred.Checked

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Appends a row built from info, so info must still be set when this is called.
    ''' </summary>
    Private Sub inserisci_griglia()
        Try
            Me.dtgrid.Rows.Add(Me.info.id_trasporto, Me.info.descrizione_trasporto, Me.info.predfinito)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Loads the full record whose id is in column 0 of the current row. If the manager returns
    ''' Nothing, the form is disposed. Otherwise the detail area opens in edit mode with Modifica
    ''' visible.
    ''' </summary>
    Private Sub dettagli()
        Try
            If Me.dtgrid.RowCount > 0 Then
                If Me.mng.apri_connessione() = True Then
                    Me.info = New model_trasporto
                    Me.info.id_trasporto = Me.dtgrid.Item(0, Me.dtgrid.CurrentCell.RowIndex).Value
                    Me.info = Me.mng.dettagli_record_tabella_trasporto(Me.info)
                    If Not IsNothing(Me.info) Then
                        Me.visualizza_form_dettagli()
                        Me.nascondi_form_griglia()
                        Me.nascondi_bottone_inserisci()
                        Me.visualizza_bottone_modifica()
                        Me.setta_campi()
                        Me.mng.chiudi_connessione()
                    Else
                        Me.distruggi_oggetto_info()
                        Me.mng.chiudi_connessione()

                        Me.Dispose()
                    End If
                Else
                    msg_Errore_connesione_database()
                    Me.Dispose()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the selected record after a Yes/No confirmation, and only the id is passed to the
    ''' manager. When the delete fails, a message is shown but the form stays open.
    ''' </summary>
    Private Sub elimina()
        Try
            If Me.dtgrid.RowCount > 0 Then

                Dim esiste As DialogResult = MessageBox.Show("Sei sicuro di voler eliminare la voce selezionata?", "DrateZo", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                If esiste = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If

                Me.info = New model_trasporto
                Me.info.id_trasporto = Me.dtgrid.Item(0, Me.dtgrid.CurrentCell.RowIndex).Value
                If Me.mng.apri_connessione() = True Then
                    If Me.mng.elimina_record_tabella_trasporto(Me.info) = True Then
                        ProceduraOk()
                        ' Removes CurrentRow, the same row whose id was read above, so the grid
                        ' matches the table without a reload.
                        Me.dtgrid.Rows.Remove(Me.dtgrid.CurrentRow)
                        Me.distruggi_oggetto_info()
                        Me.mng.chiudi_connessione()
                    Else
                        Me.distruggi_oggetto_info()
                        Me.mng.chiudi_connessione()
                        ProceduraKO()
                    End If
                Else
                    msg_Errore_connesione_database()
                    Me.Dispose()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Blanks the two detail fields for a new entry.
    ''' </summary>
    Private Sub azzera_campi()
        Try
            Me.txtdenominazione.Text = ""
            Me.chkpred.Checked = False


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Fills the detail fields from the record loaded in info.
    ''' </summary>
    Private Sub setta_campi()
        Try
            Me.txtdenominazione.Text = Me.info.descrizione_trasporto
            Me.chkpred.Checked = Me.info.predfinito

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Copies the two detail fields into info. It returns False only if an exception is caught, and
    ''' in that case the callers skip the save.
    ''' </summary>
    Private Function setta_oggetto() As Boolean
        Dim result As Boolean = False
        Try
            Me.info.descrizione_trasporto = Me.txtdenominazione.Text
            Me.info.predfinito = Me.chkpred.Checked

            result = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
        Return result
    End Function

    ''' <summary>
    ''' These show and hide pairs switch between the grid area and the detail area, and between the
    ''' Inserisci and Modifica buttons.
    ''' </summary>
    Private Sub visualizza_form_griglia()
        Me.Panel1.Visible = True
    End Sub

    Private Sub nascondi_form_griglia()
        Me.Panel1.Visible = False
    End Sub

    Private Sub visualizza_form_dettagli()
        Me.TableLayoutPanel1.Visible = True
    End Sub

    Private Sub nascondi_form_dettagli()
        Me.TableLayoutPanel1.Visible = False
    End Sub

    Private Sub visualizza_bottone_inserisci()
        Me.tlsinserisci.Visible = True
    End Sub

    Private Sub nascondi_bottone_inserisci()
        Me.tlsinserisci.Visible = False
    End Sub

    Private Sub visualizza_bottone_modifica()
        Me.tlsmodifica.Visible = True
    End Sub

    Private Sub nascondi_bottone_modifica()
        Me.tlsmodifica.Visible = False
    End Sub

    ''' <summary>
    ''' Resets info to Nothing. It does nothing when info is already Nothing.
    ''' </summary>
    Private Sub distruggi_oggetto_info()
        If Not IsNothing(Me.info) Then
            Me.info = Nothing
        End If
    End Sub

#End Region
#Region "BOTTONI"
    ''' <summary>
    ''' Returns to the grid without saving and discards any record held in info.
    ''' </summary>
    Private Sub tlsindietro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsindietro.Click
        Me.distruggi_oggetto_info()
        Me.visualizza_form_griglia()
        Me.nascondi_form_dettagli()
    End Sub

    ''' <summary>
    ''' Saves the record entered after Nuovo.
    ''' </summary>
    Private Sub tlsinserisci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsinserisci.Click
        Me.inserisci()
    End Sub

    ''' <summary>
    ''' Saves the changes made after Dettagli.
    ''' </summary>
    Private Sub tlsmodifica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsmodifica.Click
        Me.aggiorna()
    End Sub

    Private Sub tlsnuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsnuovo.Click
        Me.aggiungi()
    End Sub

    Private Sub tlsdettagli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsdettagli.Click
        Me.dettagli()
    End Sub

    Private Sub tlselimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlselimina.Click
        Me.elimina()
    End Sub

    Private Sub tlsricarica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsricarica.Click
        Me.carica()
    End Sub

    ''' <summary>
    ''' After this the manager is Nothing, so no operation can run on a closed form.
    ''' </summary>
    Private Sub viewTrasporti_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.distruggi_oggetto_info()
        Me.mng.chiudi_connessione()
        Me.mng = Nothing
    End Sub

    ''' <summary>
    ''' The layout and visibility are set before loading, so the grid is visible when carica fills
    ''' it.
    ''' </summary>
    Private Sub viewTrasporti_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.imposta_form()
        Me.visualizza_form_griglia()
        Me.nascondi_form_dettagli()
        Me.carica()
    End Sub

    ''' <summary>
    ''' With at least one row and the flag set, double-click returns OK to the caller. With the flag
    ''' off, double-click does nothing, and details open only through tlsdettagli.
    ''' </summary>
    Private Sub dtgrid_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
        If Me.dtgrid.RowCount > 0 Then
            If Me.attivadoppoclick = True Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If

    End Sub

    ''' <summary>
    ''' Marking Enter as handled stops the grid from moving to the next row first, so the caller
    ''' sees the row the user pressed Enter on.
    ''' </summary>
    Private Sub dtgrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtgrid.KeyDown
        If Me.dtgrid.RowCount > 0 Then
            If Me.attivadoppoclick = True Then
                If e.KeyCode = Keys.Enter Then
                    e.Handled = True
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Empties only the displayed grid and leaves the database untouched. tlsricarica loads the
    ''' rows again.
    ''' </summary>
    Private Sub tlspulisci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlspulisci.Click
        Me.dtgrid.Rows.Clear()
    End Sub

#End Region

    Private Sub dtgrid_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub
End Class
