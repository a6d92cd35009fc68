''' <summary>
''' Shows the sub-packaging records for a chosen packaging in a grid and lets the user add, edit,
''' view and delete them. When attivadoppoclick is set, the form also works as a picker that returns
''' OK on a double-click or on Enter. The shared field info carries the current record, or only the
''' chosen packaging key, between the viewImballi picker dialogs, setta_oggetto and the
''' manager_bancadati calls, and it is set to Nothing after each operation. Each database action
''' opens the connection through mng, calls one table method and closes it again; inserisci also
''' wraps the counter reservation and the insert in a transaction. Visibility switches between the
''' grid panel and the detail layout, and the insert or modify button is shown depending on whether
''' the details were opened for a new record or an existing one.
''' </summary>
Public Class viewsottoimballi

    ''' <summary>
    ''' Holds either a full record loaded by dettagli or a fresh object with only fk_imballo set by
    ''' a picker; because it is cleared after every operation, the methods that need it recreate it
    ''' after an IsNothing check.
    ''' </summary>
    Dim info As model_sottoimballi
    ''' <summary>
    ''' A single manager instance is used for the whole life of the form and is released in
    ''' FormClosed.
    ''' </summary>
    Dim mng As New manager_bancadati
    ''' <summary>
    ''' When True, a double-click or Enter on a non-empty grid sets DialogResult to OK, so a caller
    ''' showing this form modally can read the current row.
    ''' </summary>
    Public attivadoppoclick As Boolean
    ''' <summary>
    ''' Last packaging id chosen in either picker; 0 means none, and aggiungi and inserisci test for
    ''' that value before pre-filling a new record.
    ''' </summary>
    Private ultimoidimballo As Integer
    Private ultimodsimballo As String
    ''' <summary>
    ''' Set by the caller before the form is shown; a nonzero value makes Load fill the search box
    ''' with dsimballo and load the grid for that packaging.
    ''' </summary>
    Public idimballo As Integer
    Public dsimballo As String

    ' ''azzera campo cerca imballo
    Private Sub azzera_campo_cerca_imballo()
        txtcerca.Text = ""
        ' Assigning Nothing to an Integer stores 0, so the later "<> Nothing" tests treat the
        ' remembered packaging as absent.
        ultimoidimballo = Nothing
        ultimodsimballo = ""
    End Sub
    ''' <summary>
    ''' Both panels are docked to fill the same area, so only their Visible flags decide whether the
    ''' grid or the detail view is seen.
    ''' </summary>
    Private Sub imposta_form()
        Try
            Me.Width = 451
            Me.Height = 451
            TableLayoutPanel1.Dock = DockStyle.Fill
            Panel1.Dock = DockStyle.Fill
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Passes the current info, normally carrying the fk_imballo just picked, to the list query,
    ''' then releases info before filling the rows; callers must set info beforehand and cannot rely
    ''' on it afterwards.
    ''' </summary>
    Private Sub carica()
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Clearing first makes a reload replace the rows rather than append to them.
            dtgrid.Rows.Clear()
            Dim ok As Boolean = mng.apri_connessione
            If ok = True Then
                Dim elenco As New List(Of model_sottoimballi)
                elenco = mng.elenco_record_tabella_sotto_imballi(Me.info)
                distruggi_oggetto_info()
                mng.chiudi_connessione()
                ' A Nothing list is handled like a failure: the form closes without loading
                ' anything.
                ok = Not IsNothing(elenco)
                Dim di As Integer
                If ok = True Then
                    For di = 0 To elenco.Count - 1
                        With dtgrid.Rows
                            ' Column 0 holds the id and column 1 the description; dettagli,
                            ' elimina and aggiorna_griglia read those same column positions.
                            .Add(elenco(di).id_sottoimballo, elenco(di).descrizione_sotto_imballo)
                        End With
                    Next
                    elenco = Nothing
                Else
                    'alchè me ne esco subito senza caricare nulla
                    BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                End If
            Else
                function_dll.msg_Errore_connesione_database()
                'alchè me ne esco subito senza caricare nulla
                BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            End If
            ' Focusing the grid lets Enter reach dtgrid_KeyDown at once when the form is used as a
            ' picker.
            dtgrid.Focus()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            BeginInvoke(New MethodInvoker(AddressOf Me.Close))
        End Try
    End Sub
    ''' <summary>
    ''' Opens the detail view in insert mode with empty fields; info is dropped first so a record
    ''' left over from dettagli is not reused, and if a packaging was remembered it is restored into
    ''' a new info.
    ''' </summary>
    Private Sub aggiungi()
        Try
            distruggi_oggetto_info()
            nascondi_form_griglia()
            visualizza_form_dettagli()
            visualizza_bottone_inserisci()
            nascondi_bottone_modifica()
            azzera_campi()
            'cerco di riportare l'ultimo imballo cercato
            If ultimoidimballo <> Nothing Then
                riporta_ultimo_imballocercato()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Validates through setta_oggetto, then in one transaction reserves a new id from counter 62
    ''' and inserts the record. On success the row is appended to the grid, the fields are cleared,
    ''' the remembered packaging is restored for the next entry and the transaction is committed; on
    ''' any failure the connection is closed and the form is disposed.
    ''' </summary>
    Private Sub inserisci()
        Try
            If IsNothing(info) = True Then
                info = New model_sottoimballi
            End If
            ' setta_oggetto returns False when no packaging key was set, so nothing touches the
            ' database in that case.
            If setta_oggetto() = True Then
                Dim ok As Boolean = mng.apri_connessione
                If ok = True Then
                    mng.inizia_transazione()

                    ' The id read is passed back with the same counter key to
                    ' conferma_ultimo_contatore_record; a False result aborts before any insert is
                    ' attempted.
                    info.id_sottoimballo = mng.recupera_ultimo_contatore_record(62)
                    ok = mng.conferma_ultimo_contatore_record(62, info.id_sottoimballo)
                    If ok = False Then
                        mng.chiudi_connessione()
                        distruggi_oggetto_info()
                        ProceduraKO()
                        Me.Dispose()
                        Exit Sub
                    End If

                    ok = mng.inserimento_record_tabella_sotto_imballi(info)
                    If ok = True Then
                        ProceduraOk()
                        ' inserisci_griglia reads info, so it must run before
                        ' distruggi_oggetto_info releases it.
                        inserisci_griglia()
                        azzera_campi()
                        distruggi_oggetto_info()
                        'lancio la procedura per riportare l'ultimo imballo cercato
                        If ultimoidimballo <> Nothing Then
                            riporta_ultimo_imballocercato()
                        End If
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
    ''' Updates the record loaded by dettagli with the form values and, on success, returns to the
    ''' grid and patches the visible row instead of reloading the whole list.
    ''' </summary>
    Private Sub aggiorna()
        Try
            If setta_oggetto() = True Then
                If mng.apri_connessione = True Then
                    If mng.aggiornamento_record_tabella_sotto_imballi(info) = True Then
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
    Private Sub aggiorna_griglia()
        Try
            ' Writes column 1 of the current row, which relies on the grid still pointing at the
            ' row opened in dettagli because it was not reloaded in between.
            dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value = txtdenominazione.Text
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub
    Private Sub inserisci_griglia()
        Try
            With dtgrid.Rows
                ' The id shown here is the one reserved from the counter in inserisci.
                .Add(info.id_sottoimballo, info.descrizione_sotto_imballo)
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Does nothing on an empty grid; otherwise it reads the id from column 0 of the current row,
    ''' replaces info with the record the manager returns and opens the detail view in modify mode.
    ''' </summary>
    Private Sub dettagli()
        Try
            If dtgrid.RowCount > 0 Then
                Dim ok As Boolean = mng.apri_connessione
                If ok = True Then
                    info = New model_sottoimballi
                    info.id_sottoimballo = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value
                    info = mng.dettagli_record_tabella_sotto_imballi(info)
                    ' A Nothing result means the record was not loaded; the form is disposed.
                    ok = Not IsNothing(info)
                    If ok = True Then
                        visualizza_form_dettagli()
                        nascondi_form_griglia()
                        ' Hiding insert and showing modify routes the toolbar to aggiorna, which
                        ' updates this loaded record.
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
    ''' Asks for confirmation, deletes by the id in column 0 and removes the current row only when
    ''' the delete succeeds; a failed delete reports the error but, unlike the other operations,
    ''' leaves the form open.
    ''' </summary>
    Private Sub elimina()
        Try
            If dtgrid.RowCount > 0 Then
                Dim result As DialogResult
                result = MessageBox.Show("Sei sicuro di voler eliminare la voce selezionata?", "DrateZo", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                If result = DialogResult.No Then
                    Exit Sub
                Else
                    info = New model_sottoimballi
                    info.id_sottoimballo = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value
                    Dim ok As Boolean = mng.apri_connessione
                    If ok = True Then
                        If mng.elimina_record_tabella_sotto_imballi(info) = True Then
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
    ''' <summary>
    ''' Clears only the text boxes; info.fk_imballo and the remembered packaging are left as they
    ''' are.
    ''' </summary>
    Private Sub azzera_campi()
        Try
            txtimballo.Text = ""
            txtdenominazione.Text = ""
            txtpesonetto.Text = ""
            txtpesolordo.Text = ""
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Puts the remembered id into fk_imballo, the value setta_oggetto checks, and shows its
    ''' description in txtimballo.
    ''' </summary>
    Private Sub riporta_ultimo_imballocercato()
        Try
            If IsNothing(info) = True Then
                info = New model_sottoimballi
            End If
            info.fk_imballo = ultimoidimballo
            txtimballo.Text = ultimodsimballo
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub
    Private Sub setta_campi()
        Try
            txtimballo.Text = info.descrizione_imballo
            txtdenominazione.Text = info.descrizione_sotto_imballo
            ' The numeric weights are turned into text by implicit conversion when assigned to
            ' Text.
            txtpesonetto.Text = info.peso_netto
            txtpesolordo.Text = info.peso_lordo
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Returns True only when a packaging key is set; the text in txtimballo is never read, only
    ''' info.fk_imballo counts.
    ''' </summary>
    Private Function setta_oggetto() As Boolean
        Dim ok As Boolean = False
        Try
            If info.fk_imballo = 0 Then
                MsgBox("Specificare prima l'imballo", MsgBoxStyle.Critical, "DrateZo")
                txtimballo.Focus()
                Return ok
            End If
            If Not IsNumeric(txtpesonetto.Text) Then
                ' Non-numeric weights are replaced rather than rejected, e.g. "abc" becomes "0"
                ' here and is stored as 0.0, so an empty field saves a zero weight.
                txtpesonetto.Text = 0
            End If
            If Not IsNumeric(txtpesolordo.Text) Then
                txtpesolordo.Text = 0
            End If
            info.descrizione_sotto_imballo = txtdenominazione.Text
            ' IsNumeric and CDbl both follow the current culture, so whether "1,5" or "1.5" parses
            ' as 1.5 depends on the regional settings.
            info.peso_netto = CDbl(txtpesonetto.Text)
            info.peso_lordo = CDbl(txtpesolordo.Text)
            ok = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
        Return ok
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
        If IsNothing(info) = False Then
            info = Nothing
        End If
    End Sub
    '' pannello cerca imballi
    Private Sub carica_imballi()
        Try
            Dim fimb As New viewImballi
            fimb.attivadoppoclick = True
            'faccio un controllo sulla stringa di ricerca
            If txtcerca.Text <> "" Then
                fimb.stringadacercare = txtcerca.Text
            End If
            If fimb.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The picker's grid is read after ShowDialog returns but before Dispose, while its
                ' controls still exist.
                txtcerca.Text = fimb.dtgrid.Item(1, fimb.dtgrid.CurrentCell.RowIndex).Value.ToString
                If IsNothing(info) = True Then
                    info = New model_sottoimballi
                End If
                info.fk_imballo = fimb.dtgrid.Item(0, fimb.dtgrid.CurrentCell.RowIndex).Value
                ultimoidimballo = fimb.dtgrid.Item(0, fimb.dtgrid.CurrentCell.RowIndex).Value
                ultimodsimballo = fimb.dtgrid.Item(1, fimb.dtgrid.CurrentCell.RowIndex).Value.ToString()
                carica()
                distruggi_oggetto_info()
            End If
            fimb.Close()
            fimb.Dispose()
            fimb = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub
    '' qui nel form dettagli inserisco l'imballo!
    Private Sub Imballi()
        Try
            Dim fimb As New viewImballi
            fimb.attivadoppoclick = True
            'faccio un controllo sulla stringa di ricerca
            If txtimballo.Text <> "" Then
                fimb.stringadacercare = txtimballo.Text
            End If
            If fimb.ShowDialog = Windows.Forms.DialogResult.OK Then
                txtimballo.Text = fimb.dtgrid.Item(1, fimb.dtgrid.CurrentCell.RowIndex).Value.ToString
                If IsNothing(info) = True Then
                    info = New model_sottoimballi
                End If
                info.fk_imballo = fimb.dtgrid.Item(0, fimb.dtgrid.CurrentCell.RowIndex).Value
                ultimoidimballo = fimb.dtgrid.Item(0, fimb.dtgrid.CurrentCell.RowIndex).Value
                ultimodsimballo = fimb.dtgrid.Item(1, fimb.dtgrid.CurrentCell.RowIndex).Value.ToString()
            End If
            fimb.Close()
            fimb.Dispose()
            fimb = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub
    Private Sub lnkimballo_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkimballo.LinkClicked
        Imballi()
    End Sub
    Private Sub txtimballo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtimballo.KeyDown
        If e.KeyCode = Keys.Enter Then
            Imballi()
        End If
    End Sub
    '' pannello linkclicked e keydown per la ricerca dell'imballo
    Private Sub lnkcercaimballa_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkcercaimballa.LinkClicked
        carica_imballi()
    End Sub
    Private Sub txtcerca_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcerca.KeyDown
        If e.KeyCode = Keys.Enter Then
            carica_imballi()
        End If
    End Sub

    ''' <summary>
    ''' Releases the record, closes the connection and drops the manager when the form closes.
    ''' </summary>
    Private Sub viewsottoimballi_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        distruggi_oggetto_info()
        mng.chiudi_connessione()
        mng = Nothing
    End Sub

    ''' <summary>
    ''' Starts on the grid view; if the caller passed a nonzero idimballo, the search box is filled
    ''' and the grid is loaded for it, otherwise the grid stays empty until a search.
    ''' </summary>
    Private Sub viewsottoimballi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        imposta_form()
        visualizza_form_griglia()
        nascondi_form_dettagli()
        If idimballo <> Nothing Then
            If IsNothing(info) = True Then
                info = New model_sottoimballi
            End If
            info.fk_imballo = idimballo
            txtcerca.Text = dsimballo
            carica()
        End If
        txtcerca.Select()
    End Sub
    Private Sub tlsnuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsnuovo.Click
        aggiungi()
    End Sub
    Private Sub tlsmodifica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsmodifica.Click
        aggiorna()
    End Sub
    Private Sub tlsdettagli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsdettagli.Click
        dettagli()
    End Sub
    Private Sub tlselimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlselimina.Click
        elimina()
    End Sub

    ''' <summary>
    ''' Returns to the grid and discards info without saving anything typed in the details.
    ''' </summary>
    Private Sub tlsindietro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsindietro.Click
        distruggi_oggetto_info()
        visualizza_form_griglia()
        nascondi_form_dettagli()
    End Sub

    Private Sub tlsinserisci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsinserisci.Click
        inserisci()
    End Sub

    Private Sub tlsricarica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsricarica.Click
        ' carica runs with info as it stands, then the search box and the remembered packaging are
        ' cleared.
        carica()
        azzera_campo_cerca_imballo()
    End Sub

    Private Sub dtgrid_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub

    ''' <summary>
    ''' Only in picker mode; setting DialogResult closes a modal form, and the caller then reads the
    ''' current row.
    ''' </summary>
    Private Sub dtgrid_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
        If dtgrid.RowCount > 0 Then
            If attivadoppoclick = True Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub

    Private Sub dtgrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtgrid.KeyDown
        If dtgrid.RowCount > 0 Then
            If attivadoppoclick = True Then
                If e.KeyCode = Keys.Enter Then
                    ' Marking the key handled stops the grid from moving down a row on Enter, so
                    ' the current row stays the one the user chose.
                    e.Handled = True
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                End If
            End If
        End If
    End Sub
    Private Sub tlspulisci_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlspulisci.Click
        ' Clears only the displayed rows; the remembered packaging and the search text are kept.
        dtgrid.Rows.Clear()
    End Sub
End Class
