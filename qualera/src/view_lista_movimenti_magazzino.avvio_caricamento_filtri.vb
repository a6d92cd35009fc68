' Manages the filter side of a warehouse movement list form. On load it restores grid column
' widths, checkbox states and the font from My.Settings, reads the company record to set number
' formats, and, only on the first load (guarded by primoavvio), fills the filter combo boxes from
' database tables and selects the default warehouse. Each combo or lookup choice is written into
' the shared search record infmagacerca, and the warehouse choice also goes into info_magazzino,
' which drives the container list. On close the widths and checkbox states are written back to
' My.Settings.
Imports ixtelio
Partial Public Class view_lista_movimenti_magazzino
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Fills cmbcategoria with anonymous items whose descrizione_categoria is displayed and whose
    ''' value holds the category id. If the manager returns Nothing the combo stays empty, without
    ''' even the blank entry. Any exception clears it.
    ''' </summary>
    Private Sub carica_categorie_sian()
        Try
            cmbcategoria.Items.Clear()
            Dim manager_cat As New manager_tabella_categoria_sian(stringa_di_connesione)
            Dim listacat As New List(Of tabella_categorie_sian)
            listacat = manager_cat.elenco_record()
            If IsNothing(listacat) = False Then
                cmbcategoria.DisplayMember = "descrizione_categoria"
                ' A blank first entry with value 0 stands for "no category". For example,
                ' categories with ids 4 and 7 give three items with values 0, 4 and 7.
                cmbcategoria.Items.Add(New With {.descrizione_categoria = "", .value = 0})
                For u As Integer = 0 To listacat.Count - 1
                    cmbcategoria.Items.Add(New With {.descrizione_categoria = listacat.Item(u).descrizione_categoria, .value = listacat.Item(u).id_categoria})
                Next
            Else

            End If
        Catch ex As Exception
            cmbcategoria.Items.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as carica_categorie_sian, for cmborsian: a blank item with value 0, then one
    ''' item per origin carrying id_origine.
    ''' </summary>
    Private Sub carica_origine_sian()
        Try
            cmborsian.Items.Clear()
            Dim manager_ori As New manager_tabella_origine_sian(stringa_di_connesione)
            Dim listaori As New List(Of tabella_origine_sian)
            listaori = manager_ori.elenco_record()
            If IsNothing(listaori) = False Then
                cmborsian.DisplayMember = "descrizione_origine"
                cmborsian.Items.Add(New With {.descrizione_origine = "", .value = 0})
                For u As Integer = 0 To listaori.Count - 1
                    cmborsian.Items.Add(New With {.descrizione_origine = listaori.Item(u).descrizione_origine, .value = listaori.Item(u).id_origine})
                Next
            Else

            End If
        Catch ex As Exception
            cmborsian.Items.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Puts the cursor back to the default arrow every time the form is activated.
    ''' </summary>
    Private Sub view_lista_movimenti_magazzino_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Persists the grid layout and the two checkbox choices when the form closes. The column
    ''' indexes written here mirror the ones read in view_lista_magazzino_Load, so widths round-trip
    ''' between sessions.
    ''' </summary>
    Private Sub view_lista_magazzino_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Validate()
        ' Drops the reference held in infpag_generale.
        If IsNothing(infpag_generale) = False Then
            infpag_generale = Nothing
        End If
        Try
            ' If the grid has fewer columns than these indexes, the access throws. The catch then
            ' runs End, which terminates the whole application rather than just this form.
            My.Settings.lgnop = Me.dtgrid.Columns(2).Width
            My.Settings.lgnopsian = Me.dtgrid.Columns(3).Width
            My.Settings.lgtipodoc = Me.dtgrid.Columns(4).Width
            My.Settings.lgcausale = Me.dtgrid.Columns(5).Width
            My.Settings.lgtipodoc = Me.dtgrid.Columns(6).Width
            My.Settings.lgmagdesr = Me.dtgrid.Columns(7).Width
            My.Settings.lgndoc = Me.dtgrid.Columns(8).Width
            My.Settings.lgdtdoc = Me.dtgrid.Columns(9).Width
            My.Settings.lgsg = Me.dtgrid.Columns(10).Width
            My.Settings.lgart = Me.dtgrid.Columns(12).Width
            My.Settings.lgtp = Me.dtgrid.Columns(13).Width
            My.Settings.accorciaang = Me.chksolodenanag.Checked
            My.Settings.accorcianom = Me.chksolodesccaus.Checked
            ' Save writes the values to the user settings store, and Reload rereads them so later
            ' reads see the stored values.
            My.Settings.Save()
            My.Settings.Reload()
            iazz = Nothing
        Catch ex As Exception
            End
        End Try
    End Sub

    ''' <summary>
    ''' Fills cmblistamagazzini with a blank item (Value 0) followed by one item per warehouse. The
    ''' property is named Value here, but the late-bound .value read in
    ''' cmblistamagazzini_SelectionChangeCommitted still finds it, because VB member names are
    ''' case-insensitive.
    ''' </summary>
    Private Sub carica_magazzini()
        Try
            cmblistamagazzini.Items.Clear()
            Dim manager_magazzini As New manager_tabella_magazzini(stringa_di_connesione)
            Dim listamagaz As New List(Of tabella_magazzini)
            listamagaz = manager_magazzini.elenco_record()
            If IsNothing(listamagaz) = False Then
                cmblistamagazzini.DisplayMember = "denominazione"
                cmblistamagazzini.Items.Add(New With {.denominazione = "", .Value = 0})
                For u As Integer = 0 To listamagaz.Count - 1
                    cmblistamagazzini.Items.Add(New With {.denominazione = listamagaz.Item(u).denominazione, .Value = listamagaz.Item(u).id_magazzino})
                Next
            Else
                ' With no warehouse list, the current warehouse id falls back to 0, so a later
                ' carica_recipienti call asks for the containers of warehouse 0.
                info_magazzino.id_magazzino = 0
            End If
        Catch ex As Exception
            cmblistamagazzini.Items.Clear()
            info_magazzino.id_magazzino = 0
        End Try
    End Sub


    ''' <summary>
    ''' Fills cmbrec with the containers of warehouse info_magazzino.id_magazzino. Callers must set
    ''' that id first, as carica_magazzino_predefinito and
    ''' cmblistamagazzini_SelectionChangeCommitted do.
    ''' </summary>
    Private Sub carica_recipienti()
        Try
            ' Lets pending window messages run before the database query starts.
            Application.DoEvents()
            ' Clears the typed text as well as the items, so a container code from the previously
            ' chosen warehouse does not stay visible.
            cmbrec.Text = ""
            cmbrec.Items.Clear()
            Dim manager_recipienti As New manager_tabella_recipienti(stringa_di_connesione)
            Dim listarec As New List(Of tabella_recipienti)
            Dim inforic As New tabella_recipienti
            ' The filter record carries only the warehouse key, so the manager receives just that
            ' criterion.
            inforic.fk_magazzino = info_magazzino.id_magazzino
            listarec = manager_recipienti.elenco_record(inforic)
            If IsNothing(listarec) = False Then
                cmbrec.DisplayMember = "codice_recipiente"
                cmbrec.Items.Add(New With {.codice_recipiente = "", .value = 0})
                For u As Integer = 0 To listarec.Count - 1
                    cmbrec.Items.Add(New With {.codice_recipiente = listarec.Item(u).codice_recipiente, .value = listarec.Item(u).id_recipiente})
                Next
            Else

            End If
            ' The cursor is reset on both the success path and the failure path.
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            cmbrec.Items.Clear()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Fills cmbregistro with a blank item (Value 0) plus one item per register. On Nothing or on
    ''' failure, infmagacerca.fk_registro is reset to 0.
    ''' </summary>
    Private Sub carica_registro()
        Try
            cmbregistro.Items.Clear()
            Dim manager_registro As New manager_tabella_registro_movimenti(stringa_di_connesione)
            Dim listareg As New List(Of tabella_registro_movimenti)
            listareg = manager_registro.elenco_record()
            If IsNothing(listareg) = False Then
                cmbregistro.DisplayMember = "descrizione"
                cmbregistro.Items.Add(New With {.descrizione = "", .Value = 0})
                For u As Integer = 0 To listareg.Count - 1
                    cmbregistro.Items.Add(New With {.descrizione = listareg.Item(u).descrizione, .Value = listareg.Item(u).id_registro})
                Next
            Else
                infmagacerca.fk_registro = 0
            End If
        Catch ex As Exception
            cmbregistro.Items.Clear()
            infmagacerca.fk_registro = 0
        End Try
    End Sub

    Private Sub view_lista_movimenti_magazzino_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    ''' <summary>
    ''' The order of steps matters. Widths and checkboxes come from settings first, then the company
    ''' record gives the decimal counts, and the numeric formats are applied after
    ''' carica_colonne_tracciabilita.
    ''' </summary>
    Private Sub view_lista_magazzino_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.dtgrid.Columns(2).Width = My.Settings.lgnop
        Me.dtgrid.Columns(3).Width = My.Settings.lgnopsian
        Me.dtgrid.Columns(4).Width = My.Settings.lgtipodoc
        Me.dtgrid.Columns(5).Width = My.Settings.lgcausale
        Me.dtgrid.Columns(6).Width = My.Settings.lgtipodoc
        Me.dtgrid.Columns(7).Width = My.Settings.lgmagdesr
        Me.dtgrid.Columns(8).Width = My.Settings.lgndoc
        Me.dtgrid.Columns(9).Width = My.Settings.lgdtdoc
        Me.dtgrid.Columns(10).Width = My.Settings.lgsg
        Me.dtgrid.Columns(12).Width = My.Settings.lgart
        Me.dtgrid.Columns(13).Width = My.Settings.lgtp
        Me.chkordanno.Checked = My.Settings.orperanno
        Me.chksolodenanag.Checked = My.Settings.accorciaang
        Me.chksolodesccaus.Checked = My.Settings.accorcianom
        iazz = New tabella_azienda

        iazz.id_azienda = 1 'elemento univoco nella tabella
        Dim managerazz As New manager_tabella_azienda(stringa_di_connesione)
        iazz = managerazz.dettagli_record(iazz)
        Me.Cursor = Cursors.Default
        Me.Font = New Drawing.Font("Arial", My.Settings.dimensione_font)


        Me.carica_colonne_tracciabilita()

        ' "N" plus the decimal count builds a numeric format string. For example, decimali = 2
        ' gives "N2", so 1234.5 shows as 1,234.50 under an English culture. Columns 15 and 16 use
        ' the quantity decimals instead.
        Me.dtgrid.Columns(17).DefaultCellStyle.Format = "N" & iazz.decimali
        Me.dtgrid.Columns(15).DefaultCellStyle.Format = "N" & iazz.decimali_qta
        Me.dtgrid.Columns(16).DefaultCellStyle.Format = "N" & iazz.decimali_qta
        ' Keeps both decimal counts in fields for code outside this handler.
        decimaliqta = iazz.decimali_qta
        decimaliusati = iazz.decimali

        ' The combo lists and the default dates load only while primoavvio is False, and it is set
        ' to True inside the block, so later loads keep the user's filter choices.
        ' filtra_movimenti still runs on every load.
        If primoavvio = False Then
            ' The date range defaults to today only when disabilita_data_avvio is False. Otherwise
            ' the pickers keep their existing values.
            If disabilita_data_avvio = False Then
                Me.txtdal.Value = Date.Today
                Me.txtal.Value = Date.Today
            End If

            Me.carica_tipo_documenti()
            Me.carica_registro()
            Me.carica_magazzini()
            ' Runs after carica_magazzini, which may have reset info_magazzino.id_magazzino to 0.
            ' The default warehouse then overwrites that id and reloads the containers.
            Me.carica_magazzino_predefinito()
            primoavvio = True
            carica_categorie_sian()
            carica_origine_sian()
        End If

        filtra_movimenti()
        ' For a company flagged frantoiano, every column is made non-sortable, so the grid keeps
        ' the row order produced by filtra_movimenti.
        If iazz.frantoiano = True Then
            For i As Integer = 0 To Me.dtgrid.ColumnCount - 1
                Me.dtgrid.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        End If
    End Sub

    ''' <summary>
    ''' Applies the warehouse flagged as default. It shows its name, sets both warehouse ids, resets
    ''' the container filter to 0 and reloads the containers. With no default warehouse, nothing
    ''' changes.
    ''' </summary>
    Private Sub carica_magazzino_predefinito()
        Dim infmaga As New tabella_magazzini
        Dim managermaga As New manager_tabella_magazzini(stringa_di_connesione)
        infmaga = managermaga.record_predefinito
        If IsNothing(infmaga) = False Then
            Me.cmblistamagazzini.Text = infmaga.denominazione
            info_magazzino.id_magazzino = infmaga.id_magazzino
            infmagacerca.fk_magazzino = infmaga.id_magazzino
            infmagacerca.fk_recipiente = 0
            carica_recipienti()
        Else

        End If
    End Sub

    ''' <summary>
    ''' Opens the subject pick list modally. On OK it takes the id from column 0 of that list's
    ''' current row, reloads the full record, stores the id in infmagacerca.fk_anagrafica, shows the
    ''' name and ticks CheckBox1. Exceptions, such as the list having no current cell, are
    ''' swallowed.
    ''' </summary>
    Private Sub btncercasoggetto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncercasoggetto.Click
        Try
            Dim frmlistasoggetti As New view_lista_anagrafica
            Dim infpag As New tabella_anagrafica
            Dim manager As New manager_tabella_anagrafica(stringa_di_connesione)
            If frmlistasoggetti.ShowDialog = Windows.Forms.DialogResult.OK Then
                infpag.id_anagrafica = frmlistasoggetti.dtgrid.Item(0, frmlistasoggetti.dtgrid.CurrentCell.RowIndex).Value
                infpag = manager.dettagli_record(infpag)
                infmagacerca.fk_anagrafica = infpag.id_anagrafica
                Me.cmbsoggetti.Text = infpag.denominazione
                frmlistasoggetti.Close()
                frmlistasoggetti = Nothing
                Me.CheckBox1.Checked = True
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Product lookup, on the same pattern as the subject lookup. The shown text gains the cultivar
    ''' on a second line only when descrizione_cultivar is not empty.
    ''' </summary>
    Private Sub btncercaprodotto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncercaprodotto.Click
        Try
            Dim frmlistaprodotti As New view_lista_prodotti_sian
            Dim infpag As New tabella_articoli
            Dim manager As New manager_tabella_articoli(stringa_di_connesione)
            If frmlistaprodotti.ShowDialog = Windows.Forms.DialogResult.OK Then
                infpag.id_prodotto = frmlistaprodotti.dtgrid.Item(0, frmlistaprodotti.dtgrid.CurrentCell.RowIndex).Value
                infpag = manager.dettagli_record(infpag)
                infmagacerca.fk_articolo = infpag.id_prodotto
                Me.cmbprodotti.Text = infpag.descrizione
                If infpag.descrizione_cultivar <> "" Then Me.cmbprodotti.Text &= vbNewLine & infpag.descrizione_cultivar
                frmlistaprodotti.Close()
                frmlistaprodotti = Nothing
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Reads the late-bound value of the chosen item; the blank item yields 0. The container filter
    ''' is reset because a container id from the previous warehouse would not match the new
    ''' warehouse.
    ''' </summary>
    Private Sub cmblistamagazzini_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmblistamagazzini.SelectionChangeCommitted
        info_magazzino.id_magazzino = cmblistamagazzini.SelectedItem.value
        infmagacerca.fk_magazzino = cmblistamagazzini.SelectedItem.value
        infmagacerca.fk_recipiente = 0
        carica_recipienti()
    End Sub


    ''' <summary>
    ''' Blocks ticking the selection checkbox in column 1 when column 21 of that row is True. It
    ''' cancels the edit, warns the user and forces the cell back to False.
    ''' </summary>
    Private Sub dtgrid_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dtgrid.CellBeginEdit
        If e.ColumnIndex = 1 Then
            If dtgrid.Item(21, e.RowIndex).Value = True Then
                e.Cancel = True
                MsgBox("Record bloccato", vbExclamation, "Errore")
                dtgrid.Item(1, e.RowIndex).Value = False
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' A double-click on the header row (RowIndex -1) is ignored. When column 39 is True,
    ''' non-administrators are stopped, while administrators are warned and may choose to continue.
    ''' </summary>
    Private Sub dtgrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
        Dim risposta As Integer
        If e.RowIndex < 0 Then Exit Sub

        If dtgrid.Item(39, e.RowIndex).Value = True And Not info_account.amministratore Then
            MsgBox("Attenzione non sei abilitato ad eseguire questa operazione" & vbNewLine & "perchè non hai i privilegi di amministratore", vbCritical, "DrateZo")
            Exit Sub
        End If

        If dtgrid.Item(39, e.RowIndex).Value = True And info_account.amministratore = True Then
            MsgBox("Attenzione non puoi modificare i dati perchè il prodotto è stato inviato al sian", vbExclamation, "DrateZo")
            risposta = MsgBox("Vuoi procedere?", vbYesNo, "DrateZo")
            If risposta = vbNo Then Exit Sub
        End If

        ' The row is accepted only when its column 23 equals the fiscal year in the settings.
        ' Setting DialogResult to OK closes the form when it was shown with ShowDialog.
        If My.Settings.anno_esercizio_incorso <> dtgrid.Item(23, e.RowIndex).Value Then
            MsgBox("Attenzione anno di esercizio diverso da quello in corso", vbExclamation, "DrateZo")
        Else
            DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub


    ''' <summary>
    ''' A click on the column 1 checkbox commits pending edits, and when the cell is now checked and
    ''' belongs to the espsi column, it recomputes totale_selezionati.
    ''' </summary>
    Private Sub dtgrid_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

        If e.ColumnIndex = 1 Then
            Me.Validate()
            Dim chkcel As DataGridViewCheckBoxCell = TryCast(Me.dtgrid.CurrentCell, DataGridViewCheckBoxCell)
            If chkcel.Value = chkcel.TrueValue And chkcel.OwningColumn.Name.Equals(Me.espsi.Name) Then
                Me.Validate()
                Me.totale_selezionati()
            End If
        End If

        ' A click on column 48 opens the payment details for the payment id in column 49 and the
        ' year in column 50. The incoming field, the search button, the settle checkbox and a
        ' separator are disabled or hidden before showing the dialog. Errors are reported in a
        ' message box.
        If e.ColumnIndex = 48 Then
            Try
                Dim pagamenti As New view_dettagli_scadenziario_pagamenti
                pagamenti.idpagamento = dtgrid.Item(49, e.RowIndex).Value
                pagamenti.annopagamento = dtgrid.Item(50, e.RowIndex).Value
                pagamenti.apripagamentodamagazzino = True
                pagamenti.txtentrate.Enabled = False
                pagamenti.btncerca.Visible = False
                pagamenti.chksalda.Visible = False
                pagamenti.ToolStripSeparator3.Visible = False
                pagamenti.ShowDialog()
            Catch ex As Exception
                MsgBox(ex.Message, vbCritical, "DrateZo")
            End Try
        End If
    End Sub

    Private Sub cmbrec_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbrec.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Stores the chosen container id; the blank item gives 0, which btnfiltra_Click treats as no
    ''' container.
    ''' </summary>
    Private Sub cmbrec_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbrec.SelectionChangeCommitted
        infmagacerca.fk_recipiente = cmbrec.SelectedItem.value
    End Sub


    Private Sub cmbregistro_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbregistro.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Stores the chosen register id; the blank item gives 0.
    ''' </summary>
    Private Sub cmbregistro_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbregistro.SelectionChangeCommitted
        infmagacerca.fk_registro = cmbregistro.SelectedItem.value
    End Sub

    ''' <summary>
    ''' Lot lookup: the id is read from column 0 of the pick list's current row, the record is
    ''' reloaded, and its code and id go into cmblotticonf and infmagacerca.fk_lotto_confezionato.
    ''' This handler has no Try, so errors here are not caught.
    ''' </summary>
    Private Sub btncerca_lotticonf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncerca_lotticonf.Click
        Dim frmlistalotti As New view_lista_lotti
        If frmlistalotti.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim infpag As New tabella_lotti
            infpag.id_lotto_indice = frmlistalotti.dtgrid.Item(0, frmlistalotti.dtgrid.CurrentCell.RowIndex).Value
            Dim manager As New manager_tabella_lotti(stringa_di_connesione)
            infpag = manager.dettagli_record(infpag)
            Me.cmblotticonf.Text = infpag.codice_lotto
            infmagacerca.fk_lotto_confezionato = infpag.id_lotto_indice
        End If
    End Sub

    ''' <summary>
    ''' Shows the chosen nomenclature id in txtnomcl and its description in cmbcausali. Unlike the
    ''' other lookups, this one writes nothing into infmagacerca.
    ''' </summary>
    Private Sub btncercacausali_Click(sender As Object, e As EventArgs) Handles btncercacausali.Click
        Dim causali As New view_lista_nomeclatore_sian
        If causali.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim infcau As tabella_nomeclatore_magazzino
            Dim managercau As New manager_tabella_nomeclatore_magazzino(stringa_di_connesione)
            infcau = New tabella_nomeclatore_magazzino
            infcau.id_nomeclatore = causali.dtgrid.Item(0, causali.dtgrid.CurrentCell.RowIndex).Value
            txtnomcl.Text = causali.dtgrid.Item(0, causali.dtgrid.CurrentCell.RowIndex).Value
            infcau = managercau.dettagli_record(infcau)
            cmbcausali.Text = infcau.descrizione

        End If
    End Sub



    ''' <summary>
    ''' Creates a parameter on the command with the given name and type and a string value, then
    ''' appends it. OleDb binds parameters by position to the ? placeholders, so calls must follow
    ''' the placeholder order in the SQL text. On error a message is shown and the parameter is not
    ''' added.
    ''' </summary>
    Public Sub aggiungi_parametro(ByRef pcommand As OleDb.OleDbCommand, ByVal pnomeparametro As String, ByVal ptype As OleDb.OleDbType, ByVal valore As String)
        Try
            Dim info As OleDb.OleDbParameter
            info = pcommand.CreateParameter()
            info.ParameterName = pnomeparametro
            info.OleDbType = ptype
            info.Value = valore
            pcommand.Parameters.Add(info)
            info = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "Parametro anagrafica")
        End Try
    End Sub

    ''' <summary>
    ''' When the filter tab is hidden, the first click only reveals it. Otherwise the button
    ''' validates the combinations, runs the filter and hides the tab again.
    ''' </summary>
    Private Sub btnfiltra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnfiltra.Click
        Me.Validate()
        Panel4.Visible = False
        If TabControl1.Visible = False Then
            TabControl1.Visible = True
            Exit Sub
        End If
        ' Filtering by container with chkprod requires a container; 0 means none was chosen.
        If chkprod.Checked And infmagacerca.fk_recipiente = 0 Then
            MsgBox("Attenzione specificare prima il recipiente", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If

        ' The imballi and tracciabilità options cannot be combined, so the filter stops when both
        ' are checked.
        If (chkimballi.Checked And chktrac.Checked) = True Then
            MsgBox("Attenzione non è possibile ottenere la giacenza con gli imballi", vbExclamation, "Errore")
            Exit Sub
        End If


        ' After filtering, focus returns to the start date and the grid selection is cleared, so
        ' no row appears preselected.
        filtra_movimenti()
        txtdal.Focus()
        Me.dtgrid.ClearSelection()

        TabControl1.Visible = False

    End Sub



End Class
