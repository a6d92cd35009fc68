' Implements the toolbar and menu actions of a form that lists containers in one warehouse
' (idmagazzino): exporting the grid to an Excel workbook, carrying stock into a new year as paired
' unload/load movements, deleting a container, showing its movements, reloading the list for a
' date and time, and opening transfer or downgrade dialogs. Every handler reads dtgrid by fixed
' column index, as filled in Button2_Click: 0 id, 1 code, 2 article text, 3 cultivar, 4 annata, 5
' capacity, 8 stock, 9 unit, 12 article id. Changing the column order in either Rows.Add call
' breaks all readers. The transfer and downgrade handlers disable dtgrid, and only Button2_Click
' enables it again.
Imports ixtelio

Partial Public Class view_lista_recipienti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a copy of the workbook template, fills the recipienti_dorvarel sheet from dtgrid
    ''' through late-bound Excel automation, saves it, then opens it in Excel. This needs Excel
    ''' installed and Option Strict Off for the late-bound calls.
    ''' </summary>
    Private Sub ToolStripButton3_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton3.Click
        Me.Cursor = Cursors.WaitCursor
        ' File.Copy without an overwrite flag throws if the target exists, so an old copy is
        ' deleted first. An IOException here usually means the copy is still open in Excel, so the
        ' user is told to close it and the export stops.
        If IO.File.Exists("C:\dratezo_basedati\recipienti_copia.xlsx") Then

            Const filen As String = "C:\dratezo_basedati\recipienti_copia.xlsx"
            Try
                IO.File.Delete(filen)
            Catch ex As IO.IOException
                Me.Cursor = Cursors.Default
                MsgBox("Chiudere il file " & filen & " e riprovare", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub
            End Try
            IO.File.Copy("C:\dratezo_basedati\recipienti.xlsx", "C:\dratezo_basedati\recipienti_copia.xlsx")
        Else
            Const filen As String = "C:\dratezo_basedati\recipienti_copia.xlsx"

            IO.File.Copy("C:\dratezo_basedati\recipienti.xlsx", "C:\dratezo_basedati\recipienti_copia.xlsx")
        End If

        Dim nomefile As String = "C:\dratezo_basedati\recipienti_copia.xlsx"

        Dim excelappobj, excelbooobj, worksheetobj As Object

        ' Excel is started before the Try, so a failure here is not caught by the handler below.
        excelappobj = CreateObject("Excel.Application")

        Try
        excelbooobj = excelappobj.Workbooks.Open(nomefile)

        worksheetobj = excelbooobj.WorkSheets("recipienti_dorvarel")

        ' Data rows start at sheet row 4. Row 2 carries the header text with the reference date in
        ' column 2 and the export time in column 13.
        Dim riga As Integer = 4
        worksheetobj.cells(2, 2) = "MAGAZZINO: DORVAREL -   GIACENZA AL: " + txtdtop.Text
        worksheetobj.cells(2, 13) = Date.Now

        Dim ritot As Double
        Dim rictot As Double
        Dim r As Integer = 0
        ' For each grid row, the container record is reloaded by id (column 0), and through it the
        ' article. When fk_articolo is 0 or less the article lookup is skipped, and sheet columns
        ' 3 to 6 stay blank for that row.
        While r <= dtgrid.RowCount - 1

            worksheetobj.cells(riga, 2) = dtgrid(1, r).Value
            Dim recipiente As New tabella_recipienti
            recipiente.id_recipiente = dtgrid(0, r).Value
            Dim man As New manager_tabella_recipienti(stringa_di_connesione)
            recipiente = man.dettagli_record(recipiente)
            If recipiente.fk_articolo > 0 Then
                Dim art As New tabella_articoli
                art.id_prodotto = recipiente.fk_articolo
                Dim manart As New manager_tabella_articoli(stringa_di_connesione)
                art = manart.dettagli_record(art)
                worksheetobj.cells(riga, 3) = art.descrizione_categoria_sian
                worksheetobj.cells(riga, 4) = art.descrizione_origine_sian
                ' The cold-extracted and organic flags become an "X" mark. A false flag leaves the
                ' cell empty rather than writing a value.
                If art.estratto_a_freddo Then
                    worksheetobj.cells(riga, 5) = "X"
                End If
                If art.biologico Then
                    worksheetobj.cells(riga, 6) = "X"
                End If


            End If

            worksheetobj.cells(riga, 7) = dtgrid(3, r).Value
            worksheetobj.cells(riga, 8) = dtgrid(4, r).Value
            worksheetobj.cells(riga, 10) = dtgrid(5, r).Value
            ' ritot sums column 5 and rictot sums column 8 across all rows, for the totals line
            ' written after the loop.
            ritot += dtgrid(5, r).Value
            worksheetobj.cells(riga, 11) = dtgrid(7, r).Value
            worksheetobj.cells(riga, 12) = dtgrid(8, r).Value
            rictot += dtgrid(8, r).Value
            ' Sheet column 13 is the stock divided by 0.916. For example, a stock of 916 gives
            ' 1000.
            worksheetobj.cells(riga, 13) = dtgrid(8, r).Value / 0.916
            worksheetobj.cells(riga, 14) = dtgrid(10, r).Value
            riga += 1
            r += 1
        End While


        ' Totals go on the first row after the last data row. With an empty grid, riga is still 4,
        ' so the totals land on row 4.
        worksheetobj.cells(riga, 10) = ritot
        worksheetobj.cells(riga, 12) = rictot
        worksheetobj.cells(riga, 13) = rictot / 0.916




        Catch ex As Exception
            ' On any error, the workbook is closed without saving and the Excel instance is told
            ' to quit, so no half-filled copy is saved.
            If excelbooobj IsNot Nothing Then excelbooobj.close(False)
            excelappobj.quit()
            excelappobj = Nothing
            excelbooobj = Nothing
            worksheetobj = Nothing
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End Try
        ' Passing True saves the filled copy on close. The file is then relaunched in a visible
        ' Excel process for the user.
        excelbooobj.close(True)

        excelappobj.quit()
        excelappobj = Nothing
        excelbooobj = Nothing
        worksheetobj = Nothing
        Me.Cursor = Cursors.Default
        Process.Start("EXCEL.EXE", nomefile)
    End Sub

    ''' <summary>
    ''' Carries stock forward after confirmation. Each grid row with positive stock gets two
    ''' movements: an unload dated txtdtop in that date's year, and a load of the same quantity
    ''' dated 1 January of My.Settings.anno_esercizio_incorso. Both copy the SIAN-related attributes
    ''' from the row's article record.
    ''' </summary>
    Private Sub ToolStripButton4_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton4.Click
        Dim choose As Integer = Nothing
        choose = MsgBox("Sei sicuro di voler riportare le giacenze", MsgBoxStyle.YesNo, "Conferma")

        ' Any answer other than Yes leaves the data untouched.
        If choose = vbYes Then

            Dim manmov As New manager_tabella_movimenti_magazzino(stringa_di_connesione)


            Me.Cursor = Cursors.WaitCursor
            Dim y As Integer = 0


            While y <= dtgrid.Rows.Count - 1
                ' Rows whose stock (column 8) is zero or negative produce no movements.
                If dtgrid(8, y).Value > 0 Then
                    Dim nuovomov As New tabella_movimenti_magazzino

                    nuovomov.fk_nomeclatore = 0

                    ' The implicit conversion of txtdtop.Text throws if the text is not a valid
                    ' date, and nothing catches it here.
                    Dim datatop As Date = txtdtop.Text
                    With nuovomov
                        ' The stock check is switched off for these movements, as is done for the
                        ' load below.
                        .disattiva_controllo_giacenza_articoli = True
                        .anno = datatop.Year
                        .data_operazione = txtdtop.Text
                        ' The record id and the operation number come from per-year counters
                        ' queried for each movement. Each is read after the previous movement was
                        ' inserted, which is why the insert sits between the two With blocks.
                        .id_magazzino = manmov.contatore_record(datatop.Year)
                        .numero_operazioni_sian = 0
                        .numero_operazione = manmov.contatore_numero_operazione(datatop.Year)
                        .fk_magazzino = idmagazzino
                        .fk_recipiente = dtgrid(0, y).Value
                        .fk_articolo = dtgrid(12, y).Value
                        Dim articolo As New tabella_articoli
                        Dim m_articolo As New manager_tabella_articoli(stringa_di_connesione)
                        articolo.id_prodotto = .fk_articolo

                        articolo = m_articolo.dettagli_record(articolo)

                        .fk_categoria_sian = articolo.fk_categoria_sian
                        .fk_origine_sian = articolo.fk_origine_sian
                        .descrizione_origine_specifica_sian = articolo.descrizione_origine_specifica_sian
                        .prima_spremitura = articolo.prima_spremitura
                        .estratto_freddo = articolo.estratto_a_freddo
                        .biologico = articolo.biologico
                        .fk_cultivar = articolo.fk_cultivar
                        .conto_terzi = articolo.conto_terzi
                        .in_conversione = articolo.in_conversione
                        .fk_registro = articolo.fkregistro
                        .data_documento = Nothing
                        .annata = dtgrid(4, y).Value
                        .carico = 0
                        ' The unload quantity is the row's stock (column 8). Carico is 0, so the
                        ' movement only removes quantity.
                        .scarico = dtgrid(8, y).Value

                        .um = dtgrid(9, y).Value.ToString
                        .annotazioni = "SCARICO PER RIPORTO GIACENZA"

                        .prezzo_netto = 0
                        .prezzo_ivato = 0

                    End With

                    ' Inserted with Nothing as the first argument, the same as the load insert
                    ' below.
                    manmov.inserimento_record(Nothing, nuovomov)


                    'inserisci carico  

                    Dim nuovomov1 As New tabella_movimenti_magazzino

                    nuovomov1.fk_nomeclatore = 0

                    With nuovomov1
                        .disattiva_controllo_giacenza_articoli = True
                        .anno = My.Settings.anno_esercizio_incorso
                        .id_magazzino = manmov.contatore_record(My.Settings.anno_esercizio_incorso)
                        ' The date is built as the text "01/01/" plus the year and then converted,
                        ' so how it is read as day/month depends on the current culture.
                        .data_operazione = "01/01/" & My.Settings.anno_esercizio_incorso
                        .numero_operazioni_sian = 0
                        .numero_operazione = manmov.contatore_numero_operazione(My.Settings.anno_esercizio_incorso)
                        .fk_magazzino = idmagazzino
                        .fk_recipiente = dtgrid(0, y).Value
                        .fk_articolo = dtgrid(12, y).Value
                        Dim articolo As New tabella_articoli
                        Dim m_articolo As New manager_tabella_articoli(stringa_di_connesione)
                        articolo.id_prodotto = .fk_articolo

                        articolo = m_articolo.dettagli_record(articolo)

                        .fk_categoria_sian = articolo.fk_categoria_sian
                        .fk_origine_sian = articolo.fk_origine_sian
                        .descrizione_origine_specifica_sian = articolo.descrizione_origine_specifica_sian
                        .prima_spremitura = articolo.prima_spremitura
                        .estratto_freddo = articolo.estratto_a_freddo
                        .biologico = articolo.biologico
                        .fk_cultivar = articolo.fk_cultivar
                        .conto_terzi = articolo.conto_terzi
                        .in_conversione = articolo.in_conversione
                        .fk_registro = articolo.fkregistro
                        .data_documento = Nothing
                        .annata = dtgrid(4, y).Value
                        ' The load mirrors the unload: the same article, annata, unit and
                        ' quantity, but in the configured year. This way the stock closed in one
                        ' year reopens in the next.
                        .carico = dtgrid(8, y).Value
                        .scarico = 0
                        .um = dtgrid(9, y).Value.ToString
                        .annotazioni = "CARICO PER RIPORTO GIACENZA"

                        .prezzo_netto = 0
                        .prezzo_ivato = 0

                    End With

                    manmov.inserimento_record(Nothing, nuovomov1)

                End If
                y += 1

            End While

            Me.Cursor = Cursors.Default

        End If


    End Sub

    ''' <summary>
    ''' Deletes the container of the current row. The grid row is removed only when elimina_record
    ''' reports success, so a failed delete leaves the row visible.
    ''' </summary>
    Private Sub ToolStripButton5_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton5.Click
        Dim manrec As New manager_tabella_recipienti(stringa_di_connesione)
        Dim reci As New tabella_recipienti
        ' CurrentCell is read with no null check, so this expects a cell to be selected.
        reci.id_recipiente = dtgrid(0, dtgrid.CurrentCell.RowIndex).Value
        If manrec.elimina_record(reci) Then
            dtgrid.Rows.Remove(dtgrid.CurrentRow)
        End If

    End Sub

    Private Sub chkvismovimenti_Click(sender As System.Object, e As System.EventArgs) Handles chkvismovimenti.Click
        ' The checkbox state is saved to user settings as well as applied, so the movements grid
        ' keeps its visibility for the next session.
        My.Settings.visualizza_movimenti_rec = chkvismovimenti.Checked
        If chkvismovimenti.Checked = True Then
            dtgridmovimenti.Visible = True
        Else
            dtgridmovimenti.Visible = False
        End If
        ' Save writes the settings to storage, and Reload reads them back into My.Settings.
        My.Settings.Save()
        My.Settings.Reload()
    End Sub

    ''' <summary>
    ''' Only stores the checkbox state. Nothing on the form changes here.
    ''' </summary>
    Private Sub chkgiac_Click(sender As System.Object, e As System.EventArgs) Handles chkgiac.Click
        My.Settings.visualizza_giacenza_movimenti_rec = chkgiac.Checked
        My.Settings.Save()
        My.Settings.Reload()
    End Sub

    ''' <summary>
    ''' Loads the selected container's movements, and only when the movements grid is shown. The
    ''' container id and both sort options are put into infmagacerca before filtra_movimenti runs.
    ''' </summary>
    Private Sub ToolStripButton6_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton6.Click
        If chkvismovimenti.Checked = True Then
            infmagacerca.fk_recipiente = dtgrid(0, dtgrid.CurrentCell.RowIndex).Value
            infmagacerca.ordina_per_indice_annuale = chkordanno.Checked
            infmagacerca.ordina_per_indice_causale = chkordcaus.Checked
            filtra_movimenti()
            If dtgridmovimenti.Rows.Count > 0 Then
                ' Selects column 4 of the last movement row so that the newest entry is scrolled
                ' into view.
                dtgridmovimenti.CurrentCell = dtgridmovimenti.Rows(dtgridmovimenti.Rows.Count - 1).Cells(4)
            End If

            Dim y As Integer = 0
            ' Scans the movement rows for a red background and warns once at the first one. A
            ' single message covers any number of red rows.
            While y <= dtgridmovimenti.RowCount - 1
                If dtgridmovimenti.Rows(y).DefaultCellStyle.BackColor = Color.Red Then
                    MsgBox("Attenzione sono state rilevate delle anomalie", MsgBoxStyle.Exclamation, "DrateZo")
                    Exit Sub
                End If
                y += 1
            End While
        End If
    End Sub

    ''' <summary>
    ''' Reloads the grid as of today without reading the time, hide or suggestion options. Unlike
    ''' Button2_Click, it fills column 7 with the last operation date and never marks rows red.
    ''' </summary>
    Private Sub ToolStripButton7_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton7.Click

        ' DoEvents lets pending UI messages be handled before the grid is cleared.
        Application.DoEvents()
        dtgrid.Rows.Clear()

        Dim man As New manager_tabella_recipienti(stringa_di_connesione)
        Dim lista As New List(Of tabella_recipienti)
        Dim datai As New tabella_recipienti
        datai.fk_magazzino = idmagazzino
        txtdtop.Text = Date.Today
        datai.data_giacenza = Date.Today
        lista = man.elenco_record(datai)
        Dim totgiacenza As Double
        If IsNothing(lista) = False Then
            ' Rows are sorted by codice_recipiente using the string comparison. For example, code
            ' "10" sorts before "9".
            lista.Sort(Function(oggetto_a_comparare As tabella_recipienti, oggetto_su_cui_compara_l_oggetto_a_comparare As tabella_recipienti) oggetto_a_comparare.codice_recipiente.CompareTo(oggetto_su_cui_compara_l_oggetto_a_comparare.codice_recipiente))

            Dim y As Integer = 0
            While y <= lista.Count - 1

                dtgrid.Rows.Add(lista(y).id_recipiente, lista(y).codice_recipiente, lista(y).descrizione_articolo, lista(y).descrizione_cultivar, lista(y).annata, lista(y).capacita, lista(y).disponibilità, lista(y).data_ultima_operazione, lista(y).giacenza, lista(y).um, "", 0, lista(y).fk_articolo)

                totgiacenza += lista(y).giacenza
                y += 1
            End While
        Else
            totgiacenza = 0
        End If
        ' The list shown is kept in lststampa for use elsewhere in the form. It is Nothing when
        ' the manager returned no list.
        lststampa = lista
        man = Nothing
        lista = Nothing
        ' decusati sets the decimal places. For example, a total of 1234.5 with decusati 2 is
        ' shown with two decimals, as 1,234.50 under an English culture.
        lbltot.Text = "Totale giacenza " + totgiacenza.ToString("N" & decusati)

        ' Old movements belonged to the earlier selection, so they are cleared.
        dtgridmovimenti.Rows.Clear()


    End Sub

    Private Sub txtdal_ValueChanged(sender As System.Object, e As System.EventArgs) Handles txtdal.ValueChanged

    End Sub

    Private Sub chkgiac_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkgiac.CheckedChanged

    End Sub

    Private Sub dtgridmovimenti_CellDoubleClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgridmovimenti.CellDoubleClick

    End Sub

    ''' <summary>
    ''' Sets txtdal to txtdtop minus the number of days in TextBox2. For example, 30 gives the date
    ''' 30 days before txtdtop. Nothing happens when txtdtop is not a date, and any exception is
    ''' swallowed.
    ''' </summary>
    Private Sub giornial()
        Try

            If IsDate(txtdtop.Text) Then
                If IsNumeric(TextBox2.Text) Then
                    Dim data As Date = CDate(txtdtop.Text).AddDays(-CDbl(TextBox2.Text))
                    txtdal.Text = data
                Else
                    ' Setting TextBox2 to 0 raises TextChanged, which runs this method again: it
                    ' briefly sets txtdal to txtdtop, and then the next line overwrites it with
                    ' today.
                    TextBox2.Text = 0
                    txtdal.Text = Date.Today
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TextBox2_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox2.TextChanged
        giornial()
    End Sub

    Private Sub txtdtop_ValueChanged(sender As System.Object, e As System.EventArgs) Handles txtdtop.ValueChanged

        giornial()
    End Sub

    ''' <summary>
    ''' Loads container stock at the date and time in txtdtop and txtora, sorted by code. Rows are
    ''' marked red when the manager reports an error type for them. This also enables the grid again
    ''' after a transfer or downgrade disabled it.
    ''' </summary>
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Try
            dtgrid.Enabled = True
            dtgrid.Rows.Clear()
            Me.Cursor = Cursors.WaitCursor
            Dim man As New manager_tabella_recipienti(stringa_di_connesione)
            Dim lista As New List(Of tabella_recipienti)
            Dim datai As New tabella_recipienti
            datai.fk_magazzino = idmagazzino
            ' An invalid time is reset to 00:00, which the next step treats as the whole day.
            If IsDate(txtora.Text) = False Then
                txtora.Text = "00:00"
            End If
            If txtora.Text = "00:00" Then
                ' 00:00 means end of day, so the stock includes every movement of that date. Any
                ' other time, for example 14:30, is appended as given.
                datai.data_giacenza = txtdtop.Text + " 23:59:59"
            Else
                datai.data_giacenza = txtdtop.Text + " " + txtora.Text
            End If
            ' These checkboxes pass hiding and suggestion options straight into the query object
            ' used by elenco_record.
            datai.nascondi_recipiente = chkdismessi.Checked

            datai.suggerisci_ultimo_lotto = CheckBox1.Checked
            lista = man.elenco_record(datai)
            Dim totgiacenza As Double
            If IsNothing(lista) = False Then
                lista.Sort(Function(oggetto_a_comparare As tabella_recipienti, oggetto_su_cui_compara_l_oggetto_a_comparare As tabella_recipienti) oggetto_a_comparare.codice_recipiente.CompareTo(oggetto_su_cui_compara_l_oggetto_a_comparare.codice_recipiente))

                Dim y As Integer = 0
                While y <= lista.Count - 1

                    dtgrid.Rows.Add(lista(y).id_recipiente, lista(y).codice_recipiente, lista(y).descrizione_articolo, lista(y).descrizione_cultivar, lista(y).annata, lista(y).capacita, lista(y).disponibilità, "", lista(y).giacenza, lista(y).um, "", 0, lista(y).fk_articolo, "", lista(y).codice_recipiente)
                    If lista(y).tipo_errore <> "" Then
                        ' Grid row y matches list item y because the grid was cleared before the
                        ' loop and rows are added in list order.
                        dtgrid.Rows(y).DefaultCellStyle.BackColor = Color.Red
                    End If
                    totgiacenza += lista(y).giacenza
                    y += 1
                End While
            Else
                totgiacenza = 0
            End If
            lststampa = lista
            man = Nothing
            lista = Nothing
            lbltot.Text = "Totale giacenza " + totgiacenza.ToString("N" & decusati)

            dtgridmovimenti.Rows.Clear()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "DrateZo")
        End Try
    End Sub

    ''' <summary>
    ''' Opens the transfer dialog for the current row, but only if the row has an article (column 12
    ''' greater than 0). The grid stays disabled afterwards until Button2_Click reloads it, so stale
    ''' stock cannot be acted on.
    ''' </summary>
    Private Sub TravasaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles TravasaToolStripMenuItem.Click

        If dtgrid(12, dtgrid.CurrentCell.RowIndex).Value > 0 Then
            dtgrid.Enabled = False
            ' The arguments are read by column index: code, id, warehouse, TextBox1, article,
            ' cultivar, annata, stock, article id and column 13.
            Dim spos As New view_sposta(dtgrid(1, dtgrid.CurrentCell.RowIndex).Value, dtgrid(0, dtgrid.CurrentCell.RowIndex).Value, idmagazzino, TextBox1.Text, dtgrid(2, dtgrid.CurrentCell.RowIndex).Value, dtgrid(3, dtgrid.CurrentCell.RowIndex).Value, dtgrid(4, dtgrid.CurrentCell.RowIndex).Value, dtgrid(8, dtgrid.CurrentCell.RowIndex).Value, dtgrid(12, dtgrid.CurrentCell.RowIndex).Value, dtgrid(13, dtgrid.CurrentCell.RowIndex).Value)
            ' The dialog starts from this form's reference date and time.
            spos.txtdtopz.Text = txtdtop.Text
            spos.txtora.Text = txtora.Text
            spos.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' Same as the transfer handler, but opens the downgrade dialog with the same arguments and
    ''' date/time fields. It also leaves the grid disabled until the next reload.
    ''' </summary>
    Private Sub DeclassaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DeclassaToolStripMenuItem.Click

        If dtgrid(12, dtgrid.CurrentCell.RowIndex).Value > 0 Then
            dtgrid.Enabled = False
            Dim spos As New view_declassa(dtgrid(1, dtgrid.CurrentCell.RowIndex).Value, dtgrid(0, dtgrid.CurrentCell.RowIndex).Value, idmagazzino, TextBox1.Text, dtgrid(2, dtgrid.CurrentCell.RowIndex).Value, dtgrid(3, dtgrid.CurrentCell.RowIndex).Value, dtgrid(4, dtgrid.CurrentCell.RowIndex).Value, dtgrid(8, dtgrid.CurrentCell.RowIndex).Value, dtgrid(12, dtgrid.CurrentCell.RowIndex).Value, dtgrid(13, dtgrid.CurrentCell.RowIndex).Value)
            spos.txtdtopz.Text = txtdtop.Text
            spos.txtora.Text = txtora.Text
            spos.ShowDialog()
        End If
    End Sub

End Class
