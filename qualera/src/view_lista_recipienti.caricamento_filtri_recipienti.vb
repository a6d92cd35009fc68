' Shows the containers of one warehouse (idmagazzino) with their stock at a chosen date and time
' in dtgrid, with a stock total in lbltot, and lets the user pick a row and close the form with
' OK. The grid can be reloaded four ways: on load, after choosing a date in a calendar dialog, by
' searching a container code, or by filtering on product attributes collected in the shared info
' and info_articoli objects. The combo and checkbox handlers fill those objects, so they must run
' before Button1 builds its query. decusati, set on load, controls how every later total is
' formatted. lststampa keeps the last loaded list, and a movements grid can be filled for the same
' date range.
Imports ixtelio

Partial Public Class view_lista_recipienti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads company record 1 for the quantity decimals and the lot option, loads the containers,
    ''' then restores column widths and movement options from My.Settings.
    ''' </summary>
    Private Sub view_lista_recipienti_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim totale_giacenza As Double = 0
        Me.Font = New Font(Me.Font.FontFamily, My.Settings.dimensione_font)
        Dim t As New tabella_azienda
        Dim ma As New manager_tabella_azienda(stringa_di_connesione)
        ' The company record with id 1 is fetched and replaces t, so every setting below comes
        ' from that record.
        t.id_azienda = 1
        t = ma.dettagli_record(t)
        ' The company's lot setting only sets the starting state of CheckBox1, which every reload
        ' then passes on as suggerisci_ultimo_lotto.
        CheckBox1.Checked = t.lavora_lotti_recipiente
        ' With decimali_qta = 3 the format is "N3", so 1234.5 shows as 1,234.500 in the current
        ' culture; columns 5, 6 and 8 hold capacity, availability and stock.
        dtgrid.Columns(5).DefaultCellStyle.Format() = "N" & t.decimali_qta
        dtgrid.Columns(6).DefaultCellStyle.Format() = "N" & t.decimali_qta
        dtgrid.Columns(8).DefaultCellStyle.Format() = "N" & t.decimali_qta
        ' Kept for the totals built in the other handlers, which rely on Load having run first.
        decusati = t.decimali_qta
        Dim man_ricipienti As New manager_tabella_recipienti(stringa_di_connesione)
        Dim lista_recipienti As New List(Of tabella_recipienti)
        Dim recDa_mostrare As New tabella_recipienti
        recDa_mostrare.fk_magazzino = idmagazzino
        ' Only when no date came from another form is txtdtop reset to today; otherwise the date
        ' already in txtdtop is used. The time handling is the same in both branches.
        If (data_proveniente_da_altri_form = False) Then

            txtdtop.Text = Date.Today
            ' Text that is not a valid time becomes "00:00", which the next test treats as the
            ' whole day.
            If Not IsDate(txtora.Text) Then
                txtora.Text = "00:00"
            End If
            ' "00:00" means end of day, so a date of 15/03 queries stock at "15/03 23:59:59"; any
            ' other time, such as "10:30", is used exactly as typed.
            If txtora.Text = "00:00" Then
                recDa_mostrare.data_giacenza = txtdtop.Text & " 23:59:59"
            Else
                recDa_mostrare.data_giacenza = txtdtop.Text & " " & txtora.Text
            End If
        Else
            If Not IsDate(txtora.Text) Then
                txtora.Text = "00:00"
            End If
            If txtora.Text = "00:00" Then
                recDa_mostrare.data_giacenza = txtdtop.Text & " 23:59:59"
            Else
                recDa_mostrare.data_giacenza = txtdtop.Text & " " & txtora.Text
            End If
        End If

        recDa_mostrare.nascondi_recipiente = chkdismessi.Checked
        Me.Cursor = Cursors.WaitCursor
        recDa_mostrare.suggerisci_ultimo_lotto = CheckBox1.Checked
        ' elenco_record may return Nothing; that case is shown as an empty grid with a total of 0.
        lista_recipienti = man_ricipienti.elenco_record(recDa_mostrare)
        If Not IsNothing(lista_recipienti) Then
            lista_recipienti.Sort(AddressOf sort_recipienti_inverso)
            For i = 0 To lista_recipienti.Count - 1
                ' Cell order is id, code, article, cultivar, annata, capacity, availability, last
                ' operation date, stock, unit, two placeholders, fk_articolo, an empty cell and
                ' the code again. ToolStripButton1 reads columns 1 to 10 back by index, so this
                ' order must stay aligned with it.
                dtgrid.Rows.Add(lista_recipienti.Item(i).id_recipiente, _
                                lista_recipienti.Item(i).codice_recipiente, lista_recipienti.Item(i).descrizione_articolo, _
                                lista_recipienti.Item(i).descrizione_cultivar, lista_recipienti.Item(i).annata, _
                                lista_recipienti.Item(i).capacita, lista_recipienti.Item(i).disponibilità, lista_recipienti.Item(i).data_ultima_operazione, lista_recipienti.Item(i).giacenza, _
                                lista_recipienti.Item(i).um, "", 0, lista_recipienti.Item(i).fk_articolo, "", lista_recipienti.Item(i).codice_recipiente)
                ' The total adds every container's giacenza, whatever its unit.
                totale_giacenza = totale_giacenza + lista_recipienti.Item(i).giacenza
                ' Colouring row i assumes the grid was empty before this loop, so that row i is
                ' the one just added for list item i.
                If Not lista_recipienti.Item(i).tipo_errore = "" Then
                    dtgrid.Rows(i).DefaultCellStyle.BackColor = Color.Red
                End If
            Next
        Else
            totale_giacenza = 0
        End If
        ' lststampa keeps a reference to the list, or Nothing, so clearing the local variable
        ' below leaves it untouched.
        lststampa = lista_recipienti
        man_ricipienti = Nothing
        lista_recipienti = Nothing
        lbltot.Text = "Totale giacenza " & totale_giacenza.ToString("N" & decusati)

        carica_categorie_sian()
        carica_origine_sian()
        carica_cultivar()
        ' Column 0, the id, keeps its designer width; columns 1 to 11 take their relative weights
        ' from the user settings.
        With dtgrid
            .Columns(1).FillWeight = My.Settings.clrec_rec
            .Columns(2).FillWeight = My.Settings.clarticolo_rec
            .Columns(3).FillWeight = My.Settings.cltipologia_rec
            .Columns(4).FillWeight = My.Settings.clannata_rec
            .Columns(5).FillWeight = My.Settings.clcapacita_rec
            .Columns(6).FillWeight = My.Settings.cldisp_rec
            .Columns(7).FillWeight = My.Settings.cluop_rec
            .Columns(8).FillWeight = My.Settings.clgiac_rec
            .Columns(9).FillWeight = My.Settings.clum_rec
            .Columns(10).FillWeight = My.Settings.clerrore_rec
            .Columns(11).FillWeight = My.Settings.clpos_rec
        End With
        Me.Cursor = Cursors.Default

        ' The movements grid is shown or hidden to match the saved option, not the checkbox event.
        chkvismovimenti.Checked = My.Settings.visualizza_movimenti_rec
        If My.Settings.visualizza_movimenti_rec = True Then
            dtgridmovimenti.Visible = True
        Else
            dtgridmovimenti.Visible = False

        End If
        chkgiac.Checked = My.Settings.visualizza_giacenza_movimenti_rec
        TextBox2.Text = My.Settings.visualizza_movimenti_dal
        txtdal.Text = Date.Today
        ' giornial runs only after both TextBox2 and txtdal have their starting values.
        giornial()
        chkordanno.Checked = My.Settings.orperanno

    End Sub
    ''' <summary>
    ''' Loads the warehouse movements from the start of txtdal's day to the end of txtdtop's day,
    ''' using infmagacerca as the filter, rewrites transfer descriptions, and adds one row per
    ''' movement.
    ''' </summary>
    Private Sub filtra_movimenti()

        Me.Cursor = Cursors.WaitCursor
        ' DoEvents lets the wait cursor appear before the query blocks the UI thread.
        Application.DoEvents()
        Dim lista_movimenti As New List(Of tabella_movimenti_magazzino)
        Dim manr As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
        ' tracciabilita follows chkgiac each time, so the filter reflects the checkbox as it
        ' stands at query time.
        infmagacerca.tracciabilita = chkgiac.Checked
        Dim DAL, AL As Date
        ' With txtdal on 01/03 and txtdtop on 31/03, the range is 01/03 00:00:00 to 31/03
        ' 23:59:59. Both strings are converted to Date with the current culture.
        DAL = txtdal.Value & " 00:00:00"
        AL = txtdtop.Text & " 23:59:59"
        lista_movimenti = manr.elenco_record(DAL, AL, infmagacerca,, False)
        dtgridmovimenti.Rows.Clear()

        If Not IsNothing(lista_movimenti) Then
            For i = 0 To lista_movimenti.Count - 1
                Dim agg_rec_giac As Boolean = False
                Dim Dettaglio_nomeclatore As New tabella_nomeclatore_magazzino
                Dim ma_nomeclatore As New manager_tabella_nomeclatore_magazzino(stringa_di_connesione)
                Dettaglio_nomeclatore.id_nomeclatore = lista_movimenti.Item(i).fk_nomeclatore
                Dettaglio_nomeclatore.codice = ""
                Dettaglio_nomeclatore = ma_nomeclatore.dettagli_record(Dettaglio_nomeclatore)
                ' For a transfer, the source description gets the destination on a new line, so
                ' "S1" and "S2" give "S1", newline, "===>S2".
                If Not lista_movimenti.Item(i).descrizione_recipiente = "" And Not lista_movimenti.Item(i).descrizione_recipiente_destinazione = "" Then
                    lista_movimenti.Item(i).descrizione_recipiente = lista_movimenti.Item(i).descrizione_recipiente & vbNewLine & "===>" & lista_movimenti.Item(i).descrizione_recipiente_destinazione
                End If

                ' The lot code is marked with the destination container's description in the same
                ' way.
                If Not lista_movimenti.Item(i).codice_lotto = "" And Not lista_movimenti.Item(i).descrizione_recipiente_destinazione = "" Then
                    lista_movimenti.Item(i).codice_lotto = lista_movimenti.Item(i).codice_lotto & vbNewLine & "===>" & lista_movimenti.Item(i).descrizione_recipiente_destinazione
                End If


                ' This runs after the step above, so both suffixes can stack: "S1", "===>S2",
                ' "===>L9" on three lines.
                If Not lista_movimenti.Item(i).descrizione_recipiente = "" And Not lista_movimenti.Item(i).codice_lotto_dest = "" Then
                    lista_movimenti.Item(i).descrizione_recipiente = lista_movimenti.Item(i).descrizione_recipiente & vbNewLine & "===>" & lista_movimenti.Item(i).codice_lotto_dest
                End If


                ' The customer cell stacks the name, the land description and "Particella" plus
                ' its number on separate lines, skipping any that are empty.
                Dim cliente As String = lista_movimenti.Item(i).denominazione_anagrafica
                If Not lista_movimenti.Item(i).descrizione_fondo = "" Then
                    cliente = cliente & vbNewLine & lista_movimenti.Item(i).descrizione_fondo
                End If
                If Not lista_movimenti.Item(i).particella = "" Then
                    cliente = cliente & vbNewLine & "Particella " & lista_movimenti.Item(i).particella
                End If
                ' agg_rec_giac is always False when the row is added; fk_anagrafica goes in the
                ' last cell.
                dtgridmovimenti.Rows.Add(lista_movimenti.Item(i).id_magazzino, lista_movimenti.Item(i).esportasian, _
                                         lista_movimenti.Item(i).numero_operazione, lista_movimenti.Item(i).numero_operazioni_sian, lista_movimenti.Item(i).data_operazione, _
                                           lista_movimenti.Item(i).descrizione_nomeclatore, lista_movimenti.Item(i).descrizione_tipodocumento, _
                                           lista_movimenti.Item(i).descrizione_magazzino_destinazione, lista_movimenti.Item(i).numero_documento, lista_movimenti.Item(i).data_documento, _
                                           cliente, lista_movimenti.Item(i).denominazione_committente, _
                                           lista_movimenti.Item(i).descrizione_articolo, lista_movimenti.Item(i).descrizione_cultivar, _
                                           lista_movimenti.Item(i).annata, _
                                           lista_movimenti.Item(i).carico, lista_movimenti.Item(i).scarico, _
                                           lista_movimenti.Item(i).prezzo_netto, lista_movimenti.Item(i).descrizione_recipiente, lista_movimenti.Item(i).codice_lotto, _
                                           lista_movimenti.Item(i).giacenza_prima, lista_movimenti.Item(i).giacenza_dopo, lista_movimenti.Item(i).um, lista_movimenti.Item(i).anno, _
                                           lista_movimenti.Item(i).annotazioni, agg_rec_giac, lista_movimenti.Item(i).fk_anagrafica)

                ' A movement is painted red when the stock before or after it is negative. This
                ' relies on the grid being cleared above, so that row i matches movement i.
                If lista_movimenti.Item(i).giacenza_prima < 0 Or lista_movimenti.Item(i).giacenza_dopo < 0 Then
                    dtgridmovimenti.Rows(i).DefaultCellStyle.BackColor = Color.Red
                End If
            Next
            manr = Nothing
        End If

        Me.Cursor = Cursors.Default
    End Sub


    Private Sub dtgrid_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub

    ''' <summary>
    ''' A double-click closes the dialog with OK, and the caller reads the selected row.
    ''' </summary>
    Private Sub dtgrid_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
        Me.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' After a date is picked in the calendar, reloads the containers with the same filter rules as
    ''' Load and clears the movements grid. giornial runs afterwards even when the dialog is
    ''' cancelled or an error occurs.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Dim totale_giacenza As Double = 0
        Dim scelta_data As New view_calendario
        Try
            dtgrid.Enabled = True
            If scelta_data.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Me.Cursor = Cursors.WaitCursor
                ' The picked date goes into txtdtop first, because data_giacenza below is built
                ' from it.
                txtdtop.Text = scelta_data.dataselezionata
                dtgrid.Rows.Clear()
                Dim man_ricipienti As New manager_tabella_recipienti(stringa_di_connesione)
                Dim lista_recipienti As New List(Of tabella_recipienti)
                Dim recDa_mostrare As New tabella_recipienti
                recDa_mostrare.fk_magazzino = idmagazzino
                If Not IsDate(txtora.Text) Then
                    txtora.Text = "00:00"
                End If
                If txtora.Text = "00:00" Then
                    recDa_mostrare.data_giacenza = txtdtop.Text & " 23:59:59"
                Else
                    recDa_mostrare.data_giacenza = txtdtop.Text & " " & txtora.Text
                End If
                recDa_mostrare.nascondi_recipiente = chkdismessi.Checked
                recDa_mostrare.suggerisci_ultimo_lotto = CheckBox1.Checked
                lista_recipienti = man_ricipienti.elenco_record(recDa_mostrare)
                If Not IsNothing(lista_recipienti) Then
                    ' This reload sorts with sort_recipienti, while Load and Button1 use
                    ' sort_recipienti_inverso, so the row order depends on which path filled the
                    ' grid.
                    lista_recipienti.Sort(AddressOf sort_recipienti)
                    For i = 0 To lista_recipienti.Count - 1
                        ' These rows have 14 cells; the trailing copy of the container code that
                        ' other paths add as cell 14 is not added here.
                        dtgrid.Rows.Add(lista_recipienti.Item(i).id_recipiente, _
                                        lista_recipienti.Item(i).codice_recipiente, lista_recipienti.Item(i).descrizione_articolo, _
                                        lista_recipienti.Item(i).descrizione_cultivar, lista_recipienti.Item(i).annata, _
                                        lista_recipienti.Item(i).capacita, lista_recipienti.Item(i).disponibilità, lista_recipienti.Item(i).data_ultima_operazione, lista_recipienti.Item(i).giacenza, _
                                        lista_recipienti.Item(i).um, "", 0, lista_recipienti.Item(i).fk_articolo, "")
                        totale_giacenza = totale_giacenza + lista_recipienti.Item(i).giacenza
                        If Not lista_recipienti.Item(i).tipo_errore = "" Then
                            dtgrid.Rows(i).DefaultCellStyle.BackColor = Color.Red
                        End If
                    Next
                Else
                    totale_giacenza = 0
                End If
                lststampa = lista_recipienti
                man_ricipienti = Nothing
                lista_recipienti = Nothing
                lbltot.Text = "Totale giacenza " & totale_giacenza.ToString("N" & decusati)
                dtgridmovimenti.Rows.Clear()

            End If
            ' The dialog is disposed and the cursor restored on both the normal path and the error
            ' path.
            scelta_data.Dispose()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            scelta_data.Dispose()
            Me.Cursor = Cursors.Default
            ' Any error during the reload is reported in a critical message box instead of being
            ' propagated.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        giornial()
    End Sub
    ''' <summary>
    ''' Searches by the code in txtcerca at the end of txtdtop's day, ignoring txtora and CheckBox1,
    ''' then fills the grid and total.
    ''' </summary>
    Private Sub filtra_recipiente()
        Dim totale_giacenza As Double = 0
        Dim man_ricipienti As New manager_tabella_recipienti(stringa_di_connesione)
        Dim lista_recipienti As New List(Of tabella_recipienti)
        Dim recDa_mostrare As New tabella_recipienti
        recDa_mostrare.fk_magazzino = idmagazzino
        ' Unlike the other reloads, the time is always 23:59:59 here.
        recDa_mostrare.data_giacenza = txtdtop.Text & " 23:59:59"
        dtgrid.Rows.Clear()
        recDa_mostrare.codice_recipiente = txtcerca.Text
        recDa_mostrare.nascondi_recipiente = chkdismessi.Checked
        lista_recipienti = man_ricipienti.elenco_record(recDa_mostrare)
        If Not IsNothing(lista_recipienti) Then
            For i = 0 To lista_recipienti.Count - 1
                ' Cells 10 and 11 hold tipo_errore and posizione here, where Load puts
                ' placeholders; error rows are not coloured red on this path.
                dtgrid.Rows.Add(lista_recipienti.Item(i).id_recipiente, _
                                lista_recipienti.Item(i).codice_recipiente, lista_recipienti.Item(i).descrizione_articolo, _
                                lista_recipienti.Item(i).descrizione_cultivar, lista_recipienti.Item(i).annata, _
                                lista_recipienti.Item(i).capacita, lista_recipienti.Item(i).disponibilità, lista_recipienti.Item(i).data_ultima_operazione, _
                                lista_recipienti.Item(i).giacenza, _
                                lista_recipienti.Item(i).um, lista_recipienti.Item(i).tipo_errore, lista_recipienti.Item(i).posizione, lista_recipienti.Item(i).fk_articolo, "", lista_recipienti.Item(i).codice_recipiente)
                totale_giacenza = totale_giacenza + lista_recipienti.Item(i).giacenza
            Next
        Else
            totale_giacenza = 0
        End If
        lststampa = lista_recipienti
        lbltot.Text = "Totale giacenza " & totale_giacenza.ToString("N" & decusati)
        man_ricipienti = Nothing
        lista_recipienti = Nothing
        ' The grid is sorted by column 11, posizione, after it is filled, so the grid order can
        ' differ from the list kept in lststampa.
        dtgrid.Sort(dtgrid.Columns(11), System.ComponentModel.ListSortDirection.Ascending)


    End Sub
    ''' <summary>
    ''' The button and the Enter key in txtcerca both go through filtra_recipiente.
    ''' </summary>
    Private Sub btnfiltra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnfiltra.Click
        filtra_recipiente()
    End Sub

    ''' <summary>
    ''' Opens the specific-origin picker only if the origin chosen in info_articoli allows it. The
    ''' two cells of the picked row are appended to dtgriorspsian, and Button1 later joins those
    ''' rows into one string.
    ''' </summary>
    Private Sub btnorspec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnorspec.Click
        Try
            Dim origsian As New tabella_origine_sian
            origsian.id_origine = info_articoli.fk_origine_sian
            Dim ma As New manager_tabella_origine_sian(stringa_di_connesione)
            origsian = ma.dettagli_record(origsian)
            ' A missing origin record or carica_origine_specifica = False ends the handler without
            ' opening the picker.
            If Not IsNothing(origsian) Then
                If origsian.carica_origine_specifica = False Then
                    Exit Sub
                End If
            Else
                Exit Sub
            End If

            Dim nv As New view_lista_origine_specifica_sian
            If nv.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Columns 0 and 1 of the picker's current row are copied. Repeated picks add more
                ' rows rather than replacing earlier ones.
                dtgriorspsian.Rows.Add(nv.dtgriorspsian(0, nv.dtgriorspsian.CurrentCell.RowIndex).Value, _
                                       nv.dtgriorspsian(1, nv.dtgriorspsian.CurrentCell.RowIndex).Value)
            End If
            nv.Close()
            nv.Dispose()
            nv = Nothing
        Catch ex As Exception

        End Try

    End Sub

    Private Sub cmbcatsian_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbcatsian.SelectedIndexChanged

    End Sub

    Private Sub cmbcatsian_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbcatsian.SelectionChangeCommitted
        ' SelectedItem is late-bound, and its value property becomes the category filter that
        ' Button1 sends.
        info.fk_categoria_sian = Me.cmbcatsian.SelectedItem.value
    End Sub

    Private Sub cmborsian_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmborsian.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' A new origin is written to both info and info_articoli, and the specific origins picked
    ''' under the previous origin are cleared so Button1 cannot combine them with the new one.
    ''' </summary>
    Private Sub cmborsian_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmborsian.SelectionChangeCommitted
        info.fk_origine_sian = Me.cmborsian.SelectedItem.value
        info_articoli.fk_origine_sian = Me.cmborsian.SelectedItem.Value
        dtgriorspsian.Rows.Clear()

    End Sub

    ''' <summary>
    ''' The five sub-options are usable only while chklavorazione is checked; unchecking also clears
    ''' them, so Button1 then sends them all as False.
    ''' </summary>
    Private Sub chklavorazione_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chklavorazione.CheckedChanged
        If chklavorazione.Checked = True Then
            chkef.Enabled = True
            chkprimasprem.Enabled = True
            chkbio.Enabled = True
            chkct.Enabled = True
            chkincv.Enabled = True
        Else
            chkef.Enabled = False
            chkprimasprem.Enabled = False
            chkbio.Enabled = False
            chkct.Enabled = False
            chkincv.Enabled = False
            chkef.Checked = False
            chkprimasprem.Checked = False
            chkbio.Checked = False
            chkct.Checked = False
            chkincv.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Filters the containers by the attributes gathered in info, including the joined specific
    ''' origins, through elenco_record_da_magazzino, then refreshes the total and clears the
    ''' movements grid.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        dtgrid.Enabled = True
        Dim totale_giacenza As Double
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        dtgrid.Rows.Clear()

        ' Reset before joining so that earlier runs do not accumulate in the string.
        info_articoli.descrizione_origine_specifica_sian = ""
        If (Me.dtgriorspsian.Rows.Count > 0) Then
            For j = 0 To dtgriorspsian.Rows.Count - 1
                Dim dorspSian As String = ""
                ' Rows (A, 1) and (B, 2) produce "A-1;B-2"; the semicolon is added only before the
                ' second and later rows.
                dorspSian = dtgriorspsian.Item(0, j).Value & "-" & dtgriorspsian.Item(1, j).Value
                If j > 0 Then
                    info_articoli.descrizione_origine_specifica_sian = info_articoli.descrizione_origine_specifica_sian & ";"
                End If
                info_articoli.descrizione_origine_specifica_sian = info_articoli.descrizione_origine_specifica_sian & dorspSian
                dorspSian = ""
            Next
        End If

        info.fk_magazzino = idmagazzino
        info.lavorazione = chklavorazione.Checked
        info.estratto_a_freddo = chkef.Checked
        info.prima_spremitura = chkprimasprem.Checked
        info.biologico = chkbio.Checked
        info.origine_specifica = info_articoli.descrizione_origine_specifica_sian
        info.conto_terzi = chkct.Checked
        info.in_conversione = chkincv.Checked
        Dim man_ricipienti As New manager_tabella_recipienti(stringa_di_connesione)
        Dim lista_recipienti As New List(Of tabella_recipienti)
        If Not IsDate(txtora.Text) Then
            txtora.Text = "00:00"
        End If
        ' Same time rule as Load: "00:00" or invalid text means end of day, otherwise the typed
        ' time is used.
        If txtora.Text = "00:00" Then
            info.data_giacenza = txtdtop.Text & " 23:59:59"
        Else
            info.data_giacenza = txtdtop.Text & " " & txtora.Text
        End If
        info.nascondi_recipiente = chkdismessi.Checked
        info.suggerisci_ultimo_lotto = CheckBox1.Checked
        lista_recipienti = man_ricipienti.elenco_record_da_magazzino(info)
        If Not IsNothing(lista_recipienti) Then
            lista_recipienti.Sort(AddressOf sort_recipienti_inverso)
            For i = 0 To lista_recipienti.Count - 1
                ' Column 7 is left empty on this path, and cells 10 and 11 carry tipo_errore and
                ' posizione.
                dtgrid.Rows.Add(lista_recipienti.Item(i).id_recipiente, _
                                lista_recipienti.Item(i).codice_recipiente, lista_recipienti.Item(i).descrizione_articolo, _
                                lista_recipienti.Item(i).descrizione_cultivar, lista_recipienti.Item(i).annata, _
                                lista_recipienti.Item(i).capacita, lista_recipienti.Item(i).disponibilità, _
                                 "", lista_recipienti.Item(i).giacenza, _
                                lista_recipienti.Item(i).um, lista_recipienti.Item(i).tipo_errore, lista_recipienti.Item(i).posizione, lista_recipienti.Item(i).fk_articolo, _
                                "", lista_recipienti.Item(i).codice_recipiente)
                totale_giacenza = totale_giacenza + lista_recipienti.Item(i).giacenza
                If Not lista_recipienti.Item(i).tipo_errore = "" Then
                    dtgrid.Rows(i).DefaultCellStyle.BackColor = Color.Red
                End If
            Next
        Else
            totale_giacenza = 0
        End If
        lststampa = lista_recipienti
        Dim azi As New tabella_azienda
        lbltot.Text = "Totale giacenza " & totale_giacenza.ToString("N" & decusati)

        ' Movements shown earlier are cleared because the container list they belonged to has been
        ' replaced.
        dtgridmovimenti.Rows.Clear()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmbcultivar_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbcultivar.SelectedIndexChanged

    End Sub

    Private Sub cmbcultivar_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbcultivar.SelectionChangeCommitted
        ' The chosen cultivar is stored in info and used by the next Button1 filter.
        info.fk_cultivar = Me.cmbcultivar.SelectedItem.value
    End Sub

    Private Sub txtcerca_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcerca.KeyDown
        ' Enter runs the code search; Down moves focus into the grid so the user can pick a row
        ' with the keyboard.
        If e.KeyCode = Keys.Enter Then
            filtra_recipiente()
        End If
        If e.KeyCode = Keys.Down Then
            dtgrid.Focus()
        End If
    End Sub

    Private Sub dtgrid_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtgrid.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Marking the key as handled stops the grid's own Enter behaviour before the form
            ' closes with OK.
            e.Handled = True
            Me.DialogResult = DialogResult.OK
        End If
    End Sub

    ''' <summary>
    ''' Prints what the grid currently shows, read from columns 1 to 10 in grid order, so any
    ''' sorting or search applies. TextBox1's text and txtdtop are passed along, and nothing is
    ''' printed when the grid is empty.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Try
            Dim lista_recipienti As New List(Of tabella_recipienti)
            If dtgrid.RowCount > 0 Then
                For i = 0 To dtgrid.RowCount - 1
                    Dim r As New tabella_recipienti
                    With r
                        ' Cell values are assigned late-bound, so a cell that cannot convert to
                        ' its field's type raises an exception, which the Catch shows in a message
                        ' box.
                        .codice_recipiente = dtgrid.Item(1, i).Value
                        .descrizione_articolo = dtgrid.Item(2, i).Value
                        .descrizione_cultivar = dtgrid.Item(3, i).Value
                        .annata = dtgrid.Item(4, i).Value
                        .capacita = dtgrid.Item(5, i).Value
                        .disponibilità = dtgrid.Item(6, i).Value
                        .data_ultima_operazione = dtgrid.Item(7, i).Value
                        .giacenza = dtgrid.Item(8, i).Value
                        .um = dtgrid.Item(9, i).Value
                        .tipo_errore = dtgrid.Item(10, i).Value
                    End With
                    lista_recipienti.Add(r)
                    r = Nothing
                Next
            End If
            If lista_recipienti.Count > 0 Then
                qualera.Module1.stampa_recipienti(lista_recipienti, Me.TextBox1.Text, txtdtop.Text)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try

    End Sub

    Private Sub view_lista_recipienti_MaximizedBoundsChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MaximizedBoundsChanged

    End Sub
End Class
