' Drives a Windows Forms screen that lists registro records in a grid and switches between that
' grid and a detail panel to add, edit or delete one record. Each database action opens the
' connection through the shared manager_bancadati instance, does its work and closes it again,
' while the private info object carries one record between the detail fields and the manager.
' Toolbar clicks call the action methods. A new record takes its id from a counter inside a
' transaction, and saving with the default flag checked first asks the manager whether another
' default record exists. When attivadoppoclick is set, a double click or Enter in the grid sets
' DialogResult to OK.
Imports ixtelio
Public Class view_registro
    ' Variabili Private
    Private info As model_registro
    ''' <summary>
    ''' One manager shared by every action; its connection is opened and closed per operation and
    ''' closed once more on FormClosed before the reference is released.
    ''' </summary>
    Private mng As New manager_bancadati
    ' Variabili Pubbliche
    Public attivadoppoclick As Boolean

    Private Sub imposta_form()
        Try
            Me.Width = 451
            Me.Height = 451
            ' Both panels fill the same area, so only one is meant to be visible at a time,
            ' toggled by the visualizza and nascondi methods.
            TableLayoutPanel1.Dock = DockStyle.Fill
            Panel1.Dock = DockStyle.Fill
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Dispose()
        End Try
    End Sub

    Private Sub carica()
        Try
            Cursor = Cursors.WaitCursor
            ' Cleared first so that a reload from tlsricarica replaces the rows instead of
            ' appending duplicates.
            dtgrid.Rows.Clear()
            Dim connesso As Boolean
            connesso = mng.apri_connessione
            If connesso = True Then
                Dim elenco As New List(Of model_registro)
                elenco = mng.elenco_record_tabella_registro
                ' The connection is closed as soon as the list is read, before the grid is filled.
                mng.chiudi_connessione()
                If Not IsNothing(elenco) Then
                    For n = 0 To elenco.Count - 1
                        ' Column order is id, descrizione, predefinito: dettagli and elimina read
                        ' the id from column 0, and aggiorna_griglia writes columns 1 and 2.
                        dtgrid.Rows.Add(elenco.Item(n).id_registro, elenco.Item(n).descrizione, elenco.Item(n).predefinito)
                    Next
                    elenco = Nothing
                Else
                    ' A Nothing list is treated as a failure. BeginInvoke posts Close to the
                    ' message queue, so the form closes after the current handler, including Load,
                    ' has returned.
                    BeginInvoke(New MethodInvoker(AddressOf Close))
                End If
            Else
                msg_Errore_connesione_database()
                BeginInvoke(New MethodInvoker(AddressOf Close))
            End If
            dtgrid.Focus()
            Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            BeginInvoke(New MethodInvoker(AddressOf Close))
        End Try
    End Sub

    Private Sub aggiungi()
        Try
            ' Clearing info makes inserisci build a fresh model_registro, so a new record never
            ' reuses the id of one opened earlier.
            distruggi_oggetto_info()
            nascondi_form_griglia()
            visualizza_form_dettagli()
            ' Only the insert button is shown, so saving from this panel goes through inserisci
            ' and not aggiorna.
            visualizza_bottone_inserisci()
            nascondi_bottone_modifica()
            azzera_campi()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Returns True whenever saving must stop: another default record already exists (a message is
    ''' shown), the manager reports an error, or an exception occurs. Only nessun_record, or a value
    ''' matching no case, gives False. Both callers open the connection before calling it.
    ''' </summary>
    Private Function recordpredefinito_giainserito() As Boolean
        Dim risultato As Boolean
        risultato = False
        Try
            Dim errore As Byte
            ' Asks the manager about the default flag in registro_movimenti, keyed on id_registro
            ' with the current record's id.
            errore = mng.record_predefinito("registro_movimenti", "id_registro", info.id_registro, "predr")
            Select Case errore
                Case view_record_predefinito.predefinito_giainserito
                    msg_Errore_campo_predefinito()
                    risultato = True
                    Return risultato
                Case view_record_predefinito.nessun_record
                    risultato = False
                    Return risultato
                Case view_record_predefinito.errore
                    risultato = True
                    Return risultato
            End Select
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            risultato = True
            Dispose()
        End Try
        Return risultato
    End Function

    Private Sub inserisci()
        Try
            If IsNothing(info) Then
                info = New model_registro
            End If
            ' setta_oggetto copies the detail fields into info and returns False only after an
            ' exception, when the form is already being disposed.
            If setta_oggetto() = True Then
                If mng.apri_connessione = True Then
                    ' The transaction starts before the counter is read, and conferma_transazione
                    ' is reached only after a successful insert.
                    mng.inizia_transazione()
                    ' COMMIT RECUPERO CONTATORE
                    info.id_registro = mng.recupera_ultimo_contatore_record(40)
                    If mng.conferma_ultimo_contatore_record(40, info.id_registro) = False Then
                        mng.chiudi_connessione()
                        distruggi_oggetto_info()
                        ProceduraKO()
                        Dispose()
                        Return
                    End If
                    ' The default check runs only when the checkbox is ticked; records not marked
                    ' default skip that query.
                    If info.predefinito = True Then
                        If recordpredefinito_giainserito() = True Then
                            mng.chiudi_connessione()
                            distruggi_oggetto_info()
                            ' The detail panel stays open, so the user can untick the default flag
                            ' and save again; the next call builds a new info.
                            Return
                        End If
                    End If
                    If mng.inserimento_record_tabella_registro(info) = True Then
                        ProceduraOk()
                        ' inserisci_griglia reads info, so it must run before
                        ' distruggi_oggetto_info clears it.
                        inserisci_griglia()
                        ' Fields are cleared while the detail panel stays visible, allowing
                        ' several inserts in a row.
                        azzera_campi()
                        distruggi_oggetto_info()
                        mng.conferma_transazione()
                        mng.chiudi_connessione()
                    Else
                        mng.chiudi_connessione()
                        distruggi_oggetto_info()
                        ProceduraKO()
                        Dispose()
                        Return
                    End If
                Else
                    distruggi_oggetto_info()
                    msg_Errore_connesione_database()
                    Dispose()
                    Return
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Dispose()
        End Try
    End Sub

    Private Sub aggiorna()
        Try
            ' Uses the info loaded by dettagli, so the update keeps the id of the record that was
            ' opened.
            If setta_oggetto() = True Then
                If mng.apri_connessione = True Then
                    If info.predefinito = True Then
                        If recordpredefinito_giainserito() = True Then
                            mng.chiudi_connessione()
                            Return
                        End If
                    End If
                    If mng.aggiornamento_record_tabella_registro(info) = True Then
                        ProceduraOk()
                        nascondi_form_dettagli()
                        visualizza_form_griglia()
                        ' Writes back to the grid's current row, the one dettagli took the id
                        ' from, while the grid was hidden behind the detail panel.
                        aggiorna_griglia()
                        distruggi_oggetto_info()
                        mng.chiudi_connessione()
                    Else
                        distruggi_oggetto_info()
                        mng.chiudi_connessione()
                        ProceduraKO()
                        Dispose()
                        Return
                    End If
                Else
                    msg_Errore_connesione_database()
                    Dispose()
                    Return
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Dispose()
        End Try
    End Sub

    Private Sub aggiorna_griglia()
        Try
            ' Only description and default flag appear in the grid; the other flags exist only in
            ' the record.
            dtgrid(1, dtgrid.CurrentCell.RowIndex).Value = txtdenominazione.Text
            dtgrid(2, dtgrid.CurrentCell.RowIndex).Value = chkpred.Checked
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Dispose()
        End Try
    End Sub

    Private Sub inserisci_griglia()
        Try
            ' Appends at the end of the grid using the counter id just assigned.
            dtgrid.Rows.Add(info.id_registro, info.descrizione, info.predefinito)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Dispose()
        End Try
    End Sub

    Private Sub dettagli()
        Try
            ' With an empty grid, nothing happens and no message is shown.
            If dtgrid.RowCount > 0 Then
                If mng.apri_connessione = True Then
                    info = New model_registro
                    ' Only the id is taken from column 0. The manager fills in the rest and
                    ' returns Nothing on failure, which disposes the form.
                    info.id_registro = CInt(dtgrid(0, dtgrid.CurrentCell.RowIndex).Value)
                    info = mng.dettagli_record_tabella_registro(info)
                    If Not IsNothing(info) Then
                        visualizza_form_dettagli()
                        nascondi_form_griglia()
                        ' The edit button replaces the insert button, so saving from this panel
                        ' goes through aggiorna.
                        nascondi_bottone_inserisci()
                        visualizza_bottone_modifica()
                        setta_campi()
                        mng.chiudi_connessione()
                    Else
                        distruggi_oggetto_info()
                        mng.chiudi_connessione()
                        Dispose()
                        Return
                    End If
                Else
                    msg_Errore_connesione_database()
                    Dispose()
                    Return
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Dispose()
        End Try
    End Sub

    Private Sub elimina()
        Try
            Dim risposta As DialogResult
            If dtgrid.RowCount > 0 Then
                risposta = MessageBox.Show("Sei sicuro di voler eliminare la voce selezionata?", "DrateZo", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                If risposta = Windows.Forms.DialogResult.No Then
                    ' Declining returns before any database access.
                    Return
                End If
                info = New model_registro
                info.id_registro = CInt(dtgrid(0, dtgrid.CurrentCell.RowIndex).Value)
                If mng.apri_connessione = True Then
                    If mng.elimina_record_tabella_registro(info) = True Then
                        ProceduraOk()
                        ' The row is removed only after the manager reports success. On failure
                        ' the form stays open, unlike the other actions.
                        dtgrid.Rows.Remove(dtgrid.CurrentRow)
                        distruggi_oggetto_info()
                        mng.chiudi_connessione()
                    Else
                        distruggi_oggetto_info()
                        mng.chiudi_connessione()
                        ProceduraKO()
                    End If
                Else
                    msg_Errore_connesione_database()
                    Dispose()
                    Return
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Dispose()
        End Try
    End Sub


    ''' <summary>
    ''' Resets every detail field, including the flags that are not shown in the grid.
    ''' </summary>
    Private Sub azzera_campi()
        Try
            txtdenominazione.Text = ""
            chklotto.Checked = False
            chkolive.Checked = False
            chkrecipienti.Checked = False
            chksansa.Checked = False
            chkpred.Checked = False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Dispose()
        End Try
    End Sub

    Private Sub setta_campi()
        Try
            txtdenominazione.Text = info.descrizione
            chklotto.Checked = info.lotto_confezionamento
            chkolive.Checked = info.olive
            chkrecipienti.Checked = info.recipienti
            chksansa.Checked = info.sansa
            chkpred.Checked = info.predefinito
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Requires info to be set; aggiungi leaves it Nothing, which is why inserisci creates it
    ''' first.
    ''' </summary>
    Private Function setta_oggetto() As Boolean
        Dim risultato As Boolean = False
        Try
            info.descrizione = txtdenominazione.Text
            info.lotto_confezionamento = chklotto.Checked
            info.olive = chkolive.Checked
            info.recipienti = chkrecipienti.Checked
            info.sansa = chksansa.Checked
            info.predefinito = chkpred.Checked
            risultato = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Dispose()
        End Try
        Return risultato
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
        If Not IsNothing(info) Then
            info = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Goes back to the grid and discards the record without saving it.
    ''' </summary>
    Private Sub tlsindietro_Click(sender As System.Object, e As System.EventArgs) Handles tlsindietro.Click
        distruggi_oggetto_info()
        visualizza_form_griglia()
        nascondi_form_dettagli()
    End Sub

    Private Sub tlsinserisci_Click(sender As System.Object, e As System.EventArgs) Handles tlsinserisci.Click
        inserisci()
    End Sub

    Private Sub tlsmodifica_Click(sender As System.Object, e As System.EventArgs) Handles tlsmodifica.Click
        aggiorna()
    End Sub

    Private Sub tlsnuovo_Click(sender As System.Object, e As System.EventArgs) Handles tlsnuovo.Click
        aggiungi()
    End Sub

    Private Sub tlsdettagli_Click(sender As System.Object, e As System.EventArgs) Handles tlsdettagli.Click
        dettagli()
    End Sub

    Private Sub tlselimina_Click(sender As System.Object, e As System.EventArgs) Handles tlselimina.Click
        elimina()
    End Sub

    Private Sub tlsricarica_Click(sender As System.Object, e As System.EventArgs) Handles tlsricarica.Click
        carica()
    End Sub

    ''' <summary>
    ''' Closing the connection here also covers any action that returned early while the connection
    ''' was still open.
    ''' </summary>
    Private Sub view_registro_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        distruggi_oggetto_info()
        mng.chiudi_connessione()
        mng = Nothing
    End Sub

    ''' <summary>
    ''' Layout and panel visibility are set before carica, so the grid is visible while its rows are
    ''' loaded.
    ''' </summary>
    Private Sub view_registro_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        imposta_form()
        visualizza_form_griglia()
        nascondi_form_dettagli()
        carica()
    End Sub

    Private Sub dtgrid_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
        If dtgrid.RowCount > 0 Then
            If attivadoppoclick = True Then
                ' Has no effect on an empty grid, so a choice always refers to an existing row.
                DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub

    Private Sub dtgrid_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dtgrid.KeyDown
        If dtgrid.RowCount > 0 Then
            If attivadoppoclick = True Then
                If e.KeyCode = Keys.Enter Then
                    ' Marking the key handled stops the grid from moving to the next row on Enter,
                    ' so the current row stays the chosen one.
                    e.Handled = True
                    DialogResult = Windows.Forms.DialogResult.OK
                End If
            End If
        End If
    End Sub

    Private Sub dtgrid_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub

    Private Sub tlspulisci_Click(sender As System.Object, e As System.EventArgs) Handles tlspulisci.Click
        ' Only empties the grid view; the table is untouched and tlsricarica reloads it.
        dtgrid.Rows.Clear()

    End Sub
End Class
