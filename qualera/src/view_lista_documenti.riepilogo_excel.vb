' Builds an Excel summary of the documents listed in the grid. It copies a template workbook to a
' working copy and drives Excel through late-bound COM. For each grid row it loads the document
' header and its lines through the table managers, then writes a title line, a caption row, one
' row per line that has an article, and a bold totals row. The single row cursor intRiga is shared
' by every block, so each step must advance it in order. After saving and quitting Excel, it opens
' the copy in a new Excel process.
Imports ixtelio
Imports System.IO
Imports Microsoft.Reporting.WinForms
Imports Newtonsoft.Json
Imports System.Linq

Partial Public Class view_lista_documenti
    Inherits System.Windows.Forms.Form

    Private Sub stampa_riepilo_excel()

        Me.Cursor = Cursors.WaitCursor

        Dim objExcel, objWorkBook, FWS
        Dim intRiga As Integer
        Dim nome_file As String
        Dim verifica As Boolean

        ' The existing copy is deleted first because File.Copy without the overwrite flag throws
        ' when the destination already exists; each run therefore starts from a fresh template and
        ' discards earlier output.
        verifica = (System.IO.File.Exists(Application.StartupPath & "\report\riepilogo_documenti_copia.xlsx"))
        If verifica = True Then
            File.Delete(Application.StartupPath & "\report\riepilogo_documenti_copia.xlsx")
            File.Copy(Application.StartupPath & "\report\riepilogo_documenti.xlsx", Application.StartupPath & "\report\riepilogo_documenti_copia.xlsx")
        Else
            File.Copy(Application.StartupPath & "\report\riepilogo_documenti.xlsx", Application.StartupPath & "\report\riepilogo_documenti_copia.xlsx")
        End If

        nome_file = Application.StartupPath & "\report\riepilogo_documenti_copia.xlsx"

        ' The objects are untyped, so every member call below is resolved at run time; Excel must
        ' be installed for CreateObject to succeed.
        objExcel = CreateObject("Excel.Application")
        objWorkBook = objExcel.Workbooks.Open(nome_file)
        FWS = objWorkBook.WorkSheets(1)
        Try

        ' Margins are in points, so the left margin is 16 points and the right margin is 5 points.
        With objWorkBook.WorkSheets(1).PageSetup
            .LeftMargin = 16
            .RightMargin = 5

        End With

        intRiga = 1

        Dim documento_corrente As tabella_testata_documenti
        Dim manager_testata_corrente As manager_tabella_testata_documenti


        For i = 0 To dtgrid.RowCount - 1

            documento_corrente = New tabella_testata_documenti
            manager_testata_corrente = New manager_tabella_testata_documenti(stringa_di_connesione)


            ' Grid column 0 supplies the header id and column 7 the year; both are set on the
            ' search object before dettagli_record fills in the rest of the header.
            documento_corrente.id_testata = dtgrid.Item(0, i).Value
            documento_corrente.anno = dtgrid.Item(7, i).Value

            documento_corrente = manager_testata_corrente.dettagli_record(documento_corrente)

            FWS.Range(FWS.Cells(intRiga, 1), FWS.Cells(intRiga, 9)).Merge()
            FWS.Range("A" & intRiga).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignLeft

            Dim numero_documento_finale As String


            ' For example, number 12 with letter "B" gives "12/B", while an empty letter gives
            ' just "12".
            If documento_corrente.lettera <> "" Then
                numero_documento_finale = CType(documento_corrente.numero_documento, String) & "/" & documento_corrente.lettera
            Else
                numero_documento_finale = CType(documento_corrente.numero_documento, String)
            End If

            ' ToString("C2") formats the total with the current culture's currency symbol and two
            ' decimals, so 1234.5 shows with ",50" or ".50" depending on that culture.
            FWS.cells(intRiga, 1) = documento_corrente.descrizione_tipodoc & " N° " & numero_documento_finale & " del " & CType(documento_corrente.data_documento, String) & "  " & documento_corrente.denominazione & " - Totale " & documento_corrente.totale_documento.ToString("C2")
            intRiga = intRiga + 1


            ' Setting ColumnWidth through a single cell changes the whole column. The same widths
            ' are reapplied for every document, so the last values win.
            FWS.cells(intRiga, 1) = "ARTICOLO"
            FWS.cells(intRiga, 1).Font.Bold = True
            FWS.Range("A" & intRiga).ColumnWidth = 34.11

            FWS.cells(intRiga, 2) = "UM"
            FWS.cells(intRiga, 2).Font.Bold = True
            FWS.Range("B" & intRiga).ColumnWidth = 4

            FWS.cells(intRiga, 3) = "PED."
            FWS.cells(intRiga, 3).Font.Bold = True
            FWS.Range("C" & intRiga).ColumnWidth = 4

            FWS.cells(intRiga, 4) = "COLLI"
            FWS.cells(intRiga, 4).Font.Bold = True
            FWS.Range("D" & intRiga).ColumnWidth = 6

            FWS.cells(intRiga, 5) = "LORDO"
            FWS.cells(intRiga, 5).Font.Bold = True
            FWS.Range("E" & intRiga).ColumnWidth = 7

            FWS.cells(intRiga, 6) = "NETTO"
            FWS.cells(intRiga, 6).Font.Bold = True
            FWS.Range("F" & intRiga).ColumnWidth = 7

            FWS.cells(intRiga, 7) = "PREZZO"
            FWS.cells(intRiga, 7).Font.Bold = True
            FWS.Range("G" & intRiga).ColumnWidth = 12

            FWS.cells(intRiga, 8) = "TOTALE"
            FWS.cells(intRiga, 8).Font.Bold = True
            FWS.Range("H" & intRiga).ColumnWidth = 12

            Dim manager_righe_documenti As manager_tabella_righe_documenti
            Dim elenco_righe_documenti As List(Of tabella_righe_documenti)

            elenco_righe_documenti = New List(Of tabella_righe_documenti)

            Dim campo_ricerca As tabella_righe_documenti
            campo_ricerca = New tabella_righe_documenti()

            manager_righe_documenti = New manager_tabella_righe_documenti(stringa_di_connesione)

            ' The lines are looked up by the header id plus the year, matching the key used for
            ' the header.
            campo_ricerca.fk_testata = documento_corrente.id_testata
            campo_ricerca.anno = documento_corrente.anno

            elenco_righe_documenti = manager_righe_documenti.elenco_record(campo_ricerca)

            ' The totals reset for each document, so every totals row covers only that document's
            ' lines.
            Dim totale_netto As Double = 0
            Dim totale_colli As Double = 0
            Dim totale_pedane As Double = 0
            Dim totale_lordo As Double = 0

            For k = 0 To elenco_righe_documenti.Count - 1

                ' A line with fk_articolo zero or less is skipped completely: no row is written
                ' for it and its quantities are not added to the totals.
                If elenco_righe_documenti(k).fk_articolo > 0 Then

                    Dim articolo_attuale As tabella_articoli
                    Dim manager_articoli_attuale As manager_tabella_articoli

                    articolo_attuale = New tabella_articoli
                    articolo_attuale.id_prodotto = elenco_righe_documenti(k).fk_articolo
                    manager_articoli_attuale = New manager_tabella_articoli(stringa_di_connesione)

                    articolo_attuale = manager_articoli_attuale.dettagli_record(articolo_attuale)

                    Dim descrizione_completa As String

                    ' For example, description "Mele" with cultivar "Fuji" gives "Mele - Fuji"; an
                    ' empty cultivar leaves just "Mele".
                    If articolo_attuale.descrizione_cultivar <> "" Then
                        descrizione_completa = articolo_attuale.descrizione & " - " & articolo_attuale.descrizione_cultivar
                    Else
                        descrizione_completa = articolo_attuale.descrizione
                    End If


                    ' The cursor is incremented before writing, so the first article row lands
                    ' directly under the caption row.
                    intRiga = intRiga + 1
                    FWS.cells(intRiga, 1) = descrizione_completa
                    FWS.cells(intRiga, 2) = elenco_righe_documenti(k).um

                    FWS.cells(intRiga, 3) = elenco_righe_documenti(k).pedane
                    FWS.Range("C" & intRiga).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
                    totale_pedane = totale_pedane + elenco_righe_documenti(k).pedane


                    FWS.cells(intRiga, 4) = elenco_righe_documenti(k).colli
                    FWS.Range("D" & intRiga).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
                    totale_colli = totale_colli + elenco_righe_documenti(k).colli

                    FWS.cells(intRiga, 5) = elenco_righe_documenti(k).peso_lordo
                    FWS.Range("E" & intRiga).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
                    totale_lordo = totale_lordo + elenco_righe_documenti(k).peso_lordo

                    FWS.cells(intRiga, 6) = elenco_righe_documenti(k).peso_netto
                    FWS.Range("F" & intRiga).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
                    totale_netto = totale_netto + elenco_righe_documenti(k).peso_netto

                    ' Price and amount are written but not summed, so the totals row has nothing
                    ' in columns G and H. The number format shows two decimals and puts negative
                    ' values in parentheses.
                    FWS.cells(intRiga, 7) = elenco_righe_documenti(k).prezzo_netto
                    FWS.Range("G" & intRiga).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight

                    FWS.Range("G" & intRiga).NumberFormat = "$#,##0.00_);($#,##0.00)"

                    FWS.cells(intRiga, 8) = elenco_righe_documenti(k).importo_netto
                    FWS.Range("H" & intRiga).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
                    FWS.Range("H" & intRiga).NumberFormat = "$#,##0.00_);($#,##0.00)"
                End If


            Next

            ' The totals row follows the last article row. If no line had an article, it follows
            ' the caption row and shows zeros in columns C to F.
            intRiga = intRiga + 1



            FWS.cells(intRiga, 3) = totale_pedane
            FWS.cells(intRiga, 3).Font.Bold = True
            FWS.Range("C" & intRiga).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight

            FWS.cells(intRiga, 4) = totale_colli
            FWS.cells(intRiga, 4).Font.Bold = True
            FWS.Range("D" & intRiga).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight

            FWS.cells(intRiga, 5) = totale_lordo
            FWS.cells(intRiga, 5).Font.Bold = True
            FWS.Range("E" & intRiga).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight

            FWS.cells(intRiga, 6) = totale_netto
            FWS.cells(intRiga, 6).Font.Bold = True
            FWS.Range("F" & intRiga).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight



            ' Adding 2 leaves one blank row before the next document's title line.
            intRiga = intRiga + 2


        Next
        Catch
            ' On any failure the workbook is closed without saving, Excel is quit and the cursor
            ' is restored. The bare Throw then rethrows the original exception to the caller.
            objWorkBook.close(False)
            objExcel.quit
            Me.Cursor = Cursors.Default
            Throw
        End Try

        ' Closing with True saves the filled sheet into the copy before Excel quits, so the file
        ' opened afterwards holds the summary.
        objWorkBook.close(True)
        objExcel.quit

        'bisogna liberare la memoria occupata da oggetti delle librerie
        objExcel = Nothing
        objWorkBook = Nothing
        FWS = Nothing

        ' The cursor is restored only after the workbook is saved and Excel has quit. The new
        ' Excel process receives the copy's path in quotes, so paths containing spaces still open.
        Me.Cursor = Cursors.Default


        '-----------------all'apertura del file visualizzo su EXCEL------------------

        Process.Start("EXCEL.EXE", """" & nome_file & """")

    End Sub


End Class
