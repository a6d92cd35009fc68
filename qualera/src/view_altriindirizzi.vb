''' <summary>
''' Extra addresses of the subjects (viewmenu ▸ Indirizzi aggiuntivi), over manager_bancadati and
''' model_altriindirizzi, written like view_contatti: one form with two panes, the list (Panel1)
''' and the detail editor (Panel2), of which only one is visible. The list shows the addresses of
''' the subject searched, or all of them.
''' </summary>
Public Class view_altriindirizzi

    ''' <summary>
    ''' Holds the record being edited, or the filter for the list; Nothing between operations.
    ''' </summary>
    Private info As model_altriindirizzi
    ''' <summary>
    ''' One manager instance serves the whole form. Each operation opens its connection and closes
    ''' it again before touching the grid or returning, and FormClosed closes it once more.
    ''' </summary>
    Dim mng As manager_bancadati = New manager_bancadati
    ''' <summary>
    ''' Subject searched in the list; new addresses start with it.
    ''' </summary>
    Private ultimoidisoggetto As Integer
    ''' <summary>
    ''' Name shown for ultimoidisoggetto; the subject search and the Tutti button always set or
    ''' clear the two together.
    ''' </summary>
    Private ultimodssoggetto As String = ""
    ''' <summary>
    ''' Address types for cmbtipo, in the same order as its items (the first, blank item is 0).
    ''' </summary>
    Private id_tipi As New List(Of Integer)

    ''' <summary>
    ''' Counter row of indici for indirizzi_aggiuntivi.
    ''' </summary>
    Private Const contatore_indirizzi As Integer = 22

    ''' <summary>
    ''' Rebuilds the grid from the database with ultimoidisoggetto as the only filter value, so 0
    ''' lists the addresses of every subject. The seven grid columns are id, subject, name, address,
    ''' city, type and default flag. inserisci and aggiorna write rows in this same order, so a
    ''' change here must be repeated there. A Nothing list leaves the grid empty without a message.
    ''' </summary>
    Private Sub carica()
        Try
            Me.Cursor = Cursors.WaitCursor
            dtgrid.Rows.Clear()
            If mng.apri_connessione Then
                Dim filtro As New model_altriindirizzi
                filtro.fk_anagrafica = ultimoidisoggetto
                Dim lista As List(Of model_altriindirizzi) = mng.elenco_record_tabella_altriindirizzi(filtro)
                ' The connection is closed before the grid is filled, so it is not held open while
                ' rows are added.
                mng.chiudi_connessione()
                If Not IsNothing(lista) Then
                    For a As Integer = 0 To lista.Count - 1
                        dtgrid.Rows.Add(lista(a).id_indirizzo_aggiuntivo, lista(a).soggetto, lista(a).denominazione, lista(a).indirizzo, lista(a).citta, lista(a).descrizione_tipoindirizzo, lista(a).predefinisci_indirizzo)
                    Next
                End If
            Else
                msg_Errore_connesione_database()
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    ''' <summary>
    ''' Keeps id_tipi parallel to cmbtipo. For types (5, "Sede") and (9, "Deposito") the items are
    ''' "", Sede, Deposito and id_tipi is 0, 5, 9, so item 2 maps to id 9. If the connection fails,
    ''' only the blank item is loaded and no message is shown.
    ''' </summary>
    Private Sub carica_tipi()
        cmbtipo.Items.Clear()
        id_tipi.Clear()
        cmbtipo.Items.Add("")
        id_tipi.Add(0)
        If mng.apri_connessione Then
            Dim tipi As List(Of model_tipoindirizzo) = mng.elenco_record_tabella_tipoindirizzo()
            mng.chiudi_connessione()
            If Not IsNothing(tipi) Then
                For Each t As model_tipoindirizzo In tipi
                    cmbtipo.Items.Add(t.descrizione)
                    id_tipi.Add(t.id_tipoindirizzo)
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears info first so a record opened earlier is not reused. azzera_campi must run before the
    ''' subject is prefilled, because it blanks txtsoggetto. With no subject searched, info stays
    ''' Nothing and the subject must be picked through btnsoggetto before saving.
    ''' </summary>
    Private Sub aggiungi()
        info = Nothing
        visualizza_dettagli(True)
        tlsinserisci.Visible = True
        ' visualizza_dettagli(True) leaves both save buttons as they were, so the button for this
        ' mode is chosen here.
        tlsmodifica.Visible = False
        azzera_campi()
        ' New addresses start with the subject searched in the list.
        If ultimoidisoggetto <> 0 Then
            info = New model_altriindirizzi
            info.fk_anagrafica = ultimoidisoggetto
            txtsoggetto.Text = ultimodssoggetto
        End If
    End Sub

    ''' <summary>
    ''' The id comes from the indici counter inside the transaction and is confirmed before the row
    ''' is written, as in view_contatti.
    ''' </summary>
    Private Sub inserisci()
        Try
            ' info is Nothing when no subject was searched or chosen. The new object then has
            ' subject id 0, and setta_oggetto refuses it with a message.
            If IsNothing(info) Then info = New model_altriindirizzi
            If setta_oggetto() = False Then Exit Sub
            If mng.apri_connessione() Then
                mng.inizia_transazione()
                info.id_indirizzo_aggiuntivo = mng.recupera_ultimo_contatore_record(contatore_indirizzi)
                If Not mng.conferma_ultimo_contatore_record(contatore_indirizzi, info.id_indirizzo_aggiuntivo) Then
                    ' On this path conferma_transazione is not called and the insert is not
                    ' attempted.
                    mng.chiudi_connessione()
                    ProceduraKO()
                    Exit Sub
                End If
                If mng.inserimento_record_tabella_altriindirizzi(info) Then
                    mng.conferma_transazione()
                    mng.chiudi_connessione()
                    ProceduraOk()
                    ' The new row is appended without reloading, in the column order used by
                    ' carica.
                    dtgrid.Rows.Add(info.id_indirizzo_aggiuntivo, info.soggetto, info.denominazione, info.indirizzo, info.citta, info.descrizione_tipoindirizzo, info.predefinisci_indirizzo)
                    ' Subject id and name are kept before azzera_campi and the new info clear
                    ' them. The next address therefore starts on the same subject, and the editor
                    ' stays open for another insert.
                    Dim idsogg As Integer = info.fk_anagrafica
                    Dim dssogg As String = info.soggetto
                    azzera_campi()
                    info = New model_altriindirizzi
                    info.fk_anagrafica = idsogg
                    txtsoggetto.Text = dssogg
                Else
                    mng.chiudi_connessione()
                    ' On failure the transaction is not confirmed and the fields keep what was
                    ' typed, so the user can correct them and retry.
                    ProceduraKO()
                End If
            Else
                msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    ''' <summary>
    ''' Works only on a record opened by dettagli. The grid row is patched in place rather than
    ''' reloaded, and column 0 keeps the id. info is then set to Nothing because the list is shown
    ''' again.
    ''' </summary>
    Private Sub aggiorna()
        Try
            If IsNothing(info) Then Exit Sub
            If setta_oggetto() = False Then Exit Sub
            If mng.apri_connessione Then
                If mng.aggiornamento_record_tabella_altriindirizzi(info) Then
                    mng.chiudi_connessione()
                    ProceduraOk()
                    visualizza_dettagli(False)
                    ' The grid was hidden while editing, so the current row is the one opened.
                    Dim r As Integer = dtgrid.CurrentCell.RowIndex
                    dtgrid.Item(1, r).Value = info.soggetto
                    dtgrid.Item(2, r).Value = info.denominazione
                    dtgrid.Item(3, r).Value = info.indirizzo
                    dtgrid.Item(4, r).Value = info.citta
                    dtgrid.Item(5, r).Value = info.descrizione_tipoindirizzo
                    dtgrid.Item(6, r).Value = info.predefinisci_indirizzo
                    info = Nothing
                Else
                    mng.chiudi_connessione()
                    ProceduraKO()
                End If
            Else
                msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    ''' <summary>
    ''' Reads the id from column 0 of the current row and replaces info with the full record from
    ''' the manager. When the manager returns Nothing, the list stays on screen and info is left
    ''' Nothing.
    ''' </summary>
    Private Sub dettagli()
        Try
            If dtgrid.RowCount = 0 Or IsNothing(dtgrid.CurrentCell) Then Exit Sub
            If mng.apri_connessione Then
                info = New model_altriindirizzi
                info.id_indirizzo_aggiuntivo = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value
                info = mng.dettagli_record_tabella_altriindirizzi(info)
                mng.chiudi_connessione()
                If Not IsNothing(info) Then
                    visualizza_dettagli(True)
                    tlsinserisci.Visible = False
                    tlsmodifica.Visible = True
                    setta_campi()
                End If
            Else
                msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    ''' <summary>
    ''' Deletes by id only, after a Yes/No prompt in which only No aborts. The grid row is removed
    ''' only when the database delete succeeded, and the connection is closed on both outcomes.
    ''' </summary>
    Private Sub elimina()
        Try
            If dtgrid.RowCount = 0 Or IsNothing(dtgrid.CurrentCell) Then Exit Sub
            Dim risp As DialogResult = MessageBox.Show("Sei sicuro di voler eliminare la voce selezionata?", "DrateZo", System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Information)
            If risp = Windows.Forms.DialogResult.No Then Exit Sub
            Dim x As New model_altriindirizzi
            x.id_indirizzo_aggiuntivo = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value
            If mng.apri_connessione Then
                If mng.elimina_record_tabella_altriindirizzi(x) Then
                    ProceduraOk()
                    dtgrid.Rows.Remove(dtgrid.CurrentRow)
                Else
                    ProceduraKO()
                End If
                mng.chiudi_connessione()
            Else
                msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    ''' <summary>
    ''' Clears the text boxes that are direct children of Panel2, then picks the blank type item
    ''' when the combo has items.
    ''' </summary>
    Private Sub azzera_campi()
        For Each c As Control In Panel2.Controls
            If TypeOf c Is TextBox Then c.Text = ""
        Next
        cmbtipo.SelectedIndex = If(cmbtipo.Items.Count > 0, 0, -1)
        chkpredefinito.Checked = False
        txtsoggetto.Focus()
    End Sub

    ''' <summary>
    ''' Shows info in the editor. fk_anagrafica is not shown; it stays in info for setta_oggetto.
    ''' </summary>
    Private Sub setta_campi()
        txtsoggetto.Text = info.soggetto
        txtdenominazione.Text = info.denominazione
        txtindirizzo.Text = info.indirizzo
        txtcap.Text = info.cap
        txtcitta.Text = info.citta
        txtprov.Text = info.prov
        txtnazione.Text = info.descrizione_nazione
        txtreferente.Text = info.referente
        txttelefono.Text = info.telefono
        txtcellulare.Text = info.cellulare
        txtfax.Text = info.fax
        txtemail.Text = info.email
        txtnote.Text = info.annotazione
        chkpredefinito.Checked = info.predefinisci_indirizzo
        ' A type id missing from id_tipi, such as 0 or a type absent from the loaded list, gives
        ' -1 and falls back to the blank item. With the list above, id 9 selects item 2.
        Dim k As Integer = id_tipi.IndexOf(info.fk_idtipoindirizzo)
        If k < 0 Then k = 0
        If cmbtipo.Items.Count > 0 Then cmbtipo.SelectedIndex = k
    End Sub

    ''' <summary>
    ''' Copies the fields into info. Only a subject chosen through the lookup sets fk_anagrafica.
    ''' </summary>
    Private Function setta_oggetto() As Boolean
        ' The check comes before any copy, so on refusal info keeps its previous values. Callers
        ' make sure info is not Nothing.
        If info.fk_anagrafica = 0 Then
            MsgBox("Soggetto obbligatorio", MsgBoxStyle.Critical, "DrateZo")
            txtsoggetto.Focus()
            Return False
        End If
        info.soggetto = txtsoggetto.Text
        info.denominazione = txtdenominazione.Text
        info.indirizzo = txtindirizzo.Text
        info.cap = txtcap.Text
        info.citta = txtcitta.Text
        info.prov = txtprov.Text
        info.descrizione_nazione = txtnazione.Text
        info.referente = txtreferente.Text
        info.telefono = txttelefono.Text
        info.cellulare = txtcellulare.Text
        info.fax = txtfax.Text
        info.email = txtemail.Text
        info.annotazione = txtnote.Text
        info.predefinisci_indirizzo = chkpredefinito.Checked
        ' Item 0 is the blank entry, so only a real choice maps through id_tipi. Otherwise the
        ' type id is stored as 0 with an empty description.
        If cmbtipo.SelectedIndex > 0 Then
            info.fk_idtipoindirizzo = id_tipi(cmbtipo.SelectedIndex)
            info.descrizione_tipoindirizzo = cmbtipo.Text
        Else
            info.fk_idtipoindirizzo = 0
            info.descrizione_tipoindirizzo = ""
        End If
        Return True
    End Function

    ''' <summary>
    ''' True shows the editor and the back button. False shows the list and its buttons and also
    ''' hides both save buttons. Callers that pass True set the visible save button themselves.
    ''' </summary>
    Private Sub visualizza_dettagli(ByVal dettaglio As Boolean)
        Panel2.Visible = dettaglio
        Panel1.Visible = Not dettaglio
        tlsnuovo.Visible = Not dettaglio
        tlsdettagli.Visible = Not dettaglio
        tlselimina.Visible = Not dettaglio
        tlsricarica.Visible = Not dettaglio
        tlsindietro.Visible = dettaglio
        If Not dettaglio Then
            tlsinserisci.Visible = False
            tlsmodifica.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The subject lookup of this menu: column 0 is the id, column 2 the name.
    ''' </summary>
    Private Function scegli_soggetto(ByVal cerca As String, ByRef id As Integer, ByRef nome As String) As Boolean
        ' Opens viewanagrafica modally, prefilled with the search text when there is one. id and
        ' nome are written only on OK; on cancel they keep the caller's values and the result is
        ' False.
        Dim box As viewanagrafica = New viewanagrafica
        box.attivadoppoclick = True
        If cerca <> "" Then box.stringadacercare = cerca
        Dim scelto As Boolean = False
        If box.ShowDialog() = DialogResult.OK Then
            id = box.dtgrid.Item(0, box.dtgrid.CurrentCell.RowIndex).Value
            ' Appending "" turns a null cell into an empty string.
            nome = box.dtgrid.Item(2, box.dtgrid.CurrentCell.RowIndex).Value & ""
            scelto = True
        End If
        box.Close()
        Return scelto
    End Function

    ''' <summary>
    ''' Types are loaded first so id_tipi is ready for setta_campi. ultimoidisoggetto is still 0
    ''' here, so the first list holds every address.
    ''' </summary>
    Private Sub view_altriindirizzi_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        carica_tipi()
        visualizza_dettagli(False)
        carica()
        txtcercasoggetto.Select()
    End Sub

    ''' <summary>
    ''' Closes the connection in case an operation left it open, then drops the references.
    ''' </summary>
    Private Sub view_altriindirizzi_FormClosed(sender As System.Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        info = Nothing
        mng.chiudi_connessione()
        mng = Nothing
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

    Private Sub tlsindietro_Click(sender As System.Object, e As System.EventArgs) Handles tlsindietro.Click
        ' Leaves the editor without saving; the typed values are discarded along with info.
        info = Nothing
        visualizza_dettagli(False)
    End Sub

    Private Sub tlsinserisci_Click(sender As System.Object, e As System.EventArgs) Handles tlsinserisci.Click
        inserisci()
    End Sub

    Private Sub tlsmodifica_Click(sender As System.Object, e As System.EventArgs) Handles tlsmodifica.Click
        aggiorna()
    End Sub

    Private Sub dtgrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
        ' RowIndex -1 is the header row, which opens nothing.
        If e.RowIndex >= 0 Then dettagli()
    End Sub

    ''' <summary>
    ''' A chosen subject becomes both the list filter and the starting subject for new addresses. On
    ''' cancel the filter stays as it was.
    ''' </summary>
    Private Sub btncercasoggetto_Click(sender As System.Object, e As System.EventArgs) Handles btncercasoggetto.Click
        Dim id As Integer
        Dim nome As String = ""
        If scegli_soggetto(txtcercasoggetto.Text, id, nome) Then
            ultimoidisoggetto = id
            ultimodssoggetto = nome
            txtcercasoggetto.Text = nome
            carica()
        End If
    End Sub

    Private Sub txtcercasoggetto_KeyDown(sender As Object, e As KeyEventArgs) Handles txtcercasoggetto.KeyDown
        ' Enter runs the same lookup as the button; the key event arguments are passed as plain
        ' EventArgs.
        If e.KeyCode = Keys.Enter Then btncercasoggetto_Click(sender, e)
    End Sub

    Private Sub btntutti_Click(sender As System.Object, e As System.EventArgs) Handles btntutti.Click
        ' Resetting to 0 lists every address, and new addresses then start with no subject.
        ultimoidisoggetto = 0
        ultimodssoggetto = ""
        txtcercasoggetto.Text = ""
        carica()
    End Sub

    ''' <summary>
    ''' Within the editor this is the only place that sets fk_anagrafica; typing a name alone
    ''' changes nothing for setta_oggetto. When a record is open for editing, it moves the address
    ''' to the chosen subject.
    ''' </summary>
    Private Sub btnsoggetto_Click(sender As System.Object, e As System.EventArgs) Handles btnsoggetto.Click
        Dim id As Integer
        Dim nome As String = ""
        If scegli_soggetto(txtsoggetto.Text, id, nome) Then
            ' info is Nothing for a new address started with no subject searched.
            If IsNothing(info) Then info = New model_altriindirizzi
            info.fk_anagrafica = id
            txtsoggetto.Text = nome
            txtdenominazione.Focus()
        End If
    End Sub

    Private Sub txtsoggetto_KeyDown(sender As Object, e As KeyEventArgs) Handles txtsoggetto.KeyDown
        ' Enter opens the same subject lookup as the button.
        If e.KeyCode = Keys.Enter Then btnsoggetto_Click(sender, e)
    End Sub
End Class
