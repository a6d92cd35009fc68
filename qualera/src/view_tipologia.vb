' Shows a grid of id and description records loaded through manager_bancadati and a detail panel
' for adding or editing a description, with toolbar buttons to delete, reload and clear the grid.
' The two panels fill the same area and take turns being visible. The info field carries the
' record being worked on from aggiungi or dettagli to inserisci or aggiorna. Each database step
' opens a connection, makes its calls and closes it again, and most failures show a message and
' dispose the form. When attivadoppoclick is True, a double-click or Enter on the grid sets
' DialogResult to OK.
Imports ixtelio
Imports licenza
Public Class view_tipologia

    ''' <summary>
    ''' Record being edited: dettagli loads it, inserisci creates it when it is Nothing, and
    ''' distruggi_oggetto_info clears it after each operation. aggiorna does not create it and
    ''' depends on the instance dettagli loaded, including its id_cultivar.
    ''' </summary>
    Private info As model_tipologia
    ''' <summary>
    ''' Created with the form and used for every database call; FormClosed closes its connection and
    ''' drops the reference.
    ''' </summary>
    Private mng As New manager_bancadati
    ''' <summary>
    ''' Public switch. When True, grid double-click or Enter sets DialogResult to OK, which closes a
    ''' form shown with ShowDialog.
    ''' </summary>
    Public attivadoppoclick As Boolean

    ''' <summary>
    ''' Gives the form a fixed size and docks both panels to fill it, so whichever panel is visible
    ''' covers the whole client area.
    ''' </summary>
    Private Sub imposta_form()
        Try
            ' DIMENSIONO LA FINESTRA PRINCIPALE
            Me.Width = 340
            Me.Height = 419
            TableLayoutPanel1.Dock = DockStyle.Fill
            Panel1.Dock = DockStyle.Fill

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Dispose()
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Clears the grid before adding rows, so a reload never duplicates them. Column 0 holds
    ''' id_cultivar and column 1 the description, the layout that dettagli, elimina and
    ''' aggiorna_griglia read.
    ''' </summary>
    Private Sub carica()
        Try
            Me.Cursor = Cursors.WaitCursor
            dtgrid.Rows.Clear()
            Dim l_info As List(Of model_tipologia)
            If mng.apri_connessione = True Then
                l_info = New List(Of model_tipologia)
                l_info = mng.elenco_record_tabella_tipologia
                ' The connection closes as soon as the list is fetched, before the grid is filled.
                mng.chiudi_connessione()
                If IsNothing(l_info) = False Then
                    For i = 0 To l_info.Count - 1 Step +1
                        dtgrid.Rows.Add(l_info(i).id_cultivar, l_info(i).descrizione_cultivar)
                    Next
                    l_info = Nothing
                Else
                    ' A Nothing list closes the form. BeginInvoke queues Close to run after the
                    ' current handler, such as Load, has returned.
                    Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                End If
            Else
                msg_Errore_connesione_database()
                Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            End If
            dtgrid.Focus()
            ' The cursor is reset only on this path; the Catch branch closes the form instead.
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Opens an empty detail panel for a new record. info is cleared first, and because aggiorna
    ''' uses info, the modify button is hidden and only insert is offered.
    ''' </summary>
    Private Sub aggiungi()
        Try
            distruggi_oggetto_info()

            ' NASCONDO IL FORM DELLA GRIGLIA E ALLO STESSO TEMPO POSIZIONO IL FORM DI INSERIMENTO
            nascondi_form_griglia()
            visualizza_form_dettagli()

            visualizza_bottone_inserisci()
            nascondi_bottone_modifica()

            azzera_campi()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Dispose()
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Copies the text into info, then inside one transaction takes a new id from the counter,
    ''' confirms it, inserts the record and commits.
    ''' </summary>
    Private Sub inserisci()
        Try
            If IsNothing(info) = True Then
                info = New model_tipologia
            End If
            If setta_oggetto() = True Then
                If mng.apri_connessione Then
                    mng.inizia_transazione()
                    ' The same counter key 19 goes to both calls. If confirmation returns False,
                    ' nothing is inserted and the form is disposed.
                    info.id_cultivar = mng.recupera_ultimo_contatore_record(19)
                    If mng.conferma_ultimo_contatore_record(19, info.id_cultivar) = False Then
                        mng.chiudi_connessione()
                        distruggi_oggetto_info()
                        ProceduraKO()
                        Dispose()
                        Exit Sub
                    End If
                    ' Order matters here. inserisci_griglia reads info, so info is cleared only
                    ' after the grid row is added. The commit runs first, before the on-screen
                    ' updates, and a failed commit goes the way of a failed insert.
                    If mng.inserimento_record_tabella_tipologia(info) AndAlso mng.conferma_transazione() Then
                        ProceduraOk()
                        inserisci_griglia()
                        ' On success the detail panel stays open with an empty field, ready for
                        ' another record. The new row is already in the hidden grid.
                        azzera_campi()
                        distruggi_oggetto_info()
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
                    msg_Errore_connesione_database()
                    Dispose()
                    Exit Sub
                End If
            End If

        Catch ex As Exception
            ' Closes the connection before the message, so the form does not leave it open when it
            ' is disposed.
            mng.chiudi_connessione()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Dispose()
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Writes the edited description to the record loaded by dettagli. On success it returns to the
    ''' grid and updates that row in place, with no reload.
    ''' </summary>
    Private Sub aggiorna()
        Try
            If setta_oggetto() = True Then
                If mng.apri_connessione Then
                    If mng.aggiornamento_record_tabella_tipologia(info) = True Then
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
                        Dispose()
                        Exit Sub
                    End If
                Else
                    msg_Errore_connesione_database()
                    Dispose()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Dispose()
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Sets only column 1 of the current row to the text box value. The id in column 0 is left
    ''' unchanged.
    ''' </summary>
    Private Sub aggiorna_griglia()
        Try
            dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value = txtdescrizione.Text
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Dispose()
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Adds the new record as the last grid row, in the same column order carica uses.
    ''' </summary>
    Private Sub inserisci_griglia()
        Try
            dtgrid.Rows.Add(info.id_cultivar, info.descrizione_cultivar)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Dispose()
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Builds a key-only model from the id in column 0 of the current row, then replaces it with
    ''' the full record from the database. A Nothing result disposes the form with no message.
    ''' </summary>
    Private Sub dettagli()
        Try
            ' With an empty grid there is no current row to read, so nothing happens.
            If dtgrid.RowCount > 0 Then
                If mng.apri_connessione Then
                    info = New model_tipologia
                    ' CInt converts the cell value. carica and inserisci_griglia always store the
                    ' id in column 0.
                    info.id_cultivar = CInt(dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value)
                    info = mng.dettagli_record_tabella_tipologia(info)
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
                        Dispose()
                        Exit Sub
                    End If
                Else
                    msg_Errore_connesione_database()
                    Dispose()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            mng.chiudi_connessione()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Dispose()
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then deletes the current row's record. The grid row is removed only
    ''' after the database delete succeeds. Unlike the other operations, a failed delete shows the
    ''' KO message and keeps the form open.
    ''' </summary>
    Private Sub elimina()
        Dim risp As DialogResult
        Try
            If dtgrid.RowCount > 0 Then
                risp = MessageBox.Show("Sei sicuro di voler eliminare la voce selezionata?", "DrateZo", MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk)
                ' Choosing No leaves both the grid and info untouched.
                If risp = DialogResult.No Then
                    Exit Sub
                End If
                info = New model_tipologia
                info.id_cultivar = CInt(dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value)
                If mng.apri_connessione Then
                    If mng.elimina_record_tabella_tipologia(info) Then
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
                    msg_Errore_connesione_database()
                    Dispose()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Dispose()
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Empties the description field for a fresh entry.
    ''' </summary>
    Private Sub azzera_campi()
        Try
            txtdescrizione.Text = ""
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Dispose()
            Exit Sub
        End Try
    End Sub

    Private Sub setta_campi()
        Try
            txtdescrizione.Text = info.descrizione_cultivar

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Dispose()
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Returns True once the text is copied into info. If an exception occurs, it disposes the form
    ''' and Exit Function returns the False set on the first line, so callers skip all database
    ''' work.
    ''' </summary>
    Private Function setta_oggetto() As Boolean
        setta_oggetto = False
        Try
            info.descrizione_cultivar = txtdescrizione.Text
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Dispose()
            Exit Function
        End Try
    End Function

    Private Sub visualizza_form_griglia()
        ' PER VISUALIZZARE IL FORM CONTENENTE LA GRIGLIA DEVO SOLO RENDERLO VISIBILE
        Panel1.Visible = True
    End Sub

    Private Sub nascondi_form_griglia()
        ' PER NASCONDERE IL FORM CONTENENTE LA GRIGLIA DEVO SOLO RENDERLO INVISIBILE
        Panel1.Visible = False
    End Sub

    Private Sub visualizza_form_dettagli()
        ' PER VISUALIZZARE IL FORM DEI DETTAGLI DEVO SOLO RENDERLO VISIBILE
        TableLayoutPanel1.Visible = True
    End Sub

    Private Sub nascondi_form_dettagli()

        ' PER NASCONDERE IL FORM DEI DETTAGLI DEVO SOLO RENDERLO INVISIBILE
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
    ''' Only drops the reference, and does nothing when info is already Nothing.
    ''' </summary>
    Private Sub distruggi_oggetto_info()
        If Not IsNothing(info) Then
            info = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Clears info, closes any open connection and releases the manager when the form closes.
    ''' </summary>
    Private Sub view_tipologia_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        distruggi_oggetto_info()
        mng.chiudi_connessione()
        mng = Nothing
    End Sub

    ''' <summary>
    ''' Sizes the form and shows the grid panel with the detail panel hidden before loading rows.
    ''' carica may close the form, so it runs last.
    ''' </summary>
    Private Sub view_tipologia_Load(sender As Object, e As EventArgs) Handles MyBase.Load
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
    ''' Returns to the grid without saving and discards info. The text box keeps its text until
    ''' aggiungi or dettagli sets it again.
    ''' </summary>
    Private Sub tlsindietro_Click(sender As Object, e As EventArgs) Handles tlsindietro.Click

        distruggi_oggetto_info()
        visualizza_form_griglia()
        nascondi_form_dettagli()
    End Sub

    Private Sub tlsinserisci_Click(sender As Object, e As EventArgs) Handles tlsinserisci.Click
        inserisci()
    End Sub

    ''' <summary>
    ''' Does nothing on an empty grid or when attivadoppoclick is False.
    ''' </summary>
    Private Sub dtgrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
        If dtgrid.RowCount > 0 Then

            If attivadoppoclick = True Then
                Me.DialogResult = DialogResult.OK
            End If
        End If
    End Sub

    Private Sub dtgrid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub

    ''' <summary>
    ''' Enter is marked handled, so the grid does not also act on the key, and then DialogResult is
    ''' set to OK.
    ''' </summary>
    Private Sub dtgrid_KeyDown(sender As Object, e As KeyEventArgs) Handles dtgrid.KeyDown
        If dtgrid.RowCount > 0 Then

            If attivadoppoclick = True Then
                If e.KeyCode = Keys.Enter Then
                    e.Handled = True
                    Me.DialogResult = DialogResult.OK
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Empties only the displayed rows and leaves the database unchanged; tlsricarica brings the
    ''' rows back.
    ''' </summary>
    Private Sub tlspulisci_Click(sender As Object, e As EventArgs) Handles tlspulisci.Click
        dtgrid.Rows.Clear()
    End Sub
End Class
