' Builds an Excel summary of the rows in dtgrid by grouping them by article id and subject id. It
' copies a template workbook, then fills two in-memory DataTables: one header row per distinct
' pair, and detail rows linked to it by a running counter. It writes each group to the first
' worksheet as a title row, a heading row, its detail rows and a bold subtotal row, then adds a
' grand total row. Excel is driven by late binding through CreateObject. The workbook is saved,
' Excel is quit, and the file is reopened in a separate Excel process.
Imports Microsoft.Office.Interop
Imports ixtelio

Partial Public Class view_lista_intrastat
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        'crea dataTable
        Dim xl = Nothing
        Dim wbk = Nothing
        Try
            ' The visibility of the grid decides whether a summary can be printed. Exiting here
            ' happens before any file is touched or Excel is started.
            If Me.dtgrid.Visible = False Then
                MsgBox("Attenzione non è possibile stampare il riepilogo", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "DrateZo")
                Exit Sub
            End If


            ' The copy is rebuilt from the template on every run, so each summary starts from an
            ' unedited sheet. File.Copy without overwrite throws if the target exists, which is
            ' why it is deleted first. A missing template lands in the Catch while xl is still
            ' Nothing.
            If System.IO.File.Exists(Application.StartupPath & "\report\riepilogo_documenti_copia.xlsx") = True Then
                System.IO.File.Delete(Application.StartupPath & "\report\riepilogo_documenti_copia.xlsx")
                System.IO.File.Copy(Application.StartupPath & "\report\riepilogo_documenti.xlsx", Application.StartupPath & "\report\riepilogo_documenti_copia.xlsx")
            Else
                System.IO.File.Copy(Application.StartupPath & "\report\riepilogo_documenti.xlsx", Application.StartupPath & "\report\riepilogo_documenti_copia.xlsx")
            End If

            'popolo datatable
            Dim dt As New DataTable
            'colonne
            Dim col_id As New DataColumn
            ' Rows are later filled by position, so the column order matters: 0 id (group
            ' counter), 1 idart, 2 idsog, 3 articolo, 4 soggetto.
            col_id.ColumnName = "id"
            col_id.DataType = GetType(Integer)
            dt.Columns.Add(col_id)

            Dim col_idart As New DataColumn
            col_idart.ColumnName = "idart"
            col_idart.DataType = GetType(Integer)
            dt.Columns.Add(col_idart)

            Dim col_idsog As New DataColumn
            col_idsog.ColumnName = "idsog"
            col_idsog.DataType = GetType(Integer)
            dt.Columns.Add(col_idsog)

            Dim col_articolo As New DataColumn
            col_articolo.ColumnName = "articolo"
            col_articolo.DataType = GetType(String)
            dt.Columns.Add(col_articolo)

            Dim col_soggetto As New DataColumn
            col_soggetto.ColumnName = "soggetto"
            col_soggetto.DataType = GetType(String)
            dt.Columns.Add(col_soggetto)

            Dim dt_det As New DataTable
            ' fkpadre holds the same counter as dt column 0, and it is the only link between a
            ' detail row and its group.
            Dim col_fkpadre As New DataColumn
            col_fkpadre.ColumnName = "fkpadre"
            col_fkpadre.DataType = GetType(Integer)
            dt_det.Columns.Add(col_fkpadre)

            Dim col_um As New DataColumn
            col_um.ColumnName = "um"
            col_um.DataType = GetType(String)
            dt_det.Columns.Add(col_um)

            Dim col_colli As New DataColumn
            col_colli.ColumnName = "colli"
            col_colli.DataType = GetType(Double)
            dt_det.Columns.Add(col_colli)

            Dim col_lordo As New DataColumn
            col_lordo.ColumnName = "lordo"
            col_lordo.DataType = GetType(Double)
            dt_det.Columns.Add(col_lordo)

            Dim col_netto As New DataColumn
            col_netto.ColumnName = "netto"
            col_netto.DataType = GetType(Double)
            dt_det.Columns.Add(col_netto)

            Dim col_prezzo As New DataColumn
            col_prezzo.ColumnName = "prezzo"
            col_prezzo.DataType = GetType(Double)
            dt_det.Columns.Add(col_prezzo)

            ' totale (position 6) is never assigned, so it stays DBNull; the sheet's TOTALE column
            ' is taken from netto1 instead.
            Dim col_totale As New DataColumn
            col_totale.ColumnName = "totale"
            col_totale.DataType = GetType(Double)
            dt_det.Columns.Add(col_totale)

            Dim col_iva As New DataColumn
            col_iva.ColumnName = "iva"
            col_iva.DataType = GetType(String)
            dt_det.Columns.Add(col_iva)

            ' netto1 and data are stored as strings and are converted back to Double and Date only
            ' when written to the sheet. If a value cannot be converted, the whole export ends in
            ' the Catch.
            Dim col_netto1 As New DataColumn
            col_netto1.ColumnName = "netto1"
            col_netto1.DataType = GetType(String)
            dt_det.Columns.Add(col_netto1)

            Dim col_data As New DataColumn
            col_data.ColumnName = "data"
            col_data.DataType = GetType(String)
            dt_det.Columns.Add(col_data)

            ' cont numbers the groups from 1 in order of first appearance in the grid.
            Dim cont As Integer = 0
            For i As Integer = 0 To dtgrid.RowCount - 1
                Dim verifica As Boolean
                Dim id_articolo As Integer = dtgrid.Item(11, i).Value
                Dim id_soggetto As Integer = dtgrid.Item(12, i).Value
                Dim nom_art As String = dtgrid.Item(4, i).Value
                Dim nom_sog As String = dtgrid.Item(3, i).Value
                ' verifica ends True only when a match exits the loop early. On the first grid row
                ' dt is still empty, the loop body never runs, and verifica keeps its default
                ' False, so that row always opens a group.
                For ii As Integer = 0 To dt.Rows.Count - 1
                    If dt.Rows(ii).Item(1) = id_articolo And dt.Rows(ii).Item(2) = id_soggetto Then
                        verifica = True
                        Exit For
                    End If
                    verifica = False
                Next
                ' Example: grid rows (art 5, sog 2), (art 7, sog 2), (art 5, sog 2) create groups
                ' 1 and 2. Group 1 gets detail rows from grid rows 0 and 2, and group 2 gets grid
                ' row 1. The third grid row adds nothing because its pair already exists.
                If verifica = False Then
                    cont = cont + 1
                    Dim riga As DataRow = dt.NewRow
                    riga.Item(0) = cont
                    riga.Item(1) = id_articolo
                    riga.Item(2) = id_soggetto
                    riga.Item(3) = nom_art
                    riga.Item(4) = nom_sog
                    dt.Rows.Add(riga)

                    ' This rescans the whole grid, so detail rows keep grid order within their
                    ' group. The mapping is: grid column 13 to um, 6 to colli, 7 to lordo, 8 to
                    ' netto, 9 to prezzo, 10 to iva, 0 (date) to data and 14 (net amount) to netto1.
                    For ii As Integer = 0 To dtgrid.RowCount - 1
                        ' The inner rescan runs once per new group, so the work grows with groups
                        ' times grid rows. Every group gets at least one detail row, namely the
                        ' row that created it.
                        If dtgrid.Item(11, ii).Value = id_articolo And dtgrid.Item(12, ii).Value = id_soggetto Then
                            Dim riga_det As DataRow = dt_det.NewRow
                            riga_det.Item(0) = cont
                            riga_det.Item(1) = dtgrid.Item(13, ii).Value
                            riga_det.Item(2) = dtgrid.Item(6, ii).Value
                            riga_det.Item(3) = dtgrid.Item(7, ii).Value
                            riga_det.Item(4) = dtgrid.Item(8, ii).Value
                            riga_det.Item(5) = dtgrid.Item(9, ii).Value
                            ' Position 6 (totale) is skipped here, matching its use only as an
                            ' unused column.
                            riga_det.Item(7) = dtgrid.Item(10, ii).Value
                            riga_det.Item(8) = dtgrid.Item(14, ii).Value
                            riga_det.Item(9) = dtgrid.Item(0, ii).Value
                            dt_det.Rows.Add(riga_det)
                        End If
                    Next

                End If
            Next

            'stilizzo excel
            Dim sPath As String : sPath = Application.StartupPath & "\report\riepilogo_documenti_copia.xlsx"
            Dim shts As Object
            Dim shtsp As Object
            ' Excel runs as a separate hidden COM instance. The Excel.XlHAlign constants come from
            ' the interop import, but all calls on xl, wbk and shts are resolved at run time.
            xl = CreateObject("Excel.Application")
            wbk = xl.Workbooks.Open(sPath)
            shts = wbk.WorkSheets(1)
            ' Margins are set only on the first worksheet, the same one that is filled below.
            shtsp = wbk.WorkSheets(1).PageSetup
            shtsp.LeftMargin = 16
            shtsp.RightMargin = 5
            shtsp = Nothing

            ' cont_row is the 1-based sheet row cursor. A group with two details uses row 1 for
            ' the title, row 2 for headings, rows 3 and 4 for details and row 5 for the subtotal,
            ' so the next group starts at row 6.
            Dim cont_row As Integer = 1
            Dim total_totale As Double = 0
            Dim total_netto As Double = 0
            Dim total_lordo As Double = 0
            Dim totale_colli As Double = 0
            For i As Integer = 0 To dt.Rows.Count - 1
                ' id_sogg takes dt column 0, the group counter, and is compared with fkpadre
                ' below, not with the subject id.
                Dim id_sogg As Integer = dt.Rows(i).Item(0)
                ' The title row is merged across columns A to I, and it is made taller so the long
                ' description fits.
                shts.Range(shts.Cells(cont_row, 1), shts.Cells(cont_row, 9)).Merge()
                shts.Range("A" & cont_row).HorizontalAlignment = Excel.XlHAlign.xlHAlignGeneral
                shts.Range("A" & cont_row).RowHeight = 30
                Dim art As New tabella_articoli
                ' One record lookup per group gives the nomeclatura and descrizione for the title.
                ' The subject name comes from dt column 4.
                Dim magazzino_art As New manager_tabella_articoli(stringa_di_connesione)
                art.id_prodotto = dt.Rows(i).Item(1)
                art = magazzino_art.dettagli_record(art)
                shts.cells(cont_row, 1) = "NOM: " & art.nomeclatura & " " & art.descrizione & " - " & dt.Rows(i).Item(4)
                cont_row = cont_row + 1
                shts.cells(cont_row, 1) = "UM"
                shts.cells(cont_row, 1).Font.Bold = True
                ' ColumnWidth applies to the whole column, so the same widths are simply set again
                ' for every group.
                shts.Range("A" & cont_row).ColumnWidth = 6

                shts.cells(cont_row, 2) = "COLLI"
                shts.cells(cont_row, 2).Font.Bold = True
                shts.Range("B" & cont_row).ColumnWidth = 10

                shts.cells(cont_row, 3) = "LORDO"
                shts.cells(cont_row, 3).Font.Bold = True
                shts.Range("C" & cont_row).ColumnWidth = 11

                shts.cells(cont_row, 4) = "NETTO"
                shts.cells(cont_row, 4).Font.Bold = True
                shts.Range("D" & cont_row).ColumnWidth = 11

                shts.cells(cont_row, 5) = "PREZZO"
                shts.cells(cont_row, 5).Font.Bold = True
                shts.Range("E" & cont_row).ColumnWidth = 11

                shts.cells(cont_row, 6) = "TOTALE"
                shts.cells(cont_row, 6).Font.Bold = True
                shts.Range("F" & cont_row).ColumnWidth = 16


                shts.cells(cont_row, 7) = "IVA"
                shts.cells(cont_row, 7).Font.Bold = True
                shts.Range("G" & cont_row).ColumnWidth = 7

                shts.cells(cont_row, 8) = "DATA"
                shts.cells(cont_row, 8).Font.Bold = True
                shts.Range("H" & cont_row).ColumnWidth = 15

                cont_row = cont_row + 1
                Dim totale_articolo As Double = 0
                Dim netto_articolo As Double = 0
                Dim lordo_articolo As Double = 0
                Dim colli_articolo As Double = 0
                ' Each group scans all detail rows, so details keep the order in which they were
                ' added.
                For ii As Integer = 0 To dt_det.Rows.Count - 1
                    If dt_det.Rows(ii).Item(0) = id_sogg Then
                        shts.cells(cont_row, 1) = dt_det.Rows(ii).Item("um")
                        shts.Range("A" & cont_row).HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft

                        shts.cells(cont_row, 2) = dt_det.Rows(ii).Item("colli")
                        shts.Range("B" & cont_row).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                        ' colli, lordo and netto are summed per group. prezzo is not, so column E
                        ' stays empty on the subtotal rows.
                        colli_articolo = colli_articolo + dt_det.Rows(ii).Item("colli")

                        shts.cells(cont_row, 3) = dt_det.Rows(ii).Item("lordo")
                        shts.Range("C" & cont_row).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                        lordo_articolo = lordo_articolo + dt_det.Rows(ii).Item("lordo")

                        shts.cells(cont_row, 4) = dt_det.Rows(ii).Item("netto")
                        shts.Range("D" & cont_row).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                        netto_articolo = netto_articolo + dt_det.Rows(ii).Item("netto")

                        shts.cells(cont_row, 5) = dt_det.Rows(ii).Item("prezzo")
                        shts.Range("E" & cont_row).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                        shts.Range("E" & cont_row).NumberFormat = "$#,##0.00_);($#,##0.00)"

                        ' The amount shown and summed as TOTALE is the netto1 string converted to
                        ' Double.
                        Dim totale As Double = dt_det.Rows(ii).Item("netto1")
                        totale_articolo = totale_articolo + totale

                        shts.cells(cont_row, 6) = totale
                        shts.Range("F" & cont_row).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                        shts.Range("F" & cont_row).NumberFormat = "$#,##0.00_);($#,##0.00)"


                        shts.cells(cont_row, 7) = dt_det.Rows(ii).Item("iva")
                        shts.Range("G" & cont_row).HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft

                        Dim data As Date = dt_det.Rows(ii).Item("data")
                        ' The date string is parsed into a Date and written back as MM/dd/yyyy
                        ' text, so the cell holds text rather than an Excel date.
                        shts.cells(cont_row, 8) = data.ToString("MM/dd/yyyy")
                        shts.Range("H" & cont_row).HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft


                        cont_row = cont_row + 1
                    End If
                Next
                ' The subtotal goes on the row right after the last detail and also feeds the
                ' grand totals.
                totale_colli = totale_colli + colli_articolo
                shts.cells(cont_row, 2) = colli_articolo
                shts.cells(cont_row, 2).Font.Bold = True
                shts.Range("B" & cont_row).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight

                total_lordo = total_lordo + lordo_articolo
                shts.cells(cont_row, 3) = lordo_articolo
                shts.cells(cont_row, 3).Font.Bold = True
                shts.Range("C" & cont_row).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight

                total_netto = total_netto + netto_articolo
                shts.cells(cont_row, 4) = netto_articolo
                shts.cells(cont_row, 4).Font.Bold = True
                shts.Range("D" & cont_row).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight

                total_totale = total_totale + totale_articolo
                shts.cells(cont_row, 6) = totale_articolo
                shts.cells(cont_row, 6).Font.Bold = True
                shts.Range("F" & cont_row).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                shts.Range("F" & cont_row).NumberFormat = "$#,##0.00_);($#,##0.00)"


                ' Moves the cursor past the subtotal row so the next title starts on a fresh row.
                cont_row = cont_row + 1
            Next

            ' The extra step leaves one blank row between the last subtotal and the grand total
            ' row.
            cont_row = cont_row + 1
            shts.cells(cont_row, 2) = totale_colli
            shts.cells(cont_row, 2).Font.Bold = True
            shts.Range("B" & cont_row).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight

            shts.cells(cont_row, 3) = total_lordo
            shts.cells(cont_row, 3).Font.Bold = True
            shts.Range("C" & cont_row).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight

            shts.cells(cont_row, 4) = total_netto
            shts.cells(cont_row, 4).Font.Bold = True
            shts.Range("D" & cont_row).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight

            shts.cells(cont_row, 6) = total_totale
            shts.cells(cont_row, 6).Font.Bold = True
            shts.Range("F" & cont_row).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
            shts.Range("F" & cont_row).NumberFormat = "$#,##0.00_);($#,##0.00)"

            ' Saving with close(True) and quitting must happen before Process.Start. Otherwise the
            ' new Excel process would open the file while this instance still holds it.
            wbk.close(True)
            xl.quit()

            xl = Nothing
            wbk = Nothing
            shts = Nothing
            Cursor = Cursors.Default
            ' The path is wrapped in quotes so that spaces in StartupPath reach Excel as a single
            ' argument.
            Process.Start("EXCEL.EXE", """" & sPath & """")


        Catch ex As Exception
            ' Each cleanup step has its own Try, so a failing close still lets quit run.
            ' close(False) discards the partial edits, but the copied file remains on disk.
            Try
                If wbk IsNot Nothing Then wbk.close(False)
            Catch
            End Try
            Try
                If xl IsNot Nothing Then xl.quit()
            Catch
            End Try
            wbk = Nothing
            xl = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore")
        End Try
    End Sub
End Class
