''' <summary>
''' Lists every document type in a grid and saves each change straight to the database through the
''' document-type manager. The grid columns, the text boxes and the check boxes all edit one shared
''' record, inf. dettagli_rigo loads inf from the current row on a cell click and at the start of
''' each cell edit. The text box and check box handlers then save inf as it stands. The menu items
''' duplicate, reset counters and delete, and each of them rebuilds the grid through carica_doc
''' after a successful call. The two buttons set or clear the warehouse nomenclator link with a
''' separate record and a dedicated update call, not through inf.
''' </summary>
Public Class view_lista_tipo_doc
    ''' <summary>
    ''' Starts as a new record with no id, and dettagli_rigo replaces it with the full record of the
    ''' selected row.
    ''' </summary>
    Dim inf As New ixtelio.tabella_tipo_documenti
    ''' <summary>
    ''' Built once from the connection string when the form is created, while the menu and button
    ''' handlers each build a local manager of their own.
    ''' </summary>
    Dim mng As New ixtelio.manager_tabella_tipo_documenti(stringa_di_connesione)

    Private Sub view_lista_tipo_doc_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Validates the focused control before the result is set for a caller that opened this
        ' form with ShowDialog.
        Me.Validate()
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub


    Private Sub view_lista_tipo_doc_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Only the size comes from settings; the current font family is kept, and the size is
        ' applied before the grid is filled.
        Me.Font = New Font(Me.Font.FontFamily, My.Settings.dimensione_font)
        carica_doc()

    End Sub

#Region "Metodi encapsulati"
    ''' <summary>
    ''' Rebuilds the grid from all stored records. The argument order in Rows.Add must match the
    ''' column indexes 0 to 17 that dtgrid_CellEndEdit reads back.
    ''' </summary>
    Private Sub carica_doc()
        Dim pg As New List(Of ixtelio.tabella_tipo_documenti)
        pg = mng.elenco_record_tutti
        ' The grid is cleared before the Nothing check, so a Nothing result from the manager
        ' leaves the grid empty rather than stale.
        dtgrid.Rows.Clear()
        If Not IsNothing(pg) Then
            For i = 0 To pg.Count - 1
                dtgrid.Rows.Add(pg(i).id_tipodocumento, pg(i).descrizione_documento, pg(i).numero_documento, pg(i).lettera, pg(i).disattiva_numerazione, pg(i).usa_prezzo_ivato, pg(i).magazzino, pg(i).copie, pg(i).pagamenti, pg(i).usa_contatore_fatture_vendita, pg(i).visibile, pg(i).negativo, pg(i).contatore_documento_numero, pg(i).tipo_doc_fattura_elettronica, pg(i).attiva, pg(i).passiva, pg(i).carico, pg(i).scarico)
            Next
            pg = Nothing
        End If
    End Sub


    ''' <summary>
    ''' Fills the notes, report file, three flag check boxes and the warehouse nomenclator id and
    ''' description from the record of the current row.
    ''' </summary>
    Private Sub dettagli_rigo()
        ' Column 0 holds the type id. The whole record is reloaded into inf, so every later save
        ' on this form writes the row last loaded here.
        inf.id_tipodocumento = dtgrid(0, dtgrid.CurrentCell.RowIndex).Value
        ' The manager looks up the record by the id set on the argument and returns it filled in.
        inf = mng.dettagli_record(inf)
        TextBox1.Text = inf.annotazione_documento
        TextBox2.Text = inf.file_report
        chkmag.Checked = inf.aggiorna_prezzo_qta
        chkconail.Checked = inf.contributo_conai
        chkcsagr.Checked = inf.fattura_agricola
        txtidcausmag.Text = inf.fknomeclatoremag
        txtcausalemag.Text = inf.descrizione_nomeclatore
    End Sub

#End Region


#Region "Dtgrid"

    ''' <summary>
    ''' Any cell click, the header row excluded by DataGridView itself, reselects the record that
    ''' the detail controls edit.
    ''' </summary>
    Private Sub dtgrid_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellClick
        dettagli_rigo()
    End Sub

    ''' <summary>
    ''' Column indexes follow the designer column order, from 0 (id) to 17 (Scarico). Each save
    ''' sends all of inf, which dettagli_rigo reloads for the edited row before the save. An edit
    ''' therefore updates the record of the row being edited.
    ''' </summary>
    Private Sub dtgrid_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellEndEdit
        dettagli_rigo()
        If e.ColumnIndex = 1 Then
            ' A cell left empty compares equal to "", even when its Value is Nothing, so the
            ' stored description is kept, yet the record is still saved.
            If dtgrid(1, e.RowIndex).Value <> "" Then inf.descrizione_documento = dtgrid(1, e.RowIndex).Value
            mng.aggiornamento_record(inf)
        End If
        If e.ColumnIndex = 2 Then
            ' Text such as "abc" or an empty cell stores 0, but the cell keeps showing the typed
            ' text until carica_doc runs again.
            If IsNumeric(dtgrid(2, e.RowIndex).Value) Then
                inf.numero_documento = dtgrid(2, e.RowIndex).Value
            Else
                inf.numero_documento = 0
            End If
            mng.aggiornamento_record(inf)
        End If

        If e.ColumnIndex = 3 Then
            inf.lettera = dtgrid(3, e.RowIndex).Value
            mng.aggiornamento_record(inf)
        End If
        If e.ColumnIndex = 4 Then
            ' The cell value is converted to the property type by late binding when it is
            ' assigned.
            inf.disattiva_numerazione = dtgrid(4, e.RowIndex).Value
            mng.aggiornamento_record(inf)
        End If
        If e.ColumnIndex = 5 Then
            inf.usa_prezzo_ivato = dtgrid(5, e.RowIndex).Value
            mng.aggiornamento_record(inf)
        End If

        If e.ColumnIndex = 6 Then
            inf.magazzino = dtgrid(6, e.RowIndex).Value
            mng.aggiornamento_record(inf)
        End If
        If e.ColumnIndex = 7 Then
            inf.copie = dtgrid(7, e.RowIndex).Value
            mng.aggiornamento_record(inf)
        End If
        If e.ColumnIndex = 8 Then
            inf.pagamenti = dtgrid(8, e.RowIndex).Value
            mng.aggiornamento_record(inf)
        End If
        If e.ColumnIndex = 9 Then
            inf.usa_contatore_fatture_vendita = dtgrid(9, e.RowIndex).Value
            mng.aggiornamento_record(inf)
        End If
        If e.ColumnIndex = 10 Then

            inf.visibile = dtgrid(10, e.RowIndex).Value
            mng.aggiornamento_record(inf)
        End If
        If e.ColumnIndex = 11 Then

            inf.negativo = dtgrid(11, e.RowIndex).Value
            mng.aggiornamento_record(inf)
        End If
        If e.ColumnIndex = 12 Then
            ' Unlike column 2, a non-numeric value is also written back into the cell as 0, so the
            ' grid and the saved record agree.
            If Not IsNumeric(dtgrid(12, e.RowIndex).Value) Then dtgrid(12, e.RowIndex).Value = 0
            inf.contatore_documento_numero = dtgrid(12, e.RowIndex).Value
            mng.aggiornamento_record(inf)
        End If

        If e.ColumnIndex = 13 Then

            inf.tipo_doc_fattura_elettronica = dtgrid(13, e.RowIndex).Value
            mng.aggiornamento_record(inf)
        End If
        If e.ColumnIndex = 14 Then

            inf.attiva = dtgrid(14, e.RowIndex).Value
            mng.aggiornamento_record(inf)
        End If
        If e.ColumnIndex = 15 Then

            inf.passiva = dtgrid(15, e.RowIndex).Value
            mng.aggiornamento_record(inf)
        End If
        If e.ColumnIndex = 16 Then

            inf.carico = dtgrid(16, e.RowIndex).Value
            mng.aggiornamento_record(inf)
        End If
        If e.ColumnIndex = 17 Then

            inf.scarico = dtgrid(17, e.RowIndex).Value
            mng.aggiornamento_record(inf)
        End If
    End Sub

    Private Sub dtgrid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub

#End Region
    ''' <summary>
    ''' Saves the whole of inf, so the grid fields go out as they were when the row was last
    ''' selected, together with the new notes.
    ''' </summary>
    Private Sub TextBox1_LostFocus(sender As Object, e As EventArgs) Handles TextBox1.LostFocus
        inf.annotazione_documento = TextBox1.Text
        mng.aggiornamento_record(inf)
    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged

    End Sub

    ''' <summary>
    ''' As with the notes, this writes the full record held in inf, with only the report file path
    ''' changed.
    ''' </summary>
    Private Sub TextBox2_LostFocus(sender As Object, e As EventArgs) Handles TextBox2.LostFocus
        inf.file_report = TextBox2.Text
        mng.aggiornamento_record(inf)
    End Sub

    Private Sub TextBox2_TextChanged(sender As Object, e As EventArgs) Handles TextBox2.TextChanged

    End Sub

    Private Sub DuplicaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DuplicaToolStripMenuItem.Click
        Dim msg = MsgBox("Sei sicuro di voler duplicare il documento selezionato", MsgBoxStyle.YesNo, "DrateZo")
        If msg = MsgBoxResult.Yes Then
            Dim ts As New ixtelio.tabella_tipo_documenti
            ' Reads the id from the current row, loads the full record and copies every field
            ' except the id, which contatore_record supplies before the insert.
            ts.id_tipodocumento = dtgrid(0, dtgrid.CurrentCell.RowIndex).Value
            Dim gs As New ixtelio.manager_tabella_tipo_documenti(stringa_di_connesione)
            ts = gs.dettagli_record(ts)
            ts.id_tipodocumento = gs.contatore_record()
            gs.inserimento_record(ts)
            gs = Nothing
            ts = Nothing
            carica_doc()
        End If

    End Sub

    Private Sub chkmag_CheckedChanged(sender As Object, e As EventArgs) Handles chkmag.CheckedChanged

    End Sub

    ''' <summary>
    ''' Saving happens on Click and not on CheckedChanged, because dettagli_rigo sets Checked in
    ''' code, which raises CheckedChanged but not Click, so loading a row does not trigger a save.
    ''' </summary>
    Private Sub chkmag_Click(sender As Object, e As EventArgs) Handles chkmag.Click
        inf.aggiorna_prezzo_qta = chkmag.Checked
        mng.aggiornamento_record(inf)
    End Sub

    Private Sub chkconail_CheckedChanged(sender As Object, e As EventArgs) Handles chkconail.CheckedChanged

    End Sub

    ''' <summary>
    ''' Same pattern as chkmag: only a user click writes the flag into inf and saves it.
    ''' </summary>
    Private Sub chkconail_Click(sender As Object, e As EventArgs) Handles chkconail.Click
        inf.contributo_conai = chkconail.Checked
        mng.aggiornamento_record(inf)
    End Sub

    Private Sub chkcsagr_CheckedChanged(sender As Object, e As EventArgs) Handles chkcsagr.CheckedChanged

    End Sub

    ''' <summary>
    ''' Same pattern again, here for the agricultural invoice flag.
    ''' </summary>
    Private Sub chkcsagr_Click(sender As Object, e As EventArgs) Handles chkcsagr.Click
        inf.fattura_agricola = chkcsagr.Checked
        mng.aggiornamento_record(inf)
    End Sub

    Private Sub AzzeraContatoriToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AzzeraContatoriToolStripMenuItem.Click
        Dim msg = MsgBox("Sei sicuro di voler azzerare i contatori?", MsgBoxStyle.YesNo, "DrateZo")
        If msg = MsgBoxResult.Yes Then
            Dim gs As New ixtelio.manager_tabella_tipo_documenti(stringa_di_connesione)
            ' The grid is reloaded only when the manager reports that the reset succeeded.
            If gs.azzera_numero_documenti Then carica_doc()
            gs = Nothing
        End If

    End Sub

    ''' <summary>
    ''' After the picker returns OK, its grid is still readable, and the id of its current row
    ''' selects the nomenclator record whose description and id are shown here.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim xx As New view_lista_nomeclatore_sian
        If xx.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim p As New ixtelio.tabella_nomeclatore_magazzino
            p.id_nomeclatore = 0
            p.codice = ""
            Dim iv As New ixtelio.manager_tabella_nomeclatore_magazzino(stringa_di_connesione)
            p.id_nomeclatore = xx.dtgrid(0, xx.dtgrid.CurrentCell.RowIndex).Value
            p = iv.dettagli_record(p)
            txtcausalemag.Text = p.descrizione
            txtidcausmag.Text = p.id_nomeclatore
            p = Nothing
            iv = Nothing

            Dim ct As New ixtelio.tabella_tipo_documenti
            ct.id_tipodocumento = Me.dtgrid(0, Me.dtgrid.CurrentCell.RowIndex).Value
            ' The text box value is converted implicitly to the key type. Only this key is saved,
            ' through a fresh record, so inf keeps its previous fknomeclatoremag until the row is
            ' selected again.
            ct.fknomeclatoremag = txtidcausmag.Text

            Dim cm As New ixtelio.manager_tabella_tipo_documenti(stringa_di_connesione)
            cm.aggiorna_tipi_documenti_causali(ct)
            cm = Nothing
            ct = Nothing
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Clears the link by storing 0 as the key, both on screen and in the record of the current
        ' grid row.
        Me.txtidcausmag.Text = 0
        Me.txtcausalemag.Text = ""
        Dim ct As New ixtelio.tabella_tipo_documenti
        ct.id_tipodocumento = Me.dtgrid(0, Me.dtgrid.CurrentCell.RowIndex).Value
        ct.fknomeclatoremag = 0
        Dim cm As New ixtelio.manager_tabella_tipo_documenti(stringa_di_connesione)
        cm.aggiorna_tipi_documenti_causali(ct)
        cm = Nothing
        ct = Nothing
    End Sub

    Private Sub dtgrid_CellContextMenuStripChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellContextMenuStripChanged

    End Sub

    Private Sub EliminaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EliminaToolStripMenuItem.Click

        Dim id As Integer = dtgrid(0, dtgrid.CurrentCell.RowIndex).Value
        ' Ids up to 17 are refused as predefined types, so id 17 shows the warning while id 18
        ' asks for confirmation.
        If id > 17 Then
            Dim msg = MsgBox("Sei sicuri di voler eliminare il tipo di documento?", MsgBoxStyle.YesNo, "DrateZo")
            If msg = MsgBoxResult.No Then
                Exit Sub
            Else
                Dim cv As New ixtelio.tabella_tipo_documenti
                cv.id_tipodocumento = id
                Dim ck As New ixtelio.manager_tabella_tipo_documenti(stringa_di_connesione)
                ' The record is removed by id alone, and the grid is refreshed only when the
                ' manager reports success.
                If ck.elimina_record(cv) Then carica_doc()
                ck = Nothing
                cv = Nothing
            End If
        Else
            MsgBox("Attenzione i documenti predefiniti non si possono eliminare", MsgBoxStyle.Exclamation, "DrateZo")

        End If
    End Sub
End Class
