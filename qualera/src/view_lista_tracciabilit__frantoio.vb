' Shows an olive-mill traceability screen that links oil movements to one chosen sale document.
' The user picks the sale with the search dialog, which fills the reference key, the target oil
' quantity and the cut-off date and time. The filter then lists either movements still to trace,
' pre-checking rows until the target is reached, or the rows already saved for that document. Save
' writes the checked rows, the cancel button deletes the saved rows, and the print button sends
' the last loaded list to the print routine. Warehouse, recipient, sale and reference state live
' in form fields shared by every handler.
Imports ixtelio

Public Class view_lista_tracciabilità_frantoio
    ''' <summary>
    ''' Holds only the selected warehouse id, which carica_recipienti uses as its filter; 0 means no
    ''' warehouse.
    ''' </summary>
    Dim info_magazzino As New tabella_magazzini
    Dim iazz As New tabella_azienda
    ''' <summary>
    ''' Key of the chosen sale, built in btncercadoc_Click as type@number@dd/MM/yyyy@year; while it
    ''' is empty, the traced filter, save and cancel all refuse to run.
    ''' </summary>
    Dim rifdoctrac As String
    ''' <summary>
    ''' The chosen sale; its warehouse id, year and recipient go into every saved or deleted
    ''' traceability row.
    ''' </summary>
    Dim infvendita As New tabella_movimenti_magazzino
    ''' <summary>
    ''' Only id_recipiente is used: it filters the untraced movements and becomes the destination
    ''' recipient of saved rows.
    ''' </summary>
    Dim infrecdest As New tabella_recipienti
    ''' <summary>
    ''' Last list loaded by either filter, kept for printing; it starts as an empty list, so
    ''' printing works before any filter has run.
    ''' </summary>
    Dim lststampa As New List(Of tabella_movimenti_magazzino)
    ''' <summary>
    ''' A single dialog instance is reused, so its grid and checkboxes keep their state between
    ''' openings.
    ''' </summary>
    Dim view_lst As New view_lista_movimenti_magazzino
    ''' <summary>
    ''' Fills the warehouse combo with anonymous items whose blank first entry has Value 0, so that
    ''' picking it clears the warehouse filter.
    ''' </summary>
    Private Sub carica_magazzini()
        Try
            Me.cmblistamagazzini.Items.Clear()
            Dim manager As New manager_tabella_magazzini(stringa_di_connesione)
            Dim lst_mag As New List(Of tabella_magazzini)
            lst_mag = manager.elenco_record()
            If Not IsNothing(lst_mag) Then
                Me.cmblistamagazzini.DisplayMember = "denominazione"
                cmblistamagazzini.Items.Add(New With {.denominazione = "", .Value = 0})
                For i As Integer = 0 To lst_mag.Count - 1
                    cmblistamagazzini.Items.Add(New With {.denominazione = lst_mag(i).denominazione, .Value = lst_mag(i).id_magazzino})
                Next
            Else
                ' With no warehouses loaded, the recipient filter falls back to 0.
                Me.info_magazzino.id_magazzino = 0
            End If
        Catch ex As Exception
            Me.cmblistamagazzini.Items.Clear()
            Me.info_magazzino.id_magazzino = 0
        End Try
    End Sub
    ''' <summary>
    ''' Reloads the recipients of the current info_magazzino; it must run after every change of
    ''' warehouse, or the combo shows recipients of the previous one.
    ''' </summary>
    Private Sub carica_recipienti()
        Try
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()
            Me.cmbrec.Text = ""
            Me.cmbrec.Items.Clear()
            Dim manager As New manager_tabella_recipienti(stringa_di_connesione)
            Dim lst_rec As New List(Of tabella_recipienti)
            Dim inf As New tabella_recipienti
            inf.fk_magazzino = Me.info_magazzino.id_magazzino
            lst_rec = manager.elenco_record(inf)
            If Not IsNothing(lst_rec) Then
                Me.cmbrec.DisplayMember = "codice_recipiente"
                ' The blank entry carries value 0, which cmbrec_SelectionChangeCommitted copies
                ' into infrecdest to remove the recipient filter.
                Me.cmbrec.Items.Add(New With {.codice_recipiente = "", .value = 0})
                For i As Integer = 0 To lst_rec.Count - 1
                    Me.cmbrec.Items.Add(New With {.codice_recipiente = lst_rec(i).codice_recipiente, .value = lst_rec(i).id_recipiente})
                Next
            Else
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.cmbrec.Items.Clear()
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Runs after carica_magazzini: it shows the default warehouse by name and loads its
    ''' recipients; when there is no default, the combo stays empty.
    ''' </summary>
    Private Sub carica_magazzino_predefinito()
        Dim info As New tabella_magazzini
        Dim manager As New manager_tabella_magazzini(stringa_di_connesione)
        info = manager.record_predefinito()
        If Not IsNothing(info) Then
            Me.cmblistamagazzini.Text = info.denominazione
            Me.info_magazzino.id_magazzino = info.id_magazzino
            carica_recipienti()
        Else
        End If
    End Sub
    Private Sub carica_tipo_documenti()
        Try
            Me.cmbtipodoc.Items.Clear()
            Dim manager As New manager_tabella_tipo_documenti(stringa_di_connesione)
            Dim lst_t_doc As New List(Of tabella_tipo_documenti)
            lst_t_doc = manager.elenco_record()
            If Not IsNothing(lst_t_doc) Then
                Me.cmbtipodoc.DisplayMember = "descrizione_documento"
                Me.cmbtipodoc.Items.Add(New With {.descrizione_documento = "", .value = 0})
                For i As Integer = 0 To lst_t_doc.Count - 1
                    Me.cmbtipodoc.Items.Add(New With {.descrizione_documento = lst_t_doc(i).descrizione_documento, .value = lst_t_doc(i).id_tipodocumento})
                Next
            Else
            End If
        Catch ex As Exception
            Me.cmbtipodoc.Items.Clear()
        End Try
    End Sub
    Private Sub view_lista_tracciabilità_frantoio_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.iazz = Nothing
    End Sub
    ''' <summary>
    ''' Company 1 is loaded first; the combos are filled next, and the default warehouse is chosen
    ''' only after the warehouse list exists.
    ''' </summary>
    Private Sub view_lista_tracciabilità_frantoio_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.iazz.id_azienda = 1
        Dim manager As New manager_tabella_azienda(stringa_di_connesione)
        Me.iazz = manager.dettagli_record(Me.iazz)
        Dim ultimo As Date = Date.Now
        ultimo = ultimo.AddMonths(1)
        ' Day 0 of a month resolves to the last day of the month before, so adding one month first
        ' gives the last day of the current month; for example, any day of month 3 becomes month
        ' 4, day 0, which is the last day of month 3.
        ultimo = DateSerial(ultimo.Year, ultimo.Month, 0)
        ' The start date is set to 1 January of the previous year.
        Me.txtdal.Text = "01/01/" & Date.Today.Year - 1
        Me.txtal.Text = ultimo
        Me.Cursor = Cursors.Default
        carica_tipo_documenti()
        Me.Font = New Font("Arial", My.Settings.dimensione_font)
        carica_magazzini()
        carica_magazzino_predefinito()

    End Sub
    Private Sub btnfiltra_Click(sender As Object, e As EventArgs) Handles btnfiltra.Click
        Me.TextBox2.Text = ""
        Me.TextBox3.Text = ""
        txtsaldopercompl.Text = ""
        ' The checkbox reflects whether the chosen sale is already traced; column 12 is the
        ' selection tick used when saving, and column 13 shows the stock of saved rows.
        If CheckBox2.Checked = False Then
            filtra_movimenti_da_tracciare()
            dtgrid.Columns(12).Visible = True
            dtgrid.Columns(13).Visible = False
        Else
            filtra_movimenti_tracciati()
            dtgrid.Columns(12).Visible = False
            dtgrid.Columns(13).Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Lists the candidate movements up to the sale's time and pre-checks them in order until their
    ''' running oil total reaches the sale quantity held in TextBox1.
    ''' </summary>
    Private Sub filtra_movimenti_da_tracciare()
        Try
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()
            Me.TextBox2.Text = ""
            Me.TextBox3.Text = ""
            Dim lst_movimenti As New List(Of tabella_movimenti_magazzino)
            Dim manager As New manager_tabella_movimenti_magazzino(stringa_di_connesione)

            Dim totaleolio As Double
            ' A non-numeric target counts as 0, so no row gets pre-checked.
            If IsNumeric(TextBox1.Text) Then
                totaleolio = TextBox1.Text
            Else
                totaleolio = 0
            End If

            Dim inf As New tabella_movimenti_magazzino
            inf.elenco_da_tracciabilita = True
            ' Both recipient filters take the same id; it is 0 when no recipient is chosen.
            inf.fkrecipiente_per_molitura = Me.infrecdest.id_recipiente
            inf.fk_recipiente = Me.infrecdest.id_recipiente
            inf.fk_nomeclatore = -4
            inf.attiva_moliture_tracciate = True
            inf.molitura_tracciata = False
            Dim data_dal As Date = txtdal.Value & " 00:00:00"
            Dim data_al As Date
            ' The time 00:00 is read as no time given, so the whole end day is included; otherwise
            ' the search stops at the sale's time, which btncercadoc_Click copies into txtorario.
            If txtorario.Text = "00:00" Then
                data_al = txtal.Value & " 23:59:59"
            Else
                data_al = txtal.Value & " " & txtorario.Text
            End If
            lst_movimenti = manager.elenco_record(data_dal, data_al, inf, manager_tabella_movimenti_magazzino.stato.tutti, False)
            inf = Nothing
            Me.dtgrid.Rows.Clear()
            Dim stato_olio_disp As Boolean
            If Not IsNothing(lst_movimenti) Then
                ' The movement objects are changed below, so the printed list shows the joined
                ' descriptions too.
                Me.lststampa = lst_movimenti
                Dim totale_olio As Double = 0
                Dim saldo_tot_olio As Double = 0
                Dim totquantita As Double
                For i As Integer = 0 To lst_movimenti.Count - 1
                    stato_olio_disp = False
                    'Provvedo a concatenare la descrizione dei recipienti coinvolti nella molitura
                    If Not lst_movimenti(i).descrizione_recipiente = "" And Not lst_movimenti(i).descrizione_recipiente_destinazione = "" Then
                        lst_movimenti(i).descrizione_recipiente = lst_movimenti(i).descrizione_recipiente & "->" & lst_movimenti(i).descrizione_recipiente_destinazione
                    End If
                    If Not lst_movimenti(i).codice_lotto = "" And Not lst_movimenti(i).descrizione_recipiente_destinazione = "" Then
                        lst_movimenti(i).codice_lotto = lst_movimenti(i).codice_lotto & "->" & lst_movimenti(i).descrizione_recipiente_destinazione
                    End If
                    If Not lst_movimenti(i).descrizione_recipiente = "" And Not lst_movimenti(i).codice_lotto_dest = "" Then
                        lst_movimenti(i).descrizione_recipiente = lst_movimenti(i).descrizione_recipiente & "->" & lst_movimenti(i).codice_lotto_dest
                    End If

                    Dim antype As String = lst_movimenti(i).denominazione_anagrafica
                    totale_olio += lst_movimenti(i).qta_olio
                    ' The row that would bring the running total up to or past the target stays
                    ' unchecked, and with non-negative quantities every later row does too; for
                    ' example, with a target of 500 and quantities 200, 250 and 100, the totals
                    ' are 200, 450 and 550, so two rows are checked, the selected total is 450 and
                    ' the remainder is 50.
                    If totale_olio < totaleolio Then
                        saldo_tot_olio += lst_movimenti(i).qta_olio
                        stato_olio_disp = True
                    Else
                        stato_olio_disp = False
                    End If
                    ' Column 5 shows load minus sold quantity, while column 6 holds the oil
                    ' quantity that the totals add up.
                    totquantita = lst_movimenti(i).carico - lst_movimenti(i).qtavendita
                    dtgrid.Rows.Add(lst_movimenti(i).id_magazzino,
                                    lst_movimenti(i).cod_operazione_causale,
                                    lst_movimenti(i).data_operazione.ToString("dd/MM/yyyy"),
                                    lst_movimenti(i).data_molitura,
                                    antype,
                                    totquantita,
                                    lst_movimenti(i).qta_olio,
                                    lst_movimenti(i).descrizione_linea,
                                    lst_movimenti(i).numero_documento,
                                    lst_movimenti(i).anno,
                                    lst_movimenti(i).descrizione_recipiente,
                                    lst_movimenti(i).descrizione_recipiente_destinazione,
                                    stato_olio_disp)
                Next
                Me.Cursor = Cursors.Default
                Me.TextBox2.Text = totale_olio.ToString("N0")
                Me.TextBox3.Text = saldo_tot_olio.ToString("N0")
                ' The remainder is the part of the sale not yet covered by checked rows; after a
                ' successful save it becomes the next target.
                Dim saldo_perc = totaleolio - saldo_tot_olio
                txtsaldopercompl.Text = saldo_perc.ToString("N0")
            Else
                Me.TextBox2.Text = ""
                Me.TextBox3.Text = ""
                Me.txtsaldopercompl.Text = ""
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "DrateZo")
        End Try
    End Sub
    ''' <summary>
    ''' Loads the rows already saved for rifdoctrac; every row arrives checked, and its stock goes
    ''' into column 13.
    ''' </summary>
    Private Sub filtra_movimenti_tracciati()
        Try
            If rifdoctrac = "" Then
                MsgBox("Specificare prima il documento che vuoi tracciare", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "DrateZo")
                Return
            End If
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()
            Me.TextBox2.Text = ""
            Me.TextBox3.Text = ""
            Dim lst_movimenti As New List(Of tabella_movimenti_magazzino)
            Dim manager As New manager_tabella_tracciabilita_frantoio(stringa_di_connesione)
            Dim totaleolio As Double
            If IsNumeric(TextBox1.Text) Then
                totaleolio = TextBox1.Text
            Else
                totaleolio = 0
            End If
            lst_movimenti = manager.elenco_record(rifdoctrac)
            Me.dtgrid.Rows.Clear()
            If Not IsNothing(lst_movimenti) Then
                Me.lststampa = lst_movimenti
                Dim totale_olio As Double = 0
                Dim saldo_tot_olio As Double = 0
                For i As Integer = 0 To lst_movimenti.Count - 1
                    dtgrid.Rows.Add(lst_movimenti(i).id_magazzino, lst_movimenti(i).cod_operazione_causale, lst_movimenti(i).data_operazione.ToString("dd/MM/yyyy"), lst_movimenti(i).data_molitura, lst_movimenti(i).denominazione_anagrafica, lst_movimenti(i).carico, lst_movimenti(i).qta_olio, "", lst_movimenti(i).numero_documento, lst_movimenti(i).anno, lst_movimenti(i).descrizione_recipiente, lst_movimenti(i).descrizione_recipiente_destinazione, True, lst_movimenti(i).giacenza)
                Next
                Me.Cursor = Cursors.Default
                ' Both totals are still zero here, and totale_olio_trac then rebuilds TextBox3 and
                ' the remainder from the checked rows.
                Me.TextBox2.Text = totale_olio.ToString("N0")
                Me.TextBox3.Text = saldo_tot_olio.ToString("N0")
            Else
                Me.TextBox2.Text = ""
                Me.TextBox3.Text = ""
            End If
            totale_olio_trac()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' SelectedItem is an anonymous type read through late binding; VB property lookup ignores
    ''' case, so .value finds the Value property of these items.
    ''' </summary>
    Private Sub cmblistamagazzini_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmblistamagazzini.SelectionChangeCommitted
        Me.info_magazzino.id_magazzino = Me.cmblistamagazzini.SelectedItem.value
        carica_recipienti()
    End Sub
    Private Sub cmbrec_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbrec.SelectionChangeCommitted
        ' Only the in-memory destination changes here; the grid updates on the next filter.
        infrecdest.id_recipiente = cmbrec.SelectedItem.value
    End Sub
    ''' <summary>
    ''' Saves one traceability row for each checked grid row, linked to rifdoctrac, with the sale's
    ''' recipient as the source and the chosen recipient as the destination.
    ''' </summary>
    Private Sub btnsalva_Click(sender As Object, e As EventArgs) Handles btnsalva.Click
        Me.Validate()
        ' The flag comes from the sale loaded in btncercadoc_Click, so a second save for the same
        ' sale asks for confirmation.
        If infvendita.segna_come_vendita_tracciata Then
            Dim r As Integer = MsgBox("Attenzione uscita olio già tracciata. Vuoi proseguire?", MsgBoxStyle.YesNo, "DrateZo")
            If r = vbNo Then
                Return
            End If
        End If
        If Me.rifdoctrac = "" Then
            MsgBox("Attenzione non hai specificato il movimento a cui associare la tracciabilità", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "DrateZo")
        Else
            If Not rifdoctrac = "" Then
                Dim r As Integer = MsgBox("Sei sicuro di voler associare la tracciabilità a questo documento", MsgBoxStyle.YesNo, "DrateZo")
                Dim lst_tracciabilita As New List(Of tabella_tracciabilita_frantoio)
                If r = vbYes Then
                    For i As Integer = 0 To Me.dtgrid.Rows.Count - 1
                        ' Column 12 is the selection tick; column 0 gives the movement id and
                        ' column 9 its year.
                        If dtgrid.Item(12, i).Value = True Then
                            Dim tracc_frat As New tabella_tracciabilita_frantoio
                            With tracc_frat
                                .fkidmag = dtgrid.Item(0, i).Value
                                .annomag = dtgrid.Item(9, i).Value
                                .stringarif = rifdoctrac
                                .fkrecmag = infvendita.fk_recipiente
                                .fkrecmagdest = Me.infrecdest.id_recipiente
                            End With
                            lst_tracciabilita.Add(tracc_frat)
                        End If

                    Next
                End If
                ' When the user answers No, the list stays empty and nothing is written.
                If lst_tracciabilita.Count > 0 Then
                    Dim manager As New manager_tabella_tracciabilita_frantoio(stringa_di_connesione)
                    If manager.inserimento_record(lst_tracciabilita, Me.infvendita.id_magazzino, infvendita.anno, rifdoctrac) Then
                        MsgBox("Tracciabilità associata con successo", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "DrateZo")
                        dtgrid.Rows.Clear()
                        TextBox2.Text = ""
                        TextBox3.Text = ""
                        ' Any leftover remainder greater than zero becomes the new target, so the
                        ' next untraced filter pre-checks only enough oil to cover what is still
                        ' missing; for example, a target of 500 with 450 saved leaves 50 in
                        ' TextBox1.
                        If Not IsNumeric(Me.txtsaldopercompl.Text) Then
                            txtsaldopercompl.Text = 0
                        End If
                        Dim saldo = Convert.ToDouble(txtsaldopercompl.Text)
                        If saldo > 0 Then
                            TextBox1.Text = txtsaldopercompl.Text
                        End If
                        txtsaldopercompl.Text = ""
                    End If
                End If

            Else
                MsgBox("Specificare il documento a cui associare la tracciabilità", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "DrateZo")
            End If
        End If
    End Sub
    ''' <summary>
    ''' This recalculates only when a tick in column 12 is being set; unticking is handled by the
    ''' CellMouseUp handler, which always recalculates.
    ''' </summary>
    Private Sub dtgrid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellContentClick
        If e.ColumnIndex = 12 Then
            Dim ch = TryCast(Me.dtgrid.CurrentCell, DataGridViewCheckBoxCell)
            If ch.Value = ch.TrueValue And ch.OwningColumn.Name.Equals(sel.Name) Then
                Me.Validate()
                totale_olio_trac()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Adds up column 6 of the checked rows and shows the remainder against the target in TextBox1.
    ''' </summary>
    Private Sub totale_olio_trac()
        Me.Validate()
        TextBox3.Text = ""
        Dim totale_olio As Double
        For i As Integer = 0 To Me.dtgrid.RowCount - 1
            If dtgrid.Item(12, i).Value = True Then
                totale_olio += dtgrid.Item(6, i).Value
            End If
        Next
        TextBox3.Text = totale_olio.ToString("N0")
        Dim totolio As Double
        If IsNumeric(TextBox1.Text) Then
            totolio = TextBox1.Text
        Else
            totolio = 0
        End If
        ' The sum is read back from its N0 text, so the remainder uses the rounded value; for
        ' example, 120.4 plus 80.3 shows as 201, and with a target of 250 the remainder is 49.
        Dim totmoltrac As Double = TextBox3.Text
        Dim saldo = totolio - totmoltrac
        txtsaldopercompl.Text = saldo.ToString("N0")
    End Sub
    Private Sub dtgrid_CellMouseUp(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dtgrid.CellMouseUp
        If e.ColumnIndex = 12 Then
            totale_olio_trac()
        End If
    End Sub
    ''' <summary>
    ''' Opens the movement list preset to sales, then loads the chosen sale and sets up the target,
    ''' the cut-off and the reference key that the other handlers need.
    ''' </summary>
    Private Sub btncercadoc_Click(sender As Object, e As EventArgs) Handles btncercadoc.Click
        view_lst.chksolovendite.Checked = True
        view_lst.chkoldepcttz.Checked = True
        If view_lst.ShowDialog() = DialogResult.OK Then
            Me.dtgrid.Rows.Clear()
            Me.TextBox2.Text = ""
            Me.TextBox3.Text = ""
            txtsaldopercompl.Text = ""
            Dim manager As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
            ' A row whose id in column 0 is 0 cannot be linked, so the stored sale is left
            ' unchanged.
            If view_lst.dtgrid.Item(0, view_lst.dtgrid.CurrentCell.RowIndex).Value = 0 Then
                MsgBox("Attenzione è impossibile associare da questa operazione la tracciabilità", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "DrateZo")
            Else
                Me.infvendita.id_magazzino = view_lst.dtgrid.Item(0, view_lst.dtgrid.CurrentCell.RowIndex).Value
                ' Column 23 of the dialog grid holds the year, which together with the id
                ' identifies the sale record.
                Me.infvendita.anno = view_lst.dtgrid.Item(23, view_lst.dtgrid.CurrentCell.RowIndex).Value
                Me.infvendita = manager.dettagli_record(Me.infvendita)
                manager = Nothing
                If Not IsNothing(Me.infvendita) Then
                    With infvendita
                        Me.txtrifdoc.Text = "Documento N°: " & .numero_documento & " del " & .data_documento & vbNewLine & "Destinatario: " & .denominazione_anagrafica
                        Me.txtrifdoc.Text = Me.txtrifdoc.Text & vbNewLine & "Olio: " & .descrizione_articolo
                        Me.infrecdest.id_recipiente = .fk_recipiente
                        Me.cmblistamagazzini.Text = .descrizione_magazzino
                        ' Setting the text selects a warehouse only when it matches an item; the
                        ' recipients are reloaded only when a selection exists.
                        If Not IsNothing(Me.cmblistamagazzini.SelectedItem) Then
                            Me.info_magazzino.id_magazzino = Me.cmblistamagazzini.SelectedItem.value
                            carica_recipienti()
                        End If
                        ' The sold quantity becomes the target that the untraced filter fills.
                        TextBox1.Text = .scarico
                        txtal.Text = .data_operazione.ToString("dd/MM/yyyy")
                        txtorario.Text = .data_operazione.ToString("HH:mm")
                        ' For example, type 3 and number 12 give 3@12@, then the operation date
                        ' and the year; this same string is used to load, save and delete
                        ' traceability rows.
                        Me.rifdoctrac = .fk_tipodocumento & "@" & .numero_documento & "@" & .data_operazione.ToString("dd/MM/yyyy") & "@" & .anno
                        If .segna_come_vendita_tracciata Then
                            Me.CheckBox2.Checked = True
                        Else
                            Me.CheckBox2.Checked = False
                        End If

                    End With
                Else
                    ' A failed lookup resets both the sale and the key, so save and filter refuse
                    ' until another sale is chosen.
                    Me.infvendita = New tabella_movimenti_magazzino
                    Me.rifdoctrac = ""
                End If

            End If
        End If
    End Sub
    ''' <summary>
    ''' Deletes the saved traceability of the current document and works only in traced mode, where
    ''' column 13 is visible.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Me.Validate()
        If Not dtgrid.Columns(13).Visible Then
            MsgBox("Non sei in modalità di annullamento tracciabilità", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "DrateZo")
        Else

            If Not rifdoctrac = "" Then
                Dim r As Integer = MsgBox("Sei sicuro di voler annullare la tracciabilità salvata sù questo documento?", MsgBoxStyle.YesNo, "DrateZo")
                Dim lst_tracciabilita As New List(Of tabella_tracciabilita_frantoio)
                If r = vbYes Then
                    ' Every grid row is sent, whether or not it is ticked, because the grid holds
                    ' just the saved rows of this document.
                    For i As Integer = 0 To Me.dtgrid.Rows.Count - 1
                        Dim tracc_frat As New tabella_tracciabilita_frantoio
                        With tracc_frat
                            .fkidmag = dtgrid.Item(0, i).Value
                            .annomag = dtgrid.Item(9, i).Value
                            .stringarif = rifdoctrac
                            .fkrecmag = infvendita.fk_recipiente
                            .fkrecmagdest = Me.infrecdest.id_recipiente
                        End With
                        lst_tracciabilita.Add(tracc_frat)
                    Next
                End If
                If lst_tracciabilita.Count > 0 Then
                    Dim manager As New manager_tabella_tracciabilita_frantoio(stringa_di_connesione)

                    If manager.elimina_record(lst_tracciabilita, Me.infvendita.id_magazzino, infvendita.anno, Me.rifdoctrac) Then
                        Me.dtgrid.Rows.Clear()
                    End If

                End If

            Else
                MsgBox("Specificare il documento a cui annullare la tracciabilità", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "DrateZo")
            End If
        End If

    End Sub
    ''' <summary>
    ''' Resets the form for a new document; clearing rifdoctrac disables save, cancel and the traced
    ''' filter until a sale is chosen again.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Me.dtgrid.Rows.Clear()
        Me.rifdoctrac = ""
        Me.txtrifdoc.Text = ""
        Me.TextBox1.Text = ""
        Me.cmbrec.Text = ""
        Me.CheckBox2.Checked = False
        Me.TextBox2.Text = ""
        Me.TextBox3.Text = ""
    End Sub
    ''' <summary>
    ''' Prints the last list loaded by either filter, whatever rows are ticked, with a heading built
    ''' from the name, city and VAT number of company 1 and the sale text.
    ''' </summary>
    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        If Not IsNothing(lststampa) Then
            Dim inf_az As New tabella_azienda
            inf_az.id_azienda = 1
            Dim manager As New manager_tabella_azienda(stringa_di_connesione)
            inf_az = manager.dettagli_record(inf_az)
            manager = Nothing
            Dim stringaaz = inf_az.denominazione & " " & inf_az.citta & " P.Iva " & inf_az.partita_iva
            inf_az = Nothing
            stringaaz &= vbNewLine & "LISTA TRACCIABILITA' OLIO "
            stampa_tracciabilita_frantoio(Me.lststampa, stringaaz, txtrifdoc.Text)
        End If
    End Sub
    Private Sub cmbrec_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbrec.SelectedIndexChanged

    End Sub
    ''' <summary>
    ''' Unticks every row and clears the selected total and the remainder; TextBox1 keeps the
    ''' target.
    ''' </summary>
    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        Dim r As Integer = MsgBox("Sei sicuro di voler deselezionare tutto", MsgBoxStyle.YesNo, "DrateZo")
        If r = vbNo Then
        Else
            For i = 0 To Me.dtgrid.RowCount - 1
                dtgrid.Item(12, i).Value = False
            Next
            Me.txtsaldopercompl.Text = ""
            Me.TextBox3.Text = ""
        End If
    End Sub

End Class
