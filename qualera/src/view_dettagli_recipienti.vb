' Edits one container record in a form, and can also rebuild the lot composition of every
' container movement in the magazzino table. The edit side keeps the record in inforec, fills it
' from the controls, and passes it to manager_tabella_recipienti to insert, update, delete or look
' up. nuovo chooses between insert and update, and eseguiop with tastiera decides whether closing
' asks for confirmation. The rebuild blanks every composition column and then replays the
' movements in operation order. While it does so, an in-memory table holds each container's stock
' and composition, and the composition before and after is written on each row. A composition is a
' string of "id#anno-qty" segments joined by ";", which the genera_ and ottieni_ helpers split,
' scale, merge and total.
Imports ixtelio

Public Class view_dettagli_recipienti
    ''' <summary>
    ''' The one record the form edits. Selection handlers and defaults set its foreign keys,
    ''' btnsalva fills the other fields from the controls just before saving, and btncerca replaces
    ''' it with the record read back from the manager.
    ''' </summary>
    Dim inforec As New tabella_recipienti
    ''' <summary>
    ''' Shared manager for container records. Several methods declare a local mng for other tables,
    ''' which hides this field inside those methods.
    ''' </summary>
    Dim mng As New manager_tabella_recipienti(stringa_di_connesione)
    ''' <summary>
    ''' True means the next save inserts a row with a fresh id from contatore_record. False means it
    ''' updates the row whose id inforec already holds.
    ''' </summary>
    Dim nuovo As Boolean = True
    ''' <summary>
    ''' Becomes True after a successful save or after the delete button is used. FormClosing warns
    ''' only while it is False.
    ''' </summary>
    Dim eseguiop As Boolean = False
    ''' <summary>
    ''' Resets every input control. The registration date goes back to today rather than to blank.
    ''' </summary>
    Private Sub azzera_campi()
        cmbmagazzino.Text = ""
        txtdatareg.Text = Date.Today
        txtcod.Text = ""
        txtcapacita.Text = ""
        chkaff.Checked = False
        txtcodfspiv.Text = ""
        txtdtfncont.Text = ""
        chkespsian.Checked = False
        cmbregistro.Text = ""
        txtposizione.Text = ""
        cnbum.Text = ""
        chkdismetti.Checked = False
    End Sub
    ''' <summary>
    ''' Clears inforec, including fk_magazzino and fkregistro. For this reason callers apply the
    ''' default registro and warehouse again afterwards.
    ''' </summary>
    Private Sub azzera_variabile()
        With inforec
            .id_recipiente = Nothing
            .fk_magazzino = Nothing
            .denominazione_magazzino = ""
            .data_registrazione = Nothing
            .codice_recipiente = ""
            .capacita = Nothing
            .affitto = Nothing
            .codfisc_locatore = ""
            .data_fine_contratto = Nothing
            .esporta_sian = Nothing
            .fkregistro = Nothing
            .descrizione_registro = ""
            .posizione = Nothing
            .um = ""
            .nascondi_recipiente = Nothing
        End With
    End Sub
    ''' <summary>
    ''' Fills the warehouse combo with anonymous objects that show denominazione and carry the id in
    ''' Value. A blank first entry with Value 0 is added, so choosing it sets fk_magazzino to 0.
    ''' When the manager returns Nothing or throws, fk_magazzino is cleared so that no stale id
    ''' remains.
    ''' </summary>
    Private Sub carica_magazzini()
        Try
            cmbmagazzino.Items.Clear()
            Dim mng As New manager_tabella_magazzini(stringa_di_connesione)
            Dim lista As New List(Of tabella_magazzini)
            lista = mng.elenco_record
            Dim nmr As Integer
            If Not IsNothing(lista) Then
                cmbmagazzino.DisplayMember = "denominazione"
                cmbmagazzino.Items.Add(New With {.denominazione = "", .Value = 0})
                For nmr = 0 To lista.Count - 1
                    cmbmagazzino.Items.Add(New With {.denominazione = lista.Item(nmr).denominazione, .Value = lista.Item(nmr).id_magazzino})
                Next
            Else
                inforec.fk_magazzino = Nothing
            End If
        Catch ex As Exception
            cmbmagazzino.Items.Clear()
            inforec.fk_magazzino = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Forces DialogResult to OK, so a caller using ShowDialog sees OK however the form was closed.
    ''' </summary>
    Private Sub view_dettagli_recipienti_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    ''' <summary>
    ''' Same pattern as carica_magazzini, for units of measure, with the key named value. No unit id
    ''' is kept, because the unit is saved from the combo text.
    ''' </summary>
    Private Sub carica_um()
        Try
            cnbum.Items.Clear()
            Dim mng As New manager_tabella_unita_misura(stringa_di_connesione)
            Dim lista As New List(Of tabella_unita_misura)
            lista = mng.elenco_record
            Dim nmr As Integer
            If Not IsNothing(lista) Then
                cnbum.DisplayMember = "descrizione_um"
                cnbum.Items.Add(New With {.descrizione_um = "", .value = 0})
                For nmr = 0 To lista.Count - 1
                    cnbum.Items.Add(New With {.descrizione_um = lista.Item(nmr).descrizione_um, .value = lista.Item(nmr).id_um})
                Next
            Else

            End If
        Catch ex As Exception
            cnbum.Items.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Asks only when something was typed (tastiera) and nothing has been saved. The first box is
    ''' just a warning. Answering No to the second sets e.Cancel, which keeps the form open.
    ''' </summary>
    Private Sub view_dettagli_recipienti_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim risp As Integer
        If eseguiop = False And tastiera = True Then
            MsgBox("Attenzione non è stato salvata l'operazione", MsgBoxStyle.Exclamation, "DrateZo")
            risp = MsgBox("Vuoi chiudere lo stesso senza salvare?", MsgBoxStyle.YesNo, "DrateZo")
            If risp = vbNo Then
                e.Cancel = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Set by the form's KeyPress handler and never reset, not even by btnnuovo.
    ''' </summary>
    Dim tastiera As Boolean = False
    Private Sub view_dettagli_recipienti_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        tastiera = True
    End Sub

    ''' <summary>
    ''' The combos are filled before the defaults set their text. The unit comes from settings, the
    ''' registro is fixed to id 1, and the warehouse comes from the manager's default record. The
    ''' registro combo's items are loaded only by carica_registro, which btnreg calls.
    ''' </summary>
    Private Sub view_dettagli_recipienti_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Me.Font = New Font(Me.Font.FontFamily, My.Settings.dimensione_font)
        nuovo = True
        carica_magazzini()
        carica_um()
        cnbum.Text = My.Settings.pred_um_rec
        predefinisci_registro()
        carica_magazzino_predefinito()
        txtdatareg.Text = Date.Today
    End Sub
    ''' <summary>
    ''' Sets fk_magazzino and the combo text together, so btncerca can run without the user picking
    ''' a warehouse. With no default record, fk_magazzino is cleared and btncerca then refuses to
    ''' search.
    ''' </summary>
    Private Sub carica_magazzino_predefinito()
        Dim reg As New tabella_magazzini
        Dim mng As New manager_tabella_magazzini(stringa_di_connesione)
        reg = mng.record_predefinito
        If Not IsNothing(reg) Then
            inforec.fk_magazzino = reg.id_magazzino
            cmbmagazzino.Text = reg.denominazione
        Else
            inforec.fk_magazzino = Nothing
            cmbmagazzino.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Always loads registro id 1. If the manager returns Nothing, the combo text and fkregistro
    ''' keep whatever values they had before.
    ''' </summary>
    Private Sub predefinisci_registro()
        Dim reg As New tabella_registro_movimenti
        Dim mng As New manager_tabella_registro_movimenti(stringa_di_connesione)
        reg.id_registro = 1
        reg = mng.dettagli_record(reg)
        If IsNothing(reg) Then Exit Sub
        cmbregistro.Text = reg.descrizione
        inforec.fkregistro = 1
    End Sub
    ''' <summary>
    ''' Same pattern as carica_magazzini, for movement registers. On a Nothing list or an error,
    ''' fkregistro falls back to 0.
    ''' </summary>
    Private Sub carica_registro()
        Try
            cmbregistro.Items.Clear()
            Dim mng As New manager_tabella_registro_movimenti(stringa_di_connesione)
            Dim lista As New List(Of tabella_registro_movimenti)
            lista = mng.elenco_record
            Dim nmr As Integer
            If Not IsNothing(lista) Then
                cmbregistro.DisplayMember = "descrizione"
                cmbregistro.Items.Add(New With {.descrizione = "", .Value = 0})
                For nmr = 0 To lista.Count - 1
                    cmbregistro.Items.Add(New With {.descrizione = lista.Item(nmr).descrizione, .Value = lista.Item(nmr).id_registro})
                Next
            Else
                inforec.fkregistro = 0
            End If
        Catch ex As Exception
            cmbregistro.Items.Clear()
            inforec.fkregistro = 0
        End Try
    End Sub
    ''' <summary>
    ''' The order matters: azzera_variabile wipes the foreign keys, and the two default loaders then
    ''' put them back. eseguiop goes back to False, so typing and then closing warns again.
    ''' </summary>
    Private Sub btnnuovo_Click(sender As System.Object, e As System.EventArgs) Handles btnnuovo.Click
        azzera_campi()
        azzera_variabile()
        nuovo = True
        predefinisci_registro()
        carica_magazzino_predefinito()
        cnbum.Text = My.Settings.pred_um_rec
        eseguiop = False
    End Sub

    ''' <summary>
    ''' The warehouse and registro keys are not read from the combos here. They keep whatever the
    ''' selection handlers, the defaults or btncerca last stored in inforec.
    ''' </summary>
    Private Sub btnsalva_Click(sender As System.Object, e As System.EventArgs) Handles btnsalva.Click
        Try
            With inforec
                ' A new id is drawn only for a new record. A record loaded by btncerca keeps its
                ' own id, so the update targets that record.
                If nuovo Then .id_recipiente = mng.contatore_record
                ' An unconvertible date raises here. The Catch then saves nothing and shows the
                ' error, and eseguiop stays False.
                .data_registrazione = txtdatareg.Text
                .codice_recipiente = txtcod.Text
                ' Any non-numeric capacity, the empty box included, is saved as 0.
                If IsNumeric(txtcapacita.Text) Then
                    .capacita = txtcapacita.Text
                Else
                    .capacita = 0
                End If
                .um = cnbum.Text
                .affitto = chkaff.Checked
                .codfisc_locatore = txtcodfspiv.Text
                ' A contract end date is stored only when the text parses as a date. Otherwise it
                ' is set to Nothing, so clearing the box clears the stored date.
                If IsDate(txtdtfncont.Text) Then
                    .data_fine_contratto = txtdtfncont.Text
                Else
                    .data_fine_contratto = Nothing
                End If
                .esporta_sian = chkespsian.Checked
                ' A non-numeric or empty position is saved as 0.
                If IsNumeric(txtposizione.Text) Then
                    .posizione = txtposizione.Text
                Else
                    .posizione = 0
                End If
                .nascondi_recipiente = chkdismetti.Checked
            End With
            ' eseguiop is set only when the manager reports success.
            If nuovo Then
                ' After a successful insert, nuovo becomes False, so the next save updates the
                ' same record instead of inserting a duplicate. A failed insert leaves nuovo True,
                ' and a retry draws a new counter value.
                If mng.inserimento_record(inforec) Then
                    nuovo = False
                    eseguiop = True
                End If
            Else
                If mng.aggiornamento_record(inforec) Then
                    nuovo = False
                    eseguiop = True
                    MsgBox("Aggiornamento avvenuto con successo", MsgBoxStyle.Information, "Messaggio")
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore")
        End Try
    End Sub

    ''' <summary>
    ''' Only a record with a positive id is deleted, and a successful delete resets the form to a
    ''' new record with defaults. eseguiop is set even when nothing was deleted, so closing
    ''' afterwards does not prompt.
    ''' </summary>
    Private Sub btnelimina_Click(sender As System.Object, e As System.EventArgs) Handles btnelimina.Click
        If inforec.id_recipiente > 0 Then
            If mng.elimina_record(inforec) Then
                azzera_campi()
                azzera_variabile()
                nuovo = True
                predefinisci_registro()
                carica_magazzino_predefinito()
            End If
        End If
        eseguiop = True
    End Sub
    Private Sub btncerca_Click(sender As System.Object, e As System.EventArgs) Handles btncerca.Click
        Try
            ' The container list dialog is filtered by the selected warehouse. A cleared or
            ' blank-entry fk_magazzino (0) stops the search here.
            If inforec.fk_magazzino = 0 Then
                MsgBox("Specificare prima il magazzino", MsgBoxStyle.Exclamation, "Errore")
                Exit Sub
            End If
            Dim visua As New view_lista_recipienti(inforec.fk_magazzino, cmbmagazzino.Text)
            Dim infaz As New tabella_azienda
            infaz.id_azienda = 1
            Dim mngazi As New manager_tabella_azienda(stringa_di_connesione)
            infaz = mngazi.dettagli_record(infaz)
            mngazi = Nothing
            ' The list's checkbox takes lavora_lotti_recipiente from the company record with id 1.
            visua.CheckBox1.Checked = infaz.lavora_lotti_recipiente
            infaz = Nothing

            If visua.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The id comes from the first column of the grid's current row. dettagli_record
                ' returns the full record, which then replaces inforec, foreign keys included, so
                ' a later save keeps them.
                inforec.id_recipiente = visua.dtgrid.Item(0, visua.dtgrid.CurrentCell.RowIndex).Value
                inforec = mng.dettagli_record(inforec)
                txtcod.Text = inforec.codice_recipiente
                txtdatareg.Text = inforec.data_registrazione
                txtcapacita.Text = inforec.capacita
                chkaff.Checked = inforec.affitto
                txtcodfspiv.Text = inforec.codfisc_locatore
                txtdtfncont.Text = inforec.data_fine_contratto
                chkespsian.Checked = inforec.esporta_sian
                cmbregistro.Text = inforec.descrizione_registro
                txtposizione.Text = inforec.posizione
                cnbum.Text = inforec.um
                chkdismetti.Checked = inforec.nascondi_recipiente
                ' From here on, saving updates the loaded record. The warehouse combo text is left
                ' as the one used for the search.
                nuovo = False
            End If
            visua.Close()
            visua = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore")
        End Try

    End Sub

    ''' <summary>
    ''' SelectedItem is an Object, so .value is resolved by late binding. Visual Basic name lookup
    ''' ignores case, so it finds the Value property. The blank first entry yields 0.
    ''' </summary>
    Private Sub cmbmagazzino_SelectionChangeCommitted(sender As Object, e As System.EventArgs) Handles cmbmagazzino.SelectionChangeCommitted
        inforec.fk_magazzino = cmbmagazzino.SelectedItem.value
    End Sub

    ''' <summary>
    ''' Fills the registration date from the calendar dialog, then disposes the dialog. Any
    ''' exception is swallowed.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            Dim calend As New view_calendario
            If calend.ShowDialog = Windows.Forms.DialogResult.OK Then
                txtdatareg.Text = calend.dataselezionata
            End If
            calend.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same as LinkLabel1, for the contract end date.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Try
            Dim calend As New view_calendario
            If calend.ShowDialog = Windows.Forms.DialogResult.OK Then
                txtdtfncont.Text = calend.dataselezionata
            End If
            calend.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' After a warehouse with an id above 0 is picked, the combo is reloaded so that newly added
    ''' warehouses appear. The picked record is then read and both fk_magazzino and the combo text
    ''' are set. Cancelling or id 0 changes nothing. An error reloads the combo and clears the key.
    ''' </summary>
    Private Sub btnaggmag_Click(sender As System.Object, e As System.EventArgs) Handles btnaggmag.Click
        Try
            Dim vistammag As New view_lista_magazzini
            If vistammag.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim info As New tabella_magazzini
                Dim mng As New manager_tabella_magazzini(stringa_di_connesione)
                If vistammag.dtgrid.Item(0, vistammag.dtgrid.CurrentCell.RowIndex).Value > 0 Then
                    carica_magazzini()
                    info.id_magazzino = vistammag.dtgrid.Item(0, vistammag.dtgrid.CurrentCell.RowIndex).Value
                    info = mng.dettagli_record(info)
                    inforec.fk_magazzino = info.id_magazzino
                    cmbmagazzino.Text = info.denominazione
                    info = Nothing
                    mng = Nothing
                    vistammag.Close()
                    vistammag = Nothing
                End If
            End If
        Catch ex As Exception
            carica_magazzini()
            inforec.fk_magazzino = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Same late-bound lookup as the warehouse combo, here setting fkregistro.
    ''' </summary>
    Private Sub cmbregistro_SelectionChangeCommitted(sender As Object, e As System.EventArgs) Handles cmbregistro.SelectionChangeCommitted
        inforec.fkregistro = cmbregistro.SelectedItem.value
    End Sub

    ''' <summary>
    ''' Works like btnaggmag for movement registers, and is the only path that fills the registro
    ''' combo's list.
    ''' </summary>
    Private Sub btnreg_Click(sender As System.Object, e As System.EventArgs) Handles btnreg.Click
        Try
            Dim vist As New view_lista_registro_mov
            If vist.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim info As New tabella_registro_movimenti
                Dim mng As New manager_tabella_registro_movimenti(stringa_di_connesione)
                If vist.dtgrid.Item(0, vist.dtgrid.CurrentCell.RowIndex).Value > 0 Then
                    carica_registro()
                    info.id_registro = vist.dtgrid.Item(0, vist.dtgrid.CurrentCell.RowIndex).Value
                    info = mng.dettagli_record(info)
                    inforec.fkregistro = info.id_registro
                    cmbregistro.Text = info.descrizione
                    info = Nothing
                    mng = Nothing
                    vist.Close()
                    vist = Nothing
                End If
            End If
        Catch ex As Exception
            carica_registro()
        End Try
    End Sub

    ''' <summary>
    ''' Works like btnaggmag for units. Only the combo text is set, because the unit is stored by
    ''' its description.
    ''' </summary>
    Private Sub btnaddum_Click(sender As System.Object, e As System.EventArgs) Handles btnaddum.Click
        Try
            Dim vist As New view_lista_um
            If vist.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim info As New tabella_unita_misura
                Dim mng As New manager_tabella_unita_misura(stringa_di_connesione)
                If vist.dtgrid.Item(0, vist.dtgrid.CurrentCell.RowIndex).Value > 0 Then
                    carica_um()
                    info.id_um = vist.dtgrid.Item(0, vist.dtgrid.CurrentCell.RowIndex).Value
                    info = mng.dettagli_record(info)
                    cnbum.Text = info.descrizione_um
                    info = Nothing
                    mng = Nothing
                    vist.Close()
                    vist = Nothing
                End If
            End If
        Catch ex As Exception
            carica_um()
        End Try
    End Sub

    ''' <summary>
    ''' Stores the current unit text as the default used by Load and btnnuovo. Save writes the
    ''' settings, and Reload reads them back.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        My.Settings.pred_um_rec = cnbum.Text
        My.Settings.Save()
        My.Settings.Reload()
    End Sub

    Private Sub ToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton1.Click

    End Sub
    ''' <summary>
    ''' Replays every movement row that has a container, ordered by data_operazione, then nop when
    ''' pernumeroanno is True, then id_magazzino. The order matters because each row's composition
    ''' comes from the container state left by earlier rows. The unload row of a transfer must also
    ''' be replayed before any load that refers to it through codusc.
    ''' </summary>
    Public Sub allinea_composizioni_copia(pernumeroanno As Boolean)
        'questa procedura allineare le composizione con i recpienti
        Dim connesione As New OleDb.OleDbConnection
        Dim rs As OleDb.OleDbDataReader = Nothing
        connesione.ConnectionString = stringa_di_connesione
        ' The connection is opened before the Try, so the Finally below closes a connection that
        ' is already open.
        connesione.Open()
        Try
        'caricamento test
        Panel1.Visible = True
        'fine carciamento test
        azzera_composizione(connesione)
        ' Holds one row per container that still has stock. Column 0 is idrec, 1 is lotto (always
        ' ""), 2 is giacenza and 3 is the composition. The code reads these by index.
        Dim tabstato As New DataTable
        tabstato.TableName = "stato_recipienti"

        Dim coll_entita As New DataColumn
        With coll_entita
            .ColumnName = "idrec"
            .DataType = GetType(Integer)
        End With
        tabstato.Columns.Add(coll_entita)

        Dim lotto As New DataColumn
        With lotto
            .ColumnName = "lotto"
            .DataType = GetType(String)
        End With
        tabstato.Columns.Add(lotto)

        Dim giacenza As New DataColumn
        With giacenza
            .ColumnName = "giacenza"
            .DataType = GetType(Double)
        End With
        tabstato.Columns.Add(giacenza)

        Dim composizione As New DataColumn
        With composizione
            .ColumnName = "composizione"
            .DataType = GetType(String)
        End With
        tabstato.Columns.Add(composizione)

        Dim strsql As String
        ' The two queries differ only in the sort. The True case sorts by nop within the same
        ' data_operazione.
        If pernumeroanno = True Then
            strsql = "SELECT id_magazzino,anno,fk_recipiente,fk_recdest,lotto_carico,carico,scarico,ndoc,codusc,idtracciamol,nomeclatore_sian.codsian AS cdsian FROM magazzino " & _
            " INNER JOIN nomeclatore_sian ON nomeclatore_sian.id_nomeclatore=magazzino.fk_nomeclatore " & _
            "WHERE fk_recipiente>0 " & _
            "ORDER BY data_operazione,nop,id_magazzino"
        Else
            strsql = "SELECT id_magazzino,anno,fk_recipiente,fk_recdest,lotto_carico,carico,scarico,ndoc,codusc,idtracciamol,nomeclatore_sian.codsian AS cdsian FROM magazzino " & _
            " INNER JOIN nomeclatore_sian ON nomeclatore_sian.id_nomeclatore=magazzino.fk_nomeclatore " & _
            "WHERE fk_recipiente>0  " & _
             "ORDER BY data_operazione,id_magazzino"
        End If

        Dim cm As New OleDb.OleDbCommand
        cm.CommandText = strsql
        cm.Connection = connesione
        Dim dr As New OleDb.OleDbDataAdapter(cm)
        cm = Nothing
        Dim tab As New DataTable
        ' The query runs once here only to count rows for the progress bar maximum, and then runs
        ' again below as a reader.
        dr.Fill(tab)
        Dim contatoreproc As Integer = tab.Rows.Count
        dr = Nothing
        tab = Nothing

        ProgressBar1.Value = 0
        ProgressBar1.Step = 1
        ProgressBar1.Maximum = contatoreproc

        Dim comm As New OleDb.OleDbCommand(strsql, connesione)
        rs = comm.ExecuteReader
        Dim infmov As New tabella_movimenti_magazzino
        Dim idrecipientelotto As String
        Dim comordprima As String
        Dim posizionetabrec As Integer
        Dim idtraciamolitura As Integer
        ' These variables and comordprima are declared outside the row loop, so their values carry
        ' over from one row to the next.
        Dim giacenzatot As Double
        Dim appgiac As Double
        Dim trovato As Boolean
        If rs.HasRows Then
            idrecipientelotto = ""
            comordprima = ""
            Do While rs.Read
                trovato = False
                ' A null or non-numeric tracking id becomes 0, and the row is then handled as
                ' untracked.
                If IsNumeric(rs.Item("idtracciamol")) Then
                    idtraciamolitura = rs.Item("idtracciamol")
                Else
                    idtraciamolitura = 0
                End If
                'inserimento oppure carico normale senza trasferimento
                If rs.Item("fk_recipiente") <> 0 And rs.Item("fk_recdest") = 0 Then
                    ' Linear search for the container. On a match, Exit For keeps its position,
                    ' stock and composition. If trovato is still False after the loop, the
                    ' container currently holds no stock.
                    For con As Integer = 0 To tabstato.Rows.Count - 1
                        If rs.Item("fk_recipiente") = tabstato.Rows(con).Item(0) Then
                            posizionetabrec = con
                            appgiac = tabstato.Rows(con).Item(2)
                            idrecipientelotto = tabstato.Rows(con).Item(3)
                            trovato = True
                            Exit For
                        Else
                            giacenzatot = 0
                            idrecipientelotto = ""
                            posizionetabrec = 0
                            trovato = False
                        End If
                    Next
                    ' A container not in tabstato starts its stock from this row, and its
                    ' composizione_prima is written as "".
                    If trovato = False Then
                        If rs.Item("codusc").ToString = "" Then
                            If idtraciamolitura = 0 Then
                                Dim lottosingolo As String = ""
                                ' Example: id_magazzino 5, anno 1 and carico 60 give the lot
                                ' "5#1-60" and a stock of 60.
                                lottosingolo = rs.Item("id_magazzino") & "#" & rs.Item("anno") & "-" & rs.Item("carico")
                                tabstato.Rows.Add(rs.Item("fk_recipiente"), "", rs.Item("carico"), lottosingolo)
                                aggiorna_composizione(rs.Item("id_magazzino"), rs.Item("anno"), lottosingolo, "", connesione)
                            Else
                                Dim secindrec As String = ""
                                Dim terzo As Double = 0
                                ' For a tracked load, the composition is built from every row with
                                ' the same tracking id and qtaolio above 0. The stock is their
                                ' total, not carico.
                                recupera_tramite_idtracciamolitura(idtraciamolitura, secindrec, terzo, connesione)
                                tabstato.Rows.Add(rs.Item("fk_recipiente"), "", terzo, secindrec)
                                aggiorna_composizione(rs.Item("id_magazzino"), rs.Item("anno"), secindrec, "", connesione)
                            End If
                        Else
                            Dim datistorni As New DataTable
                            ' For a load with an exit code, only the first matching unload row is
                            ' used. If no row matches, nothing is written and the container is not
                            ' added. An empty source composition is listed in ListBox1 and is
                            ' skipped as well.
                            datistorni = recupera_Scarico_trasferimento_da_numero_uscita(rs.Item("codusc").ToString, connesione)
                            If datistorni.Rows.Count > 0 Then
                                If datistorni.Rows(0).Item("composizione_prima") = "" Then
                                    ListBox1.Items.Add("Anomalia codice: " & rs.Item("codusc").ToString)
                                End If
                                If datistorni.Rows(0).Item("composizione_prima") <> "" Then
                                    Dim com As String = ""
                                    Dim terzo As Double = 0
                                    ' Scales the source to the loaded amount. For example, source
                                    ' "5#1-60;7#1-40" totals 100, and carico 25 gives
                                    ' "5#1-15;7#1-10", while the stock is set to 25.
                                    terzo = ottieni_totale_da_composizione(datistorni.Rows(0).Item("composizione_prima"))
                                    com = genera_composizione_scarico_defferenza(datistorni.Rows(0).Item("composizione_prima"), rs.Item("carico"), terzo)
                                    tabstato.Rows.Add(rs.Item("fk_recipiente"), "", rs.Item("carico"), com)
                                    aggiorna_composizione(rs.Item("id_magazzino"), rs.Item("anno"), com, "", connesione)
                                End If
                            End If
                        End If
                    Else
                        If rs.Item("carico") > 0 Then
                            If rs.Item("codusc").ToString = "" Then
                                If idtraciamolitura = 0 Then
                                    Dim lottocarico As String = ""
                                    ' Appends the new lot without merging. For example, "5#1-60"
                                    ' plus row 9, anno 1, carico 20 gives "5#1-60;9#1-20" and a
                                    ' stock of 80. The earlier composition is written as
                                    ' composizione_prima.
                                    lottocarico = idrecipientelotto & ";" & rs.Item("id_magazzino") & "#" & rs.Item("anno") & "-" & rs.Item("carico")
                                    giacenzatot = appgiac + rs.Item("carico")
                                    tabstato.Rows(posizionetabrec).Item(2) = giacenzatot
                                    tabstato.Rows(posizionetabrec).Item(3) = lottocarico
                                    aggiorna_composizione(rs.Item("id_magazzino"), rs.Item("anno"), lottocarico, idrecipientelotto, connesione)
                                Else
                                    Dim tercarico As Double
                                    Dim quarincomp As String = ""
                                    recupera_tramite_idtracciamolitura(idtraciamolitura, quarincomp, tercarico, connesione)
                                    ' A tracked load adds the tracked total to the stock, not this
                                    ' row's carico.
                                    giacenzatot = appgiac + tercarico
                                    tabstato.Rows(posizionetabrec).Item(2) = giacenzatot
                                    Dim quartotab As String = ""
                                    quartotab = idrecipientelotto & ";" & quarincomp
                                    tabstato.Rows(posizionetabrec).Item(3) = quartotab
                                    aggiorna_composizione(rs.Item("id_magazzino"), rs.Item("anno"), quartotab, idrecipientelotto, connesione)
                                End If
                            Else
                                'crea l'inserimento se è indicato il codice uscita 
                                Dim datistorni As New DataTable
                                datistorni = recupera_Scarico_trasferimento_da_numero_uscita(rs.Item("codusc").ToString, connesione)
                                If datistorni.Rows.Count > 0 Then
                                    If datistorni.Rows(0).Item("composizione_prima") = "" Then
                                        ListBox1.Items.Add("Anomalia codice: " & rs.Item("codusc").ToString)
                                    End If
                                    If datistorni.Rows(0).Item("composizione_prima") <> "" Then
                                        Dim compoo As String = ""
                                        Dim terzo As Double = 0
                                        terzo = ottieni_totale_da_composizione(datistorni.Rows(0).Item("composizione_prima"))
                                        ' The scaled share is merged into the existing composition
                                        ' by lot key. For example, "5#1-45" with the share
                                        ' "5#1-10;8#1-20" becomes "5#1-55;8#1-20".
                                        compoo = genera_composizione_scarico_defferenza(datistorni.Rows(0).Item("composizione_prima"), rs.Item("carico"), terzo)
                                        giacenzatot = appgiac + rs.Item("carico")
                                        Dim comord As String = ""
                                        comord = genera_composizione_carico(idrecipientelotto, compoo)
                                        tabstato.Rows(posizionetabrec).Item(2) = giacenzatot
                                        tabstato.Rows(posizionetabrec).Item(3) = comord
                                        aggiorna_composizione(rs.Item("id_magazzino"), rs.Item("anno"), comord, idrecipientelotto, connesione)
                                    End If
                                End If
                            End If
                        End If
                        ' An unload applies only when the row has no carico. Each lot shrinks in
                        ' proportion, and the stock drops by scarico.
                        If rs.Item("scarico") > 0 And rs.Item("carico") = 0 Then
                            giacenzatot = appgiac - rs.Item("scarico")
                            Dim comord As String = ""
                            comord = genera_composizione_scarico(idrecipientelotto, rs.Item("scarico"), appgiac)
                            tabstato.Rows(posizionetabrec).Item(2) = giacenzatot
                            tabstato.Rows(posizionetabrec).Item(3) = comord
                            aggiorna_composizione(rs.Item("id_magazzino"), rs.Item("anno"), comord, idrecipientelotto, connesione)
                        End If
                    End If
                Else
                    'regolazione magazzino standard
                    If rs.Item("scarico") > 0 Then
                        For con As Integer = 0 To tabstato.Rows.Count - 1
                            If rs.Item("fk_recipiente") = tabstato.Rows(con).Item(0) Then
                                posizionetabrec = con
                                appgiac = tabstato.Rows(con).Item(2)
                                idrecipientelotto = tabstato.Rows(con).Item(3)
                                trovato = True
                                Exit For
                            End If
                        Next
                        If trovato = True Then
                            giacenzatot = appgiac - rs.Item("scarico")
                            Dim comord2 As String = ""
                            ' Example: with stock 100 and "5#1-60;7#1-40", scarico 25 removes
                            ' "5#1-15;7#1-10" and leaves "5#1-45;7#1-30".
                            comordprima = genera_composizione_scarico_defferenza(idrecipientelotto, rs.Item("scarico"), appgiac)
                            comord2 = genera_composizione_scarico(idrecipientelotto, rs.Item("scarico"), appgiac)
                            tabstato.Rows(posizionetabrec).Item(2) = giacenzatot
                            tabstato.Rows(posizionetabrec).Item(3) = comord2
                            aggiorna_composizione(rs.Item("id_magazzino"), rs.Item("anno"), comord2, idrecipientelotto, connesione)
                        Else
                            ' A container with no stock has nothing to remove, so the portion
                            ' passed on to the load is empty.
                            comordprima = ""
                        End If
                    End If
                    If rs.Item("carico") > 0 Then
                        For con As Integer = 0 To tabstato.Rows.Count - 1
                            If rs.Item("fk_recipiente") = tabstato.Rows(con).Item(0) Then
                                posizionetabrec = con
                                appgiac = tabstato.Rows(con).Item(2)
                                idrecipientelotto = tabstato.Rows(con).Item(3)
                                trovato = True
                                Exit For
                            Else
                                giacenzatot = 0
                                idrecipientelotto = ""
                                posizionetabrec = 0
                                trovato = False
                            End If
                        Next

                        ' A container with no stock starts with comordprima as its composition. If
                        ' this row had no scarico, that value is the one left by an earlier row.
                        If trovato = False Then
                            tabstato.Rows.Add(rs.Item("fk_recipiente"), "", rs.Item("carico"), comordprima)
                            aggiorna_composizione(rs.Item("id_magazzino"), rs.Item("anno"), comordprima, "", connesione)

                        Else
                            giacenzatot = appgiac + rs.Item("carico")
                            Dim comord As String = ""
                            comord = genera_composizione_carico(idrecipientelotto, comordprima)
                            tabstato.Rows(posizionetabrec).Item(2) = giacenzatot
                            tabstato.Rows(posizionetabrec).Item(3) = comord
                            aggiorna_composizione(rs.Item("id_magazzino"), rs.Item("anno"), comord, idrecipientelotto, connesione)
                        End If

                    End If

                End If

                ' Drops containers whose stock reached zero or went below it, so a later load
                ' starts a fresh composition. AcceptChanges commits the deletions, so the searches
                ' above never read a row marked deleted, which would throw
                ' DeletedRowInaccessibleException.
                For con As Integer = 0 To tabstato.Rows.Count - 1
                    Select Case tabstato.Rows(con).Item(2)
                        Case 0
                            tabstato.Rows(con).Delete()
                        Case Is < 0
                            tabstato.Rows(con).Delete()
                    End Select
                Next
                tabstato.AcceptChanges()

                ' Advances the bar once per row. DoEvents lets the form repaint and handle input
                ' during the replay.
                ProgressBar1.PerformStep()

                Application.DoEvents()

            Loop
        End If
        Finally
        ' Runs whether or not the replay throws: it closes the reader and the connection and hides
        ' the progress panel.
        If Not IsNothing(rs) Then rs.Close()
        connesione.Close()
        connesione = Nothing

        Panel1.Visible = False
        End Try
        ' Rows flagged as anomalies during the replay are shown by filling the form with the list.
        If ListBox1.Items.Count > 0 Then
            ListBox1.Visible = True
            ListBox1.Dock = DockStyle.Fill
            Panel2.Visible = True
            Panel2.Dock = DockStyle.Fill
        End If

    End Sub

    ''' <summary>
    ''' Returns the rows that unload from a container under the given exit code, passed as a
    ''' parameter. The caller reads only the first row's composizione_prima.
    ''' </summary>
    Private Function recupera_Scarico_trasferimento_da_numero_uscita(ByVal codusc As String, connesione As OleDb.OleDbConnection) As DataTable
        Dim cmm As New OleDb.OleDbCommand
        Dim strsqlcmm As String = "SELECT id_magazzino,anno,fk_recipiente,scarico,nomeclatore_sian.codsian,composizione_prima FROM magazzino " & _
                    "INNER JOIN nomeclatore_sian ON nomeclatore_sian.id_nomeclatore=magazzino.fk_nomeclatore " & _
                    "WHERE codusc=? AND scarico <>0 AND fk_recipiente <>0"
        cmm.CommandText = strsqlcmm
        cmm.Connection = connesione
        cmm.Parameters.AddWithValue("?", codusc)
        Dim dra As New OleDb.OleDbDataAdapter(cmm)
        Dim tabstorni As New DataTable
        dra.Fill(tabstorni)
        dra = Nothing
        cmm = Nothing
        Return tabstorni
    End Function

    ''' <summary>
    ''' Builds an "id#anno-qtaolio" segment for each row with this tracking id, in reader order, and
    ''' sums qtaolio. With no rows, it returns "" and 0 through the ByRef arguments. The id is
    ''' joined into the SQL text.
    ''' </summary>
    Private Sub recupera_tramite_idtracciamolitura(idtracciamolitura As String, ByRef composizione As String, ByRef giactotale As Double, ByVal connesione As OleDb.OleDbConnection)
        Dim strcoosql As String = "SELECT id_magazzino,anno,fk_recipiente,qtaolio,nomeclatore_sian.codsian FROM magazzino " & _
                           "INNER JOIN nomeclatore_sian ON nomeclatore_sian.id_nomeclatore=magazzino.fk_nomeclatore " & _
                           "WHERE idtracciamol=" & idtracciamolitura & " AND qtaolio >0"
        Dim cm As New OleDb.OleDbCommand
        cm.CommandText = strcoosql
        cm.Connection = connesione
        Dim rs As OleDb.OleDbDataReader
        rs = cm.ExecuteReader
        Dim giacenza As Double
        Dim contprendi As Integer
        Dim appindrec As String = ""
        If rs.HasRows Then
            Do While rs.Read
                If contprendi = 0 Then
                    appindrec = rs.Item("id_magazzino") & "#" & rs.Item("anno") & "-" & rs.Item("qtaolio")
                Else
                    appindrec = appindrec & ";" & rs.Item("id_magazzino") & "#" & rs.Item("anno") & "-" & rs.Item("qtaolio")
                End If
                giacenza = giacenza + rs.Item("qtaolio")
                contprendi = contprendi + 1
            Loop
        End If
        rs.Close()
        rs = Nothing
        composizione = appindrec
        giactotale = giacenza
        cm = Nothing
    End Sub


    ''' <summary>
    ''' Sets lotto_carico to the operation id followed directly by the year value. For example, 12
    ''' and 3 give "123". Errors are shown in a message box, not raised.
    ''' </summary>
    Private Sub aggiorna_lotto_giacenza_iniziale(idoperazione As Integer, anno As Integer, cng As OleDb.OleDbConnection)
        Try
            Dim strcom As String = "UPDATE magazzino SET lotto_carico='" & idoperazione & anno & "' WHERE id_magazzino=" & idoperazione & " AND anno=" & anno
            Dim cmm As New OleDb.OleDbCommand(strcom, cng)
            cmm.ExecuteNonQuery()
            cmm = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub
    ''' <summary>
    ''' Blanks both composition columns on every magazzino row. An error is shown in a message box
    ''' rather than raised, so the replay still goes on.
    ''' </summary>
    Private Sub azzera_composizione(cng As OleDb.OleDbConnection)
        Try
            Dim strcom As String = "UPDATE magazzino SET composizione='',composizione_prima=''"
            Dim cmm As New OleDb.OleDbCommand(strcom, cng)
            cmm.ExecuteNonQuery()
            cmm = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Aggiorna composizione")
        End Try
    End Sub
    ''' <summary>
    ''' OleDb placeholders are positional, so the parameters must be added in the same order as the
    ''' ? marks. Their names are ignored. Errors are shown for each row, and the replay continues.
    ''' </summary>
    Private Sub aggiorna_composizione(idoperazione As Integer, anno As Integer, composizione As String, composizione_prima As String, cng As OleDb.OleDbConnection)
        Try
            Dim strcom As String = "UPDATE magazzino SET composizione=?,composizione_prima=? WHERE id_magazzino=? AND anno=?"
            Dim cmm As New OleDb.OleDbCommand(strcom, cng)
            cmm.Parameters.AddWithValue("?", composizione)
            cmm.Parameters.AddWithValue("?", composizione_prima)
            cmm.Parameters.AddWithValue("?", idoperazione)
            cmm.Parameters.AddWithValue("?", anno)
            cmm.ExecuteNonQuery()
            cmm = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Aggiorna composizione")
        End Try
    End Sub
    ''' <summary>
    ''' Returns what remains after unloading qta in proportion from each lot. For example, stock 100
    ''' with "5#1-60;7#1-40" and qta 25 removes 60% of 25 = 15 and 40% of 25 = 10, giving
    ''' "5#1-45;7#1-30". CInt rounds half to even, and lots that round to 0 or below are dropped. A
    ''' qta of 0 or less returns "".
    ''' </summary>
    Private Function genera_composizione_scarico(composizione_prima As String, qta As Double, giacenza As Double) As String
        Dim parte() As String
        Dim composizione As String = ""
        Dim Tot As Double
        Dim partlott As String
        Dim appq As Double
        Dim qtasott As Double
        Dim app As String

        Try
            parte = Split(composizione_prima, ";")
            partlott = ""
            If qta > 0 Then
                For t = 0 To UBound(parte)
                    Dim partida() As String
                    ' The first piece split on "-" is the lot key and the second is the quantity.
                    ' Any further pieces are ignored.
                    partida = Split(parte(t), "-")
                    For che = 0 To UBound(partida)
                        If che = 0 Then partlott = partida(che)
                        If che = 1 Then appq = partida(che)
                    Next
                    Tot = appq / giacenza * 100
                    qtasott = qta * Tot / 100
                    appq = appq - qtasott
                    If CInt(appq) > 0 Then
                        app = partlott & "-" & CInt(appq)
                        If composizione = "" Then
                            composizione = app
                        Else
                            composizione = composizione & ";" & app
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore")
        End Try
        Return composizione
    End Function
    ''' <summary>
    ''' Returns the portion removed from each lot rather than the remainder. With the same example,
    ''' it gives "5#1-15;7#1-10". Unlike genera_composizione_scarico, it has no Try and no check on
    ''' qta.
    ''' </summary>
    Private Function genera_composizione_scarico_defferenza(composizione_prima As String, qta As Double, giacenza As Double) As String
        Dim parte() As String
        Dim composizione As String = ""
        Dim Tot As Double
        Dim partlott As String
        Dim appq As Double
        Dim qtasott As Double
        Dim app As String

        parte = Split(composizione_prima, ";")
        partlott = ""
        For t = 0 To UBound(parte)
            Dim partida() As String
            partida = Split(parte(t), "-")
            For che = 0 To UBound(partida)
                If che = 0 Then partlott = partida(che)
                If che = 1 Then appq = partida(che)
            Next
            Tot = appq / giacenza * 100
            qtasott = qta * Tot / 100
            appq = qtasott
            app = partlott & "-" & CInt(appq)
            If CInt(appq) > 0 Then
                If composizione = "" Then
                    composizione = app
                Else
                    composizione = composizione & ";" & app
                End If
            End If
        Next
        Return composizione
    End Function
    ''' <summary>
    ''' Merges an incoming composition into an existing one. If the existing one is empty, the
    ''' incoming string is returned unchanged. Otherwise both are split and quantities are summed
    ''' per lot key, in order of first appearance, with each quantity rounded by CInt before adding.
    ''' For example, "5#1-45" and "5#1-10;8#1-20" give "5#1-55;8#1-20".
    ''' </summary>
    Private Function genera_composizione_carico(composizione_prima As String, composizione_in_entrata As String) As String
        Dim compofinal As String = ""
        Dim appq As Double
        Dim partlott As String

        If composizione_prima = "" Then
            compofinal = composizione_in_entrata
            Return compofinal
        End If

        composizione_prima = composizione_prima & ";" & composizione_in_entrata

        Dim tabcomp As New DataTable
        tabcomp.TableName = "composizione"

        Dim lottcol As New DataColumn
        With lottcol
            .ColumnName = "lotto"
            .DataType = GetType(String)
        End With
        tabcomp.Columns.Add(lottcol)
        lottcol = Nothing

        Dim qtacol As New DataColumn
        With qtacol
            .ColumnName = "qta"
            .DataType = GetType(Double)
        End With
        tabcomp.Columns.Add(qtacol)
        qtacol = Nothing

        Dim parte() As String

        parte = Split(composizione_prima, ";")
        partlott = ""
        For t = 0 To UBound(parte)
            Dim partida() As String
            partida = Split(parte(t), "-")
            For che = 0 To UBound(partida)
                If che = 0 Then partlott = partida(che)
                If che = 1 Then appq = partida(che)
            Next
            If tabcomp.Rows.Count > 0 Then
                Dim trova As Boolean = False
                Dim posrec As Integer
                For c = 0 To tabcomp.Rows.Count - 1
                    ' Linear lookup by lot key. A repeated key adds its quantity to the first row
                    ' for that key instead of creating another row.
                    If partlott = tabcomp.Rows(c).Item(0) Then
                        trova = True
                        posrec = c
                        Exit For
                    End If
                Next
                If trova = True Then
                    tabcomp.Rows(posrec).Item(1) = tabcomp.Rows(posrec).Item(1) + CInt(appq)
                Else
                    Dim rec As DataRow
                    rec = tabcomp.NewRow
                    rec.Item("lotto") = partlott
                    rec.Item("qta") = CInt(appq)
                    tabcomp.Rows.Add(rec)
                End If

            Else
                Dim rec As DataRow
                rec = tabcomp.NewRow
                rec.Item("lotto") = partlott
                rec.Item("qta") = CInt(appq)
                tabcomp.Rows.Add(rec)
            End If
        Next
        ' Rebuilds the string as "lot-qty" pairs joined by ";", in the row order of the merge
        ' table.
        For y = 0 To tabcomp.Rows.Count - 1
            If y = 0 Then
                compofinal = tabcomp.Rows(y).Item(0) & "-" & tabcomp.Rows(y).Item(1)
            Else
                compofinal = compofinal & ";" & tabcomp.Rows(y).Item(0) & "-" & tabcomp.Rows(y).Item(1)
            End If
        Next

        Return compofinal

    End Function
    ''' <summary>
    ''' Adds up the quantity piece of each segment. For example, "5#1-15;7#1-10" gives 25, and ""
    ''' gives 0. After an error it shows a message and returns 0, because the result is assigned
    ''' only at the end.
    ''' </summary>
    Private Function ottieni_totale_da_composizione(composizione As String) As Double
        Dim parte() As String
        Dim partlott As String
        Dim totale As Double = 0
        Try
            parte = Split(composizione, ";")
            partlott = ""
            For t = 0 To UBound(parte)
                Dim partida() As String
                partida = Split(parte(t), "-")
                For che = 0 To UBound(partida)
                    If che = 0 Then partlott = partida(che)
                    If che = 1 Then totale = totale + partida(che)
                Next
            Next
            ottieni_totale_da_composizione = totale
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore")
        End Try
    End Function

    Private Sub txtcapacita_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtcapacita.KeyPress
        ' A typed "." is replaced by ",", so the capacity box gets a comma as its decimal
        ' separator.
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
    End Sub

    Private Sub txtcapacita_TextChanged(sender As Object, e As System.EventArgs) Handles txtcapacita.TextChanged

    End Sub


    ''' <summary>
    ''' Replays in date order after confirmation. The toolbar is disabled so that no second replay
    ''' can start while DoEvents handles clicks, and the Finally enables it again even if the replay
    ''' throws.
    ''' </summary>
    Private Sub PerDataOperazioneToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PerDataOperazioneToolStripMenuItem.Click
        Dim risp As Integer
        risp = MsgBox("Sei sicuro di voler allineare le composizioni?", MsgBoxStyle.YesNo, "Recipienti")
        If risp = vbYes Then
            Me.Cursor = Cursors.WaitCursor
            ToolStrip1.Enabled = False
            Try
                allinea_composizioni_copia(False)
            Finally
                ToolStrip1.Enabled = True
            End Try
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Replays with nop as the second sort key, after the same confirmation.
    ''' </summary>
    Private Sub PerNumeroOperazioneAnnoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PerNumeroOperazioneAnnoToolStripMenuItem.Click
        Dim risp As Integer
        risp = MsgBox("Sei sicuro di voler allineare le composizioni?", MsgBoxStyle.YesNo, "Recipienti")
        If risp = vbYes Then
            ' This path disables the toolbar during the replay. The date-order path does the same
            ' and also changes the cursor.
            ToolStrip1.Enabled = False
            allinea_composizioni_copia(True)
            ToolStrip1.Enabled = True
        End If
    End Sub
End Class
