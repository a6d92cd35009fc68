' Lets the user filter the lot list, choose one lot, delete lots or export the list to a
' spreadsheet. carica_lotti_1 gathers the form's checkboxes, text fields and specific-origin grid
' into the shared info1 filter, asks manager_tabella_lotti for matching lots and fills dtgrid. The
' combo, supplier and origin handlers write into info1 and info_articoli beforehand, so their
' choices only take effect on the next load. Enter in txtcerca or Button1 starts a load, while
' Enter or a double click on dtgrid sets DialogResult OK. The export button walks dtgrid, looks
' each lot and its article up again, and writes the values into a copy of a workbook template
' through late-bound Excel.
Partial Public Class view_lista_lotti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds dtgrid from scratch using every filter on the form plus the values already stored
    ''' in info1 by the combo and supplier handlers, then shows the quantity total in lbltot.
    ''' </summary>
    Private Sub carica_lotti_1()
        Dim tot_gnz As Double
        Me.Cursor = Cursors.WaitCursor
        ' Lets the wait cursor be painted before the query blocks the UI thread.
        Application.DoEvents()
        dtgrid.Rows.Clear()
        Dim tipo_ricerca As ixtelio.manager_tabella_lotti.voci
        ' If no radio button is checked, tipo_ricerca keeps the enum's default value.
        If rbinizia.Checked Then tipo_ricerca = ixtelio.manager_tabella_lotti.voci.inizia_per
        If rbcontengono.Checked Then tipo_ricerca = ixtelio.manager_tabella_lotti.voci.contenga
        If rbfiniscono.Checked Then tipo_ricerca = ixtelio.manager_tabella_lotti.voci.finisce_per

        info_articoli.descrizione_origine_specifica_sian = ""
        If dtgriorspsian.Rows.Count > 0 Then
            Dim i As Integer
            Dim orspsian As String = ""
            ' Joins the two columns of each specific-origin row with "-" and the rows with ";", so
            ' rows (A,1) and (B,2) give "A-1;B-2"; with no rows the value stays empty.
            For i = 0 To dtgriorspsian.Rows.Count - 1
                orspsian = ""
                orspsian = dtgriorspsian.Item(0, i).Value & "-" & dtgriorspsian.Item(1, i).Value
                If i > 0 Then
                    info_articoli.descrizione_origine_specifica_sian &= ";"
                End If
                info_articoli.descrizione_origine_specifica_sian &= orspsian
                orspsian = ""
            Next
        End If
        info1.codice_lotto = txtcerca.Text
        info1.data_giacenza = txtdtop.Text
        info1.visualizza_magazzino = CheckBox3.Checked
        info1.lavorazione = chklavorazione.Checked
        info1.estratto_a_freddo = chkef.Checked
        info1.prima_spremitura = chkprimasprem.Checked
        info1.biologico = chkbio.Checked
        info1.origine_specifica = info_articoli.descrizione_origine_specifica_sian
        info1.conto_terzi = chkct.Checked
        info1.in_conversione = chkincv.Checked
        info1.data_giacenza = txtdtop.Text
        info1.attiva_ricerca_per_giacenza = chkattivagc.Checked
        info1.solo_imballi = chksoloimb.Checked
        info1.solo_grezzo = chknoimb.Checked
        info1.annata = txtannata.Text
        info1.barcode_articolo = barcode
        ' The year filter is the configured current financial year, and only when the checkbox
        ' asks for it.
        If chkannoincorso.Checked = True Then
            info1.peranno = True
            info1.anno = My.Settings.anno_esercizio_incorso
        Else
            info1.peranno = False
        End If

        Dim elenco_lotti As New List(Of ixtelio.tabella_lotti)
        Dim manager_lotti As New ixtelio.manager_tabella_lotti(stringa_di_connesione)

        ' Replaces the plain date set on the lines above, so the value sent always carries the
        ' time 23:59:59 of the chosen day.
        info1.data_giacenza = txtdtop.Text & " 23:59:59"
        info1.carica_per_confezioni = chkconfz.Checked
        info1.lotti_inferiori_zero = CheckBox1.Checked
        info1.carica_per_imballi_generali = chkperimballigenerali.Checked
        info1.carica_lotti_non_associati = CheckBox2.Checked
        info1.colliperimballo = chkpercolli.Checked
        ' A Nothing result is treated as no lots and gives a zero total.
        elenco_lotti = manager_lotti.elenco_record_2(info1, tipo_ricerca)
        If Not IsNothing(elenco_lotti) Then
            For i = 0 To elenco_lotti.Count - 1
                ' Column 8 holds the stock quantity or, with chkconfz checked, the package count;
                ' the total sums whichever one is shown, though the label always says LT.
                If chkconfz.Checked = False Then
                    dtgrid.Rows.Add(elenco_lotti(i).id_lotto_indice, elenco_lotti(i).data_creazione, elenco_lotti(i).codice_lotto, elenco_lotti(i).descrizione_articolo, elenco_lotti(i).descrizione_cultivar, elenco_lotti(i).annata, elenco_lotti(i).data_scadenza, elenco_lotti(i).data_ultima_operazione, elenco_lotti(i).giacenza, elenco_lotti(i).um, elenco_lotti(i).tipo_errore, elenco_lotti(i).fk_articolo, elenco_lotti(i).codice_lotto_per_etichetta, 0, 0, elenco_lotti(i).fk_imballo, False, elenco_lotti(i).fk_fondi_pendenti)
                    tot_gnz += elenco_lotti(i).giacenza
                Else
                    dtgrid.Rows.Add(elenco_lotti(i).id_lotto_indice, elenco_lotti(i).data_creazione, elenco_lotti(i).codice_lotto, elenco_lotti(i).descrizione_articolo, elenco_lotti(i).descrizione_cultivar, elenco_lotti(i).annata, elenco_lotti(i).data_scadenza, elenco_lotti(i).data_ultima_operazione, elenco_lotti(i).confezioni, elenco_lotti(i).um, elenco_lotti(i).tipo_errore, elenco_lotti(i).fk_articolo, elenco_lotti(i).codice_lotto_per_etichetta, 0, 0, elenco_lotti(i).fk_imballo, False, elenco_lotti(i).fk_fondi_pendenti)
                    tot_gnz += elenco_lotti(i).confezioni
                End If
            Next
        Else
            tot_gnz = 0
        End If

        ' Column 17 receives fk_fondi_pendenti from the Rows.Add calls above, so each row whose
        ' value is above zero is painted pale green.
        For i = 0 To dtgrid.Rows.Count - 1
            If dtgrid(17, i).Value > 0 Then
                dtgrid.Rows(i).DefaultCellStyle.BackColor = Color.PaleGreen
            End If
        Next

        ' decusati supplies the number of decimals for the "N" format.
        lbltot.Text = "Totale LT " & tot_gnz.ToString("N" & CStr(decusati))

        If dtgrid.RowCount > 0 Then dtgrid.Focus()

        dtgrid.ClearSelection()


        ' Clears the barcode filter after use so a later search does not reuse it.
        caricadabarcode = False
        barcode = ""

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Setting DialogResult closes the form when it is shown modally, leaving the double-clicked
    ''' row current for the caller.
    ''' </summary>
    Private Sub dtgrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub txtcerca_GotFocus(sender As Object, e As EventArgs) Handles txtcerca.GotFocus
        ' An empty search box is prefilled with "L" and the caret placed after it, so the user
        ' types only the rest of the lot code.
        If txtcerca.Text = "" Then
            txtcerca.Text = ""
            txtcerca.Text = "L"
            txtcerca.SelectionStart = 1
        End If
    End Sub

    Private Sub txtcerca_KeyDown(sender As Object, e As KeyEventArgs) Handles txtcerca.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter runs the search; Down moves into the grid so the user can pick a row by
            ' keyboard.
            carica_lotti_1()
        End If
        If e.KeyCode = Keys.Down Then
            dtgrid.Focus()
        End If
    End Sub

    Private Sub txtcerca_TextChanged(sender As Object, e As EventArgs) Handles txtcerca.TextChanged

    End Sub

    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Try

            ' Copies the date picked in the calendar into the stock date field; cancelling leaves
            ' it unchanged and any error is ignored.
            Dim calendario As New view_calendario
            If calendario.ShowDialog = Windows.Forms.DialogResult.OK Then
                txtdtop.Text = calendario.dataselezionata
            End If
            calendario.Dispose()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Only origins whose record has carica_origine_specifica set allow specific origins;
    ''' otherwise, or when the lookup returns Nothing, the button does nothing.
    ''' </summary>
    Private Sub btnorspec_Click(sender As Object, e As EventArgs) Handles btnorspec.Click
        Try
            Dim info As New ixtelio.tabella_origine_sian
            info.id_origine = info_articoli.fk_origine_sian
            Dim manager_info As New ixtelio.manager_tabella_origine_sian(stringa_di_connesione)
            info = manager_info.dettagli_record(info)
            If Not IsNothing(info) Then
                If info.carica_origine_specifica = False Then Exit Sub
            Else
                Exit Sub
            End If
            Dim lista As New view_lista_origine_specifica_sian
            If lista.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Appends the two columns of the row chosen in the picker; carica_lotti_1 later
                ' joins all these rows into one filter string.
                dtgriorspsian.Rows.Add(lista.dtgriorspsian.Item(0, lista.dtgriorspsian.CurrentCell.RowIndex).Value, lista.dtgriorspsian.Item(1, lista.dtgriorspsian.CurrentCell.RowIndex).Value)
            End If
            lista.Close()
            lista = Nothing
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmbcatsian_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbcatsian.SelectionChangeCommitted
        info1.fk_categoria_sian = cmbcatsian.SelectedItem.value
    End Sub


    Private Sub cmborsian_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmborsian.SelectionChangeCommitted


        ' The origin is stored both in the lot filter and in info_articoli, which btnorspec reads
        ' to decide whether specific origins may be added.
        info1.fk_origine_sian = cmborsian.SelectedItem.value


        info_articoli.fk_origine_sian = cmborsian.SelectedItem.Value
        ' Specific origins chosen for the previous origin no longer apply, so the list is emptied.
        dtgriorspsian.Rows.Clear()
    End Sub

    Private Sub cmborsian_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmborsian.SelectedIndexChanged

    End Sub

    Private Sub chklavorazione_CheckedChanged(sender As Object, e As EventArgs) Handles chklavorazione.CheckedChanged
        ' The five sub-filters only make sense with chklavorazione; unchecking it also clears them
        ' so they are not sent with the next search.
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


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Emptying the code before loading lists all lots that match the remaining filters.
        txtcerca.Text = ""
        carica_lotti_1()
    End Sub

    Private Sub cmbcultivar_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbcultivar.SelectedIndexChanged
    End Sub

    Private Sub cmbcultivar_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbcultivar.SelectionChangeCommitted
        info1.fk_cultivar = cmbcultivar.SelectedItem.value
    End Sub

    Private Sub cmbcatsian_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbcatsian.SelectedIndexChanged

    End Sub

    Private Sub dtgrid_KeyDown(sender As Object, e As KeyEventArgs) Handles dtgrid.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Marking the key as handled keeps the grid from moving to the next row, so the row
            ' under the cursor is the one returned.
            e.Handled = True
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click

    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
    End Sub


    Private Sub CheckBox1_MouseClick(sender As Object, e As MouseEventArgs) Handles CheckBox1.MouseClick
        ' Puts focus back on the search box so Enter starts a search right after the checkbox is
        ' toggled.
        txtcerca.Focus()
    End Sub


    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        If dtgrid.CurrentCell Is Nothing Then Exit Sub
        Try
            Dim manager_lotti As New ixtelio.manager_tabella_lotti(stringa_di_connesione)
            Dim info As New ixtelio.tabella_lotti
            With info
                ' The lot is identified by the id kept in column 0 of the current row.
                .id_lotto_indice = dtgrid(0, dtgrid.CurrentCell.RowIndex).Value
            End With
            ' The grid row is removed only when the delete reports success; exceptions are shown
            ' in a message box and leave the grid unchanged.
            If manager_lotti.elimina_record(info) = True Then
                dtgrid.Rows.Remove(dtgrid.CurrentRow)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)

        End Try
    End Sub


    Private Sub btnlistaanag_Click(sender As Object, e As EventArgs) Handles btnlistaanag.Click
        Try
            Dim lista As New view_lista_anagrafica
            If lista.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim manager_anag As New ixtelio.manager_tabella_anagrafica(stringa_di_connesione)
                Dim info As New ixtelio.tabella_anagrafica
                ' The chosen supplier is read from column 0 of the picker's current row and looked
                ' up again to get its name.
                info.id_anagrafica = lista.dtgrid(0, lista.dtgrid.CurrentCell.RowIndex).Value
                info = manager_anag.dettagli_record(info)
                If Not IsNothing(info) Then
                    info1.fk_fornitore = info.id_anagrafica
                    txtcercaanagrafica.Text = info.denominazione
                Else
                    ' A supplier that cannot be found, or any error, resets the filter to 0 and
                    ' clears the name, the same state Button6 sets.
                    info1.fk_fornitore = 0
                    txtcercaanagrafica.Text = ""
                End If
            End If
            lista.Close()
            lista = Nothing
        Catch ex As Exception
            info1.fk_fornitore = 0
            txtcercaanagrafica.Text = ""

        End Try
        txtcerca.Focus()
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        info1.fk_fornitore = 0
        txtcercaanagrafica.Text = ""
    End Sub


    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        Me.Cursor = Cursors.WaitCursor
        ' File.Copy without overwrite fails when the target exists, so an old working copy is
        ' deleted first; the template itself is never written.
        If System.IO.File.Exists("C:\dratezo_basedati\lotti_copia.xlsx") = True Then
            System.IO.File.Delete("C:\dratezo_basedati\lotti_copia.xlsx")
            System.IO.File.Copy("C:\dratezo_basedati\Lotti.xlsx", "C:\dratezo_basedati\lotti_copia.xlsx")
        Else
            System.IO.File.Copy("C:\dratezo_basedati\Lotti.xlsx", "C:\dratezo_basedati\lotti_copia.xlsx")
        End If
        Dim myPathFile As String = "C:\dratezo_basedati\lotti_copia.xlsx"
        Dim xlapp, xlbook, vfoglio As Object
        ' Excel is driven through late binding, so every member call below is resolved at run time
        ' and a missing member surfaces as an exception.
        xlapp = CreateObject("Excel.Application")
        Try
        xlbook = xlapp.Workbooks.Open(myPathFile)
        vfoglio = xlbook.WorkSheets("lotticonf_leferre")
        ' Data rows start at row 4; row 2 holds the heading with the stock date and, in column 8,
        ' the export time.
        Dim linea As Integer = 4
        vfoglio.cells(2, 2) = "MAGAZZINO: LE BRARERIX -   GIACENZA AL: " & txtdtop.Text
        vfoglio.cells(2, 8) = Date.Now
        Dim tot_gnz As Double
        For i = 0 To dtgrid.RowCount - 1
            vfoglio.cells(linea, 2) = dtgrid(2, i).Value
            vfoglio.cells(linea, 3) = dtgrid(6, i).Value
            ' For each grid row the lot is read again to get its article, whose SIAN category,
            ' origin and cold-extraction and organic flags fill columns 4 to 7; a lot without an
            ' article leaves those cells blank.
            Dim infoarticoli As New ixtelio.tabella_lotti
            infoarticoli.id_lotto_indice = dtgrid(0, i).Value
            Dim manager_articoli As New ixtelio.manager_tabella_lotti(stringa_di_connesione)
            infoarticoli = manager_articoli.dettagli_record(infoarticoli)
            If Not IsNothing(infoarticoli) AndAlso infoarticoli.fk_articolo > 0 Then
                Dim info_ As New ixtelio.tabella_articoli
                info_.id_prodotto = infoarticoli.fk_articolo
                Dim manager_art As New ixtelio.manager_tabella_articoli(stringa_di_connesione)
                info_ = manager_art.dettagli_record(info_)
                vfoglio.cells(linea, 4) = info_.descrizione_categoria_sian
                vfoglio.cells(linea, 5) = info_.descrizione_origine_sian
                If info_.estratto_a_freddo = True Then
                    vfoglio.cells(linea, 6) = "X"
                End If
                If info_.biologico = True Then
                    vfoglio.cells(linea, 7) = "X"
                End If
            End If
            vfoglio.cells(linea, 8) = dtgrid(4, i).Value
            vfoglio.cells(linea, 9) = dtgrid(5, i).Value
            ' Column 8 is the quantity shown in the grid, so the exported total matches the one
            ' computed in carica_lotti_1 for the same load.
            tot_gnz = tot_gnz + dtgrid(8, i).Value
            vfoglio.cells(linea, 10) = dtgrid(8, i).Value
            linea = linea + 1
        Next
        ' The total goes in column 10 of the first row after the data.
        vfoglio.cells(linea, 10) = tot_gnz
        Catch ex As Exception
            ' On any error the workbook is closed without saving and Excel is quit before the
            ' message is shown.
            If Not IsNothing(xlbook) Then xlbook.close(False)
            xlapp.quit()
            xlapp = Nothing
            xlbook = Nothing
            vfoglio = Nothing
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message)
            Exit Sub
        End Try
        ' On success the copy is saved and Excel quit, then the saved file is reopened in Excel
        ' for the user.
        xlbook.close(True)
        xlapp.quit()
        xlapp = Nothing
        xlbook = Nothing
        vfoglio = Nothing
        Me.Cursor = Cursors.Default

        System.Diagnostics.Process.Start("EXCEL.EXE", myPathFile)

    End Sub




End Class
