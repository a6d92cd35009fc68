''' <summary>
''' Shows the annata records in a grid and lets the user add, view, edit and delete them through a
''' second detail panel that replaces the grid in the same area. Each database operation opens its
''' own connection on the shared manager and closes it before returning. The info field carries the
''' record between steps: dettagli loads it for aggiorna, aggiungi clears it so inserisci builds a
''' new one, and every successful operation clears it again. When attivadoppoclick is set,
''' double-click or Enter on a row sets DialogResult to OK, so a caller showing the form modally can
''' use it as a picker. Most failures show a message and dispose the form.
''' </summary>
Public Class view_annate

#Region "Variabili"
    ''' <summary>
    ''' Record shown in the detail panel: loaded by dettagli, created by inserisci when Nothing, and
    ''' reset to Nothing after each completed operation or on going back.
    ''' </summary>
    Private info As model_annate
    ''' <summary>
    ''' Shared by every operation; each opens and closes its own connection, and FormClosed drops
    ''' the reference.
    ''' </summary>
    Private mng As New manager_bancadati
    ''' <summary>
    ''' Set by the caller before showing the form; when True, a double-click or Enter on a row ends
    ''' a modal display with OK.
    ''' </summary>
    Public attivadoppoclick As Boolean

#End Region
#Region "Metodi Privati"

    ''' <summary>
    ''' Both panels fill the same client area, so only their Visible flags decide which one the user
    ''' sees.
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

    Private Sub carica()
        Dim info_list As List(Of model_annate)
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Emptied first so a reload through tlsricarica replaces the rows instead of appending
            ' duplicates.
            dtgrid.Rows.Clear()
            Dim connesso As Boolean
            connesso = mng.apri_connessione
            If connesso Then
                info_list = New List(Of model_annate)
                info_list = mng.elenco_record_tabella_annata()
                mng.chiudi_connessione()
                ' Nothing from the manager closes the form, while an empty list just leaves the
                ' grid empty.
                If Not IsNothing(info_list) Then
                    For i As Integer = 0 To info_list.Count - 1
                        ' Column 0 holds the id and column 1 the description; dettagli and elimina
                        ' read the id from column 0 and aggiorna_griglia writes column 1.
                        dtgrid.Rows.Add(info_list(i).id_annata, _
                                        info_list(i).descrizione_annata)
                    Next
                    info_list = Nothing
                Else
                    ' Close is queued with BeginInvoke so it runs after the current handler, such
                    ' as Load, has returned.
                    Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                End If
            Else
                msg_Errore_connesione_database()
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
    ''' Puts the detail panel in insert mode: Inserisci shown, Modifica hidden, text cleared, and
    ''' info dropped so inserisci starts from a new object.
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
    ''' Order is: get the next id inside a transaction, confirm it, insert the row, add it to the
    ''' grid, then commit; any failure closes the connection and disposes the form.
    ''' </summary>
    Private Sub inserisci()
        Try
            If IsNothing(info) Then
                info = New model_annate
            End If
            If setta_oggetto() Then
                If mng.apri_connessione Then
                    mng.inizia_transazione()
                    ' The id comes from the manager's counter and must be confirmed before the row
                    ' is written; a failed confirmation ends the form.
                    info.id_annata = mng.recupera_ultimo_contatore_record(4)
                    If Not mng.conferma_ultimo_contatore_record(4, info.id_annata) Then
                        mng.chiudi_connessione()
                        distruggi_oggetto_info()
                        ProceduraKO()
                        Me.Dispose()
                        Exit Sub
                    End If
                    If mng.inserimento_record_tabella_annata(info) Then
                        ProceduraOk()
                        ' Must run before distruggi_oggetto_info, because it reads the id and
                        ' description from info.
                        inserisci_griglia()
                        azzera_campi()
                        ' The detail panel stays open with an empty text box, so the next
                        ' Inserisci click builds a fresh info through the Nothing check above.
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
                    msg_Errore_connesione_database()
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
    ''' Depends on info having been loaded by dettagli, which supplies the id; only the description
    ''' is copied from the text box.
    ''' </summary>
    Private Sub aggiorna()
        Try
            If setta_oggetto() Then
                If mng.apri_connessione Then
                    If mng.aggiornamento_record_tabella_annata(info) Then
                        ProceduraOk()
                        nascondi_form_dettagli()
                        visualizza_form_griglia()
                        ' The edited row is updated in place instead of reloading the whole grid.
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
                    msg_Errore_connesione_database()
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
    ''' Writes to the row under CurrentCell, which is still the row dettagli opened because the grid
    ''' stays hidden while the detail panel is shown.
    ''' </summary>
    Private Sub aggiorna_griglia()
        Try
            dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value = txtdescrizione.Text
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    Private Sub inserisci_griglia()
        Try
            dtgrid.Rows.Add(info.id_annata, _
                            info.descrizione_annata)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' With an empty grid nothing happens; otherwise the id in column 0 of the current row is
    ''' converted with CInt and used to fetch the full record.
    ''' </summary>
    Private Sub dettagli()
        Try
            If dtgrid.RowCount > 0 Then
                Dim connesso As Boolean
                connesso = mng.apri_connessione
                If connesso Then
                    info = New model_annate
                    info.id_annata = CInt(dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value)
                    ' The manager returns a filled object that replaces info, or Nothing, in which
                    ' case the form is disposed.
                    info = mng.dettagli_record_tabella_annata(info)
                    If Not IsNothing(info) Then
                        visualizza_form_dettagli()
                        nascondi_form_griglia()
                        ' Switches to edit mode, so the Modifica button leads to aggiorna instead
                        ' of inserisci.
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
                    msg_Errore_connesione_database()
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
    ''' Asks for confirmation first, and No exits before any connection is opened; a rejected delete
    ''' reports failure but leaves the form open.
    ''' </summary>
    Private Sub elimina()
        Try
            If dtgrid.RowCount > 0 Then
                Dim Risposta As DialogResult
                Risposta = MessageBox.Show("Sei sicuro di voler eliminare la voce selezionata?", _
                                           "DrateZo", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                If Risposta = System.Windows.Forms.DialogResult.No Then Exit Sub
                info = New model_annate
                info.id_annata = CInt(dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value)
                Dim connesso As Boolean
                connesso = mng.apri_connessione
                If connesso Then
                    If mng.elimina_record_tabella_annata(info) Then
                        ProceduraOk()
                        ' The row is removed only after the database delete succeeds, so the grid
                        ' keeps matching the table.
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
            txtdescrizione.Text = info.descrizione_annata

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Returns True once the description is copied into info; it returns False only after an
    ''' exception, when the form has already been disposed, and callers then skip all database work.
    ''' </summary>
    Private Function setta_oggetto() As Boolean
        Dim valore As Boolean = False
        Try

            info.descrizione_annata = txtdescrizione.Text
            valore = True

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
        Return valore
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
    ''' Only drops the reference; the next insert or detail load creates a new object.
    ''' </summary>
    Private Sub distruggi_oggetto_info()
        If Not IsNothing(info) Then
            info = Nothing
        End If
    End Sub

#End Region

#Region "Metodi Eventi"

    ''' <summary>
    ''' Closes the connection once more and drops the manager when the form closes, whichever path
    ''' led there.
    ''' </summary>
    Private Sub view_annate_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        distruggi_oggetto_info()
        mng.chiudi_connessione()
        mng = Nothing
    End Sub

    ''' <summary>
    ''' The grid panel is shown and the detail panel hidden before the data is loaded.
    ''' </summary>
    Private Sub view_annate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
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
    ''' Returns to the grid without saving, discarding whatever record the detail panel held.
    ''' </summary>
    Private Sub tlsindietro_Click(sender As Object, e As EventArgs) Handles tlsindietro.Click
        distruggi_oggetto_info()
        visualizza_form_griglia()
        nascondi_form_dettagli()
    End Sub

    Private Sub tlsinserisci_Click(sender As Object, e As EventArgs) Handles tlsinserisci.Click
        inserisci()
    End Sub

    Private Sub dtgrid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub

    Private Sub dtgrid_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
        ' RowIndex is -1 for a header double-click, so only real rows confirm a choice.
        If dtgrid.RowCount > 0 AndAlso e.RowIndex >= 0 Then
            If attivadoppoclick Then
                DialogResult = System.Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub

    Private Sub dtgrid_KeyDown(sender As Object, e As KeyEventArgs) Handles dtgrid.KeyDown
        If dtgrid.RowCount > 0 Then
            If attivadoppoclick Then
                If e.KeyCode = Keys.Enter Then
                    ' Marked handled so the grid does not run its own Enter behaviour and move the
                    ' current cell to the next row before the dialog closes.
                    e.Handled = True
                    DialogResult = System.Windows.Forms.DialogResult.OK
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears only what is shown; the database is untouched, and tlsricarica reloads the rows.
    ''' </summary>
    Private Sub tlspulisci_Click(sender As Object, e As EventArgs) Handles tlspulisci.Click
        dtgrid.Rows.Clear()
    End Sub

#End Region

End Class
