' A searchable, editable list of cities, postal codes and provinces, shown as a dialog. On Enter
' in the search box, carica builds a filter from the radio buttons and text, asks the manager for
' matching records and fills the grid. Ending a cell edit runs aggiorna, which copies the current
' row into a new model and writes it back. Each operation opens and closes its own connection, and
' the shared inf field is reset to Nothing afterwards. Radio button states are loaded from the
' application settings on load and saved back on close.
Imports ixtelio
Public Class view_lista_citta_comuni
    ''' <summary>
    ''' Shared by every operation; each one opens and closes its own connection, and the form-closed
    ''' handler closes it once more and drops the reference.
    ''' </summary>
    Dim mng As New manager_bancadati
    ''' <summary>
    ''' Holds the search filter in carica and the record being written in aggiorna;
    ''' distruggi_oggetto clears it after each use so the next call starts from a new model.
    ''' </summary>
    Dim inf As model_citta_comuni
    '
    '
    Private Sub carica()
        Try 'richiamo la funzione
            'creo l'oggetto filtro
            If IsNothing(inf) Then inf = New model_citta_comuni
            '
            If rbcap.Checked = True Then inf.cap = txtcerca.Text
            If rbcitta.Checked = True Then inf.citta = txtcerca.Text
            If rbprov.Checked = True Then inf.prov = txtcerca.Text
            If rbinizia.Checked = True Then inf.vocicheiniziano = True
            If rbcontengono.Checked = True Then inf.vocichecontengono = True
            If rbfiniscono.Checked = True Then inf.vocichefiniscono = True
            '
            Me.Cursor = Cursors.WaitCursor
            '
            If mng.apri_connessione = True Then
                Dim elenco = New List(Of model_citta_comuni)
                ' The empty list created above is replaced by the manager's result; a Nothing
                ' result is handled below by closing the form.
                elenco = mng.elenco_record_tabella_citta_comuni(inf)
                '
                distruggi_oggetto()
                mng.chiudi_connessione()
                '
                tlsntrovati.Text = 0
                Me.dtgrid.Rows.Clear()
                '
                If Not IsNothing(elenco) Then
                    tlsntrovati.Text = elenco.Count
                    '
                    'carico l datagrid view
                    For i = 0 To elenco.Count - 1
                        ' Column order is id, cap, citta, prov, codice_istat, codice_fisco;
                        ' aggiorna and setta_oggetto read cells by these indexes, so any change
                        ' here must be matched there.
                        dtgrid.Rows.Add(elenco(i).id_citta_comuni, elenco(i).cap, elenco(i).citta, elenco(i).prov, elenco(i).codice_istat, elenco(i).codice_fisco)
                    Next
                    '
                    'libero
                    elenco = Nothing
                    '
                Else
                    ' A Nothing list is treated as a failure and closes the form, without
                    ' resetting the cursor.
                    Me.Dispose()
                    Exit Sub
                End If
                '
            Else
                function_dll.msg_Errore_connesione_database()
                Me.Dispose()
                Exit Sub
            End If
            '
            dtgrid.Focus()
            '
            Me.Cursor = Cursors.Default
            '
        Catch ex As Exception
            ' Any exception shows the message, closes the connection and disposes the form.
            MsgBox(ex.Message, vbCritical, "DrateZo")
            mng.chiudi_connessione()
            Me.Dispose()
            Exit Sub
        End Try
    End Sub
    '
    '
    Private Sub aggiorna()
        ' Commits the pending cell edit so the grid values read below are current.
        Me.Validate()
        '
        Try
            '
            '
            If mng.apri_connessione = True Then
                '
                inf = New model_citta_comuni
                ' Column 0 of the current row supplies the id that identifies the record to
                ' update; the other columns are copied in by setta_oggetto.
                inf.id_citta_comuni = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value
                '
                If setta_oggetto() = True Then
                    '
                    If mng.aggiornamento_record_tabella_citta_comuni(inf) = False Then
                        ' A failed update reports the error, releases the model and connection,
                        ' and closes the form.
                        Call ProceduraKO()
                        distruggi_oggetto()
                        mng.chiudi_connessione()
                        Me.Dispose()
                        Exit Sub
                    Else
                        distruggi_oggetto()
                        mng.chiudi_connessione()
                    End If
                    '
                Else
                    distruggi_oggetto()
                    mng.chiudi_connessione()
                End If
            Else
                function_dll.msg_Errore_connesione_database()
                Me.Dispose()
                Exit Sub
            End If
            '
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "DrateZo")
            mng.chiudi_connessione()
            Me.Dispose()
            Exit Sub
        End Try
    End Sub
    '
    '
    Private Function setta_oggetto() As Boolean
        ' Stays False if reading any cell throws; in that case the form is also disposed and
        ' aggiorna takes its non-update branch.
        setta_oggetto = False
        '
        Try
            '
            inf.cap = dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value
            inf.citta = dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value
            inf.prov = dtgrid.Item(3, dtgrid.CurrentCell.RowIndex).Value
            inf.codice_istat = dtgrid.Item(4, dtgrid.CurrentCell.RowIndex).Value
            inf.codice_fisco = dtgrid.Item(5, dtgrid.CurrentCell.RowIndex).Value
            '
            setta_oggetto = True
            '
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "DrateZo")
            Me.Dispose()
            Exit Function
        End Try
        Return setta_oggetto
    End Function
    '
    '
    Private Sub setta_load()
        Try
            '
            Me.Font = New System.Drawing.Font(Me.Font.FontFamily, CType(My.Settings.dimensione_font, Single))
            rbcap.Checked = My.Settings.cerca_citta_com_cap
            rbcitta.Checked = My.Settings.cerca_citta_com_citta
            rbprov.Checked = My.Settings.cerca_citta_com_prov
            rbinizia.Checked = My.Settings.voci_citta_com_iniziano
            rbcontengono.Checked = My.Settings.voci_citta_com_contengono
            rbfiniscono.Checked = My.Settings.voci_citta_com_finiscono
            '
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "DrateZo")
            Me.Dispose()
            Exit Sub
        End Try
    End Sub
    '
    '
    Private Sub distruggi_oggetto()
        ' Setting the field to Nothing is what makes carica create a new filter on its next run.
        If Not IsNothing(inf) Then inf = Nothing
    End Sub
    '
    '
    Private Sub salva_parametri_di_ricerca()
        'salvo sul file di configurazione i parametri dei vari check box
        Try
            '
            My.Settings.cerca_citta_com_cap = rbcap.Checked
            My.Settings.cerca_citta_com_citta = rbcitta.Checked
            My.Settings.cerca_citta_com_prov = rbprov.Checked
            My.Settings.voci_citta_com_iniziano = rbinizia.Checked
            My.Settings.voci_citta_com_contengono = rbcontengono.Checked
            My.Settings.voci_citta_com_finiscono = rbfiniscono.Checked
            ' Save persists the radio button states, and Reload rereads them from storage.
            My.Settings.Save()
            My.Settings.Reload()
            '
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "DrateZo")
            Me.Dispose()
            Exit Sub
        End Try
    End Sub
    '
    Private Sub view_lista_citta_comuni_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Commits any pending edit before the search options are saved and the connection closed.
        Me.Validate()
        '
        'salvo i parametri di ricerca
        salva_parametri_di_ricerca()
        '
        '
        'chiudo la connessione con il databases
        mng.chiudi_connessione()
        mng = Nothing
        '
        'distruggo l'oggetto pulisco le variabili
        distruggi_oggetto()
    End Sub
    '
    '    
    Private Sub view_lista_citta_comuni_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'setto alcune impostazioni di base, come la grandezza del font in uso
        setta_load()
    End Sub
    '
    Private Sub txtcerca_KeyDown(sender As Object, e As KeyEventArgs) Handles txtcerca.KeyDown
        ' Searching runs only on Enter, not on every keystroke.
        If e.KeyCode = Keys.Enter Then
            'carico i dati
            Call carica()
        End If
    End Sub
    '
    Private Sub dtgrid_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellEndEdit
        ' Every finished cell edit immediately writes the whole current row to the database.
        Me.Validate()
        '
        '
        'modifico il record
        Call aggiorna()
        '
    End Sub
    '
    Private Sub dtgrid_KeyDown(sender As Object, e As KeyEventArgs) Handles dtgrid.KeyDown
        ' With no rows, Enter does nothing, so the dialog cannot return OK without a selection.
        If dtgrid.RowCount > 0 Then
            If e.KeyCode = Keys.Enter Then
                ' Handled keeps the grid from moving to the next row, so the current row stays
                ' selected when DialogResult OK is set.
                e.Handled = True
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub
    '
    Private Sub dtgrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
        ' Double-click returns OK the same way as Enter, but only when the grid has rows.
        If dtgrid.RowCount > 0 Then Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub dtgrid_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub
End Class
