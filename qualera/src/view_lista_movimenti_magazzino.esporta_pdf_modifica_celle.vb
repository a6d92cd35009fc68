' Lets the user edit a warehouse-movements grid (dtgrid) and export it to a PDF with iTextSharp.
' Menu handlers show or hide grid columns, keep two check boxes mutually exclusive, and open modal
' dialogs for document types and for the composition of a packaged lot. The PDF export reads the
' same grid by fixed column index, and a set of My.Settings flags decides which columns appear.
' The cell-end-edit handler writes each edited cell back through
' manager_tabella_movimenti_magazzino, keyed by the row's id (column 0) and year (column 23).
Imports System.IO
Imports ixtelio
Imports System.Drawing.Printing
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports iTextSharp.text.html.simpleparser


Partial Public Class view_lista_movimenti_magazzino
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Column 23 holds the year that other handlers use as part of a record's key, so toggling it
    ''' changes only what is shown, not the data read from it.
    ''' </summary>
    Private Sub AnnoDiEsercizioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AnnoDiEsercizioToolStripMenuItem.Click
        If dtgrid.Columns.Item(23).Visible = True Then
            dtgrid.Columns.Item(23).Visible = False
        Else
            dtgrid.Columns.Item(23).Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Column 0 is the movement id that the edit handler sends to the manager; hiding it does not
    ''' stop those updates.
    ''' </summary>
    Private Sub IndiciToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IndiciToolStripMenuItem.Click
        If dtgrid.Columns.Item(0).Visible = True Then
            dtgrid.Columns.Item(0).Visible = False
        Else
            dtgrid.Columns.Item(0).Visible = True
        End If
    End Sub

    Private Sub chkcumulativa_CheckedChanged(sender As Object, e As EventArgs) Handles chkcumulativa.CheckedChanged

    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged

    End Sub

    ''' <summary>
    ''' Setting Checked in code does not raise Click, so the two Click handlers can clear each other
    ''' without looping; both boxes may end up unchecked, but never both checked through a click.
    ''' </summary>
    Private Sub CheckBox1_Click(sender As Object, e As EventArgs) Handles CheckBox1.Click
        chkcumulativa.Checked = False
    End Sub

    Private Sub chkcumulativa_Click(sender As Object, e As EventArgs) Handles chkcumulativa.Click
        CheckBox1.Checked = False
    End Sub

    Private Sub tlstipidocumenti_Click(sender As Object, e As EventArgs) Handles tlstipidocumenti.Click
        ' Any exception while opening the document-type dialog is ignored and nothing is shown.
        Try
            Dim view As New view_lista_tipo_doc
            view.ShowDialog()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub AutofattureRicevuteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AutofattureRicevuteToolStripMenuItem.Click

    End Sub

    Private Sub CaricaComposizioneDelLottoConfezionatoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CaricaComposizioneDelLottoConfezionatoToolStripMenuItem.Click
        ' Without a current cell there is no row to read, so the handler returns before indexing.
        If dtgrid.CurrentCell Is Nothing Then Exit Sub
        ' Only rows with a positive value in column 27 are looked up; column 27, not column 0,
        ' supplies the id here, paired with the year in column 23.
        If dtgrid.Item(27, dtgrid.CurrentCell.RowIndex).Value > 0 Then

            'MOVIMENTO
            Dim movi As New tabella_movimenti_magazzino
            movi.id_magazzino = dtgrid.Item(27, dtgrid.CurrentCell.RowIndex).Value
            movi.anno = dtgrid.Item(23, dtgrid.CurrentCell.RowIndex).Value
            Dim manager As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
            ' dettagli_record returns the filled record or Nothing, and the result replaces the
            ' key-only object.
            movi = manager.dettagli_record(movi)
            manager = Nothing
            If IsNothing(movi) = False Then
                ' The composition dialog is opened only when scarico is positive; it receives
                ' composizione_prima and scarico, and its caption adds the cultivar only when that
                ' field is non-empty.
                If movi.scarico > 0 Then
                    Dim compo As New view_lista_composizioni(movi.composizione_prima, movi.scarico)
                    compo.TextBox1.Text = "Rec.: " & movi.descrizione_recipiente & " Olio: " & movi.descrizione_articolo
                    If movi.descrizione_cultivar <> "" Then
                        compo.TextBox1.Text = compo.TextBox1.Text & " Cultivar: " & movi.descrizione_cultivar
                    End If
                    compo.TextBox1.Text = compo.TextBox1.Text & " Annata: " & movi.annata
                    compo.ShowDialog()
                    ' The dialog is disposed after ShowDialog returns, because a form shown
                    ' modally is not disposed when it closes.
                    compo.Dispose()
                End If
                movi = Nothing
            End If
        End If
    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click

    End Sub

    Private Sub PdfToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PdfToolStripMenuItem.Click
        ' Declared outside the Try so the Finally block can release the stream on every path.
        Dim file As System.IO.FileStream = Nothing
        Try

            Dim pdfTable As PdfPTable
            Dim doc As Document
            Dim evt As Class1
            Dim tableWidths() As Single
            Dim subtitleColor As iTextSharp.text.BaseColor
            Dim NormalFont As iTextSharp.text.Font
            Dim writer As PdfWriter
            Dim pdfTable2 As PdfPTable
            Dim pdfCell2 As PdfPCell
            Dim columnWidths() As Single

            ' Running sums of the quantity (column 15) and column 16 across the exported rows.
            Dim f1 As Double = 0
            Dim f2 As Double = 0

            Dim colonne As ArrayList


            ' Landscape A4 with 5-point side margins and 10-point top and bottom margins.
            doc = New Document(PageSize.A4.Rotate, 5, 5, 10, 10)

            ' The PDF always goes to the same file in the startup folder and is overwritten on
            ' each export; FileShare.None means an open handle from elsewhere makes this line
            ' fail, which the Catch reports.
            file = New System.IO.FileStream(System.Windows.Forms.Application.StartupPath & "/lista_movimenti.pdf", System.IO.FileMode.Create, System.IO.FileAccess.Write, System.IO.FileShare.None)

            ' The writer must be bound to the document before doc.Open, and the page event must be
            ' set before Open so that the first page also raises it.
            writer = PdfWriter.GetInstance(doc, file)
            evt = New Class1
            ' The header text joins the selected warehouse and the from/to date boxes, split by a
            ' newline; two check-box states are copied as well.
            evt.descrizione = "Magazzino: " & Me.cmblistamagazzini.Text & vbNewLine & "Movimenti dal " & Me.txtdal.Text & " al " & Me.txtal.Text

            evt.pagato = chkpag.Checked
            evt.fatturato = chkattft.Checked

            writer.PageEvent = evt


            ' Each entry is a relative column width. Every ns_* flag that is True drops one
            ' column, and this list must follow the same flags in the same order as the per-row
            ' cell block below, or cells would shift into the wrong columns.
            colonne = New ArrayList
            If My.Settings.ns_clnopg = False Then
                colonne.Add(25)
            End If
            If My.Settings.ns_clnop = False Then
                colonne.Add(25)
            End If
            colonne.Add(28) 'mov
            If My.Settings.nsclcausale = False Then
                colonne.Add(95) 'caus
            End If
            If My.Settings.ns_cltpdoc = False Then
                colonne.Add(50) 'tipo doc
            End If
            If My.Settings.ns_clmagdst = False Then
                colonne.Add(50) 'mag dest
            End If
            colonne.Add(25) 'num doc
            colonne.Add(28)
            colonne.Add(80)
            If My.Settings.ns_clcomm = False Then
                colonne.Add(60) 'commessa
            End If
            colonne.Add(70) 'articolo
            If My.Settings.ns_cltp = False Then
                colonne.Add(40)
            End If
            If My.Settings.ns_clannt = False Then
                colonne.Add(30)
            End If
            colonne.Add(40)
            colonne.Add(40)
            If My.Settings.ns_clpz = False Then
                colonne.Add(30) 'pezzi
            End If
            If My.Settings.ns_clrec = False Then
                colonne.Add(30)
            End If
            If My.Settings.ns_cllt = False Then
                colonne.Add(60) 'num rifer
            End If
            If My.Settings.ns_clgcp = False Then
                colonne.Add(40) 'gradi cl
            End If
            If My.Settings.ns_clgcd = False Then
                colonne.Add(40) 'GRADI CD
            End If
            If My.Settings.ns_clum = False Then
                colonne.Add(20)
            End If
            If My.Settings.ns_clnt = False Then
                colonne.Add(80)
            End If
            If My.Settings.nsclpos = False Then
                colonne.Add(30)
            End If
            If My.Settings.nsclcolli = False Then
                colonne.Add(20)
            End If
            If My.Settings.nscltarga = False Then
                colonne.Add(40)
            End If
            If My.Settings.nscltotale = False Then
                colonne.Add(30)
            End If
            If My.Settings.nscltotsaldo = False Then
                colonne.Add(30)
            End If
            If My.Settings.nasccolpagprod = False Then
                colonne.Add(70)
            End If

            ' With every flag False there are 28 columns whose widths sum to 1206; since
            ' WidthPercentage is 100, a width-95 column gets about 95/1206, roughly 7.9% of the
            ' printable width.
            pdfTable = New PdfPTable(colonne.Count)
            pdfTable.WidthPercentage = 100

            ReDim tableWidths(colonne.Count - 1)

            For z1 As Integer = 0 To colonne.Count - 1
                ' The ArrayList holds boxed integers, so each is turned into a string and then
                ' into Single for SetWidths.
                tableWidths(z1) = CType(colonne.Item(z1).ToString, Single)
            Next
            pdfTable.SetWidths(tableWidths)
            ' Alignment 0 left-aligns the table; the numeric cells below use 2, which right-aligns
            ' them.
            pdfTable.HorizontalAlignment = 0

            subtitleColor = New BaseColor(35, 31, 32)

            NormalFont = Nothing

            For iu As Integer = 0 To Me.dtgrid.RowCount - 1
                ' The font is cleared for every row so that one row's colour never carries over to
                ' the next.
                If IsNothing(NormalFont) = False Then
                    NormalFont = Nothing
                End If
                ' When colour-by-state is on, the grid row's background picks the text colour
                ' (LightGreen gives green, OrangeRed gives red); otherwise every row is black,
                ' 8-point Times Roman.
                If chkabilitacolorestato.Checked = True Then
                    If dtgrid.Rows.Item(iu).DefaultCellStyle.BackColor = Color.LightGreen Then
                        NormalFont = New iTextSharp.text.Font(iTextSharp.text.Font.TIMES_ROMAN, 8, iTextSharp.text.Font.NORMAL, iTextSharp.text.BaseColor.GREEN)
                    End If
                    If dtgrid.Rows.Item(iu).DefaultCellStyle.BackColor = Color.OrangeRed Then
                        NormalFont = New iTextSharp.text.Font(iTextSharp.text.Font.TIMES_ROMAN, 8, iTextSharp.text.Font.NORMAL, iTextSharp.text.BaseColor.RED)
                    End If
                Else
                    NormalFont = New iTextSharp.text.Font(iTextSharp.text.Font.TIMES_ROMAN, 8, iTextSharp.text.Font.NORMAL, iTextSharp.text.BaseColor.BLACK)
                End If

                If My.Settings.ns_clnopg = False Then
                    pdfTable.AddCell(New Phrase(dtgrid.Item(2, iu).Value, NormalFont))
                End If
                If My.Settings.ns_clnop = False Then
                    pdfTable.AddCell(New Phrase(dtgrid.Item(3, iu).Value, NormalFont))
                End If
                ' Going through a String variable converts column 4 before the Phrase is built.
                Dim testo As String = dtgrid.Item(4, iu).Value
                pdfTable.AddCell(New Phrase(testo.ToString, NormalFont)) 'mov
                If My.Settings.nsclcausale = False Then
                    pdfTable.AddCell(New Phrase(dtgrid.Item(5, iu).Value, NormalFont)) 'caus
                End If
                If My.Settings.ns_cltpdoc = False Then
                    pdfTable.AddCell(New Phrase(dtgrid.Item(6, iu).Value, NormalFont)) 'tipo doc
                End If
                If My.Settings.ns_clmagdst = False Then
                    pdfTable.AddCell(New Phrase(dtgrid.Item(7, iu).Value, NormalFont)) 'mag dest
                End If
                pdfTable.AddCell(New Phrase(dtgrid.Item(8, iu).Value, NormalFont)) 'num doc
                ' Dates print as two-digit day, month and year; any other value in column 9 prints
                ' as its plain text.
                If IsDate(dtgrid.Item(9, iu).Value) = True Then
                    Dim datamov As Date = dtgrid.Item(9, iu).Value
                    pdfTable.AddCell(New Phrase(datamov.ToString("dd/MM/yy"), NormalFont)) 'data mov
                Else
                    pdfTable.AddCell(New Phrase(dtgrid.Item(9, iu).Value.ToString, NormalFont)) 'data mov
                End If
                pdfTable.AddCell(New Phrase(dtgrid.Item(10, iu).Value, NormalFont)) 'na
                If My.Settings.ns_clcomm = False Then
                    pdfTable.AddCell(New Phrase(dtgrid.Item(11, iu).Value, NormalFont)) 'commessa
                End If
                pdfTable.AddCell(New Phrase(dtgrid.Item(12, iu).Value, NormalFont)) 'articolo
                If My.Settings.ns_cltp = False Then
                    pdfTable.AddCell(New Phrase(dtgrid.Item(13, iu).Value, NormalFont)) 'tipo
                End If
                If My.Settings.ns_clannt = False Then
                    pdfTable.AddCell(New Phrase(dtgrid.Item(14, iu).Value, NormalFont)) 'annata
                End If
                ' Quantity and column 16 are converted to Double, so an empty or non-numeric cell
                ' raises an exception that ends the export in the Catch. Format "N" plus
                ' decimaliqta gives group separators of the current culture, e.g. 1234.5 with 2
                ' decimals becomes 1,234.50 under an English culture.
                Dim qta As Double = dtgrid.Item(15, iu).Value
                f1 = f1 + qta
                Dim newCell As New PdfPCell(New Phrase(qta.ToString("N" & decimaliqta), NormalFont))
                newCell.HorizontalAlignment = 2
                pdfTable.AddCell(newCell)

                Dim lip As Double = dtgrid.Item(16, iu).Value
                f2 = f2 + lip
                Dim newCell2 As New PdfPCell(New Phrase(lip.ToString("N" & decimaliqta), NormalFont))
                newCell2.HorizontalAlignment = 2
                pdfTable.AddCell(newCell2)

                If My.Settings.ns_clpz = False Then
                    Dim pz As Double = dtgrid.Item(17, iu).Value
                    ' Pieces use decimaliusati instead of decimaliqta for their decimal count.
                    Dim newCell3 As New PdfPCell(New Phrase(pz.ToString("N" & decimaliusati), NormalFont))
                    newCell3.HorizontalAlignment = 2
                    pdfTable.AddCell(newCell3)
                End If
                If My.Settings.ns_clrec = False Then
                    pdfTable.AddCell(New Phrase(dtgrid.Item(18, iu).Value, NormalFont)) 'recipiente
                End If
                If My.Settings.ns_cllt = False Then
                    pdfTable.AddCell(New Phrase(dtgrid.Item(19, iu).Value, NormalFont)) 'numero riferimento
                End If
                If My.Settings.ns_clgcp = False Then
                    Dim gcp As Double = dtgrid.Item(20, iu).Value
                    ' The Double is turned into text implicitly, with default formatting and no
                    ' fixed count of decimals, unlike the quantity cells.
                    Dim newCell4 As New PdfPCell(New Phrase(gcp, NormalFont))
                    newCell4.HorizontalAlignment = 2
                    pdfTable.AddCell(newCell4)
                End If
                If My.Settings.ns_clgcd = False Then
                    Dim gcd As Double = dtgrid.Item(21, iu).Value
                    Dim newCell5 As New PdfPCell(New Phrase(gcd, NormalFont))
                    newCell5.HorizontalAlignment = 2
                    pdfTable.AddCell(newCell5)
                End If
                If My.Settings.ns_clum = False Then
                    pdfTable.AddCell(New Phrase(dtgrid.Item(22, iu).Value, NormalFont)) 'unita mis
                End If
                If My.Settings.ns_clnt = False Then
                    ' Notes are read from column 24; column 23 (the year) is never exported.
                    pdfTable.AddCell(New Phrase(dtgrid.Item(24, iu).Value, NormalFont)) 'note
                End If

                If My.Settings.nsclpos = False Then
                    pdfTable.AddCell(New Phrase(dtgrid.Item(28, iu).Value, NormalFont)) 'posizione
                End If

                If My.Settings.nsclcolli = False Then
                    Dim colli As Double = dtgrid.Item(29, iu).Value
                    Dim newCell6 As New PdfPCell(New Phrase(colli, NormalFont))
                    newCell6.HorizontalAlignment = 2
                    pdfTable.AddCell(newCell6)
                End If

                If My.Settings.nscltarga = False Then
                    pdfTable.AddCell(New Phrase(dtgrid.Item(30, iu).Value, NormalFont)) 'targa
                End If

                If My.Settings.nscltotale = False Then
                    ' Columns 44 and 45 always print with exactly two decimals.
                    Dim mpvalor As Double = dtgrid.Item(44, iu).Value
                    Dim newCell7 As New PdfPCell(New Phrase(mpvalor.ToString("N2"), NormalFont))
                    newCell7.HorizontalAlignment = 2
                    pdfTable.AddCell(newCell7)
                End If

                If My.Settings.nscltotsaldo = False Then
                    Dim saldovalor As Double = dtgrid.Item(45, iu).Value
                    Dim newCell8 As New PdfPCell(New Phrase(saldovalor.ToString("N2"), NormalFont))
                    newCell8.HorizontalAlignment = 2
                    pdfTable.AddCell(newCell8)
                End If

                If My.Settings.nasccolpagprod = False Then
                    pdfTable.AddCell(New Phrase(dtgrid.Item(48, iu).Value, NormalFont)) 'pagato
                End If

            Next

            ' The table is built completely in memory first and added in one call once the
            ' document is open.
            doc.Open()
            doc.Add(pdfTable)

            ' A one-column, borderless table adds the text of Label10 under the main table, using
            ' the default font.
            pdfTable2 = New PdfPTable(1)
            ReDim columnWidths(0)
            columnWidths(0) = 100

            pdfTable2.SetWidths(columnWidths)
            pdfTable2.HorizontalAlignment = 0

            pdfCell2 = New PdfPCell(New Phrase(Me.Label10.Text))
            pdfCell2.Border = 0
            pdfTable2.AddCell(pdfCell2)

            doc.Add(pdfTable2)

            ' Close finishes and flushes the PDF; it must come before Process.Start so the viewer
            ' opens a complete file.
            doc.Close()


            ' Starting the file path opens the PDF in the application associated with .pdf files.
            System.Diagnostics.Process.Start(System.Windows.Forms.Application.StartupPath & "/lista_movimenti.pdf")

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        Finally
            ' Releases the file handle on every path, including failures that happen before
            ' doc.Close.
            If Not IsNothing(file) Then file.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Each edited column goes to its own manager update, identified by the id in column 0 and the
    ''' year in column 23. The Boolean results are ignored, except for the first price update, which
    ''' recolours the row.
    ''' </summary>
    Private Sub dtgrid_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellEndEdit

        ' Validates the active control so the edited value is committed before the cells are read.
        Me.Validate()

        ' Column 9 is the document date; the grid value is assigned to data_documento without any
        ' check here.
        If e.ColumnIndex = 9 Then
            Dim mov As New tabella_movimenti_magazzino
            mov.data_documento = dtgrid.Item(9, e.RowIndex).Value
            mov.id_magazzino = dtgrid.Item(0, e.RowIndex).Value
            mov.anno = dtgrid.Item(23, e.RowIndex).Value
            Dim manager As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
            If manager.aggiorna_singolo_datadoc(mov) Then

            End If
            mov = Nothing
            manager = Nothing
        End If

        ' Column 8 is the document number, saved on its own with aggiorna_singolo_numerodoc.
        If e.ColumnIndex = 8 Then 'numero_documento
            Dim mov As New tabella_movimenti_magazzino
            mov.numero_documento = dtgrid.Item(8, e.RowIndex).Value
            mov.id_magazzino = dtgrid.Item(0, e.RowIndex).Value
            mov.anno = dtgrid.Item(23, e.RowIndex).Value
            Dim manager As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
            If manager.aggiorna_singolo_numerodoc(mov) Then

            End If
            mov = Nothing
            manager = Nothing
        End If
        If e.ColumnIndex = 14 Then
            'salva campo annata
            Dim mov As New tabella_movimenti_magazzino
            mov.annata = dtgrid.Item(14, e.RowIndex).Value
            mov.id_magazzino = dtgrid.Item(0, e.RowIndex).Value
            mov.anno = dtgrid.Item(23, e.RowIndex).Value
            Dim manager As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
            If manager.aggiorna_singolo_annata(mov) Then

            End If
            mov = Nothing
            manager = Nothing
        End If
        If e.ColumnIndex = 17 Then
            'salva campo prezzo_netto
            If IsNumeric(dtgrid.Item(17, e.RowIndex).Value) Then
                Dim mov As New tabella_movimenti_magazzino
                mov.prezzo_netto = dtgrid.Item(17, e.RowIndex).Value
                mov.id_magazzino = dtgrid.Item(0, e.RowIndex).Value
                mov.anno = dtgrid.Item(23, e.RowIndex).Value
                Dim manager As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
                If manager.aggiorna_singolo_prezzo(mov) Then
                    ' After a successful save, a positive price turns the row white and zero or a
                    ' negative price turns it LightSalmon; e.g. entering 0 marks the row salmon.
                    If dtgrid.Item(17, e.RowIndex).Value > 0 Then
                        dtgrid.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.White
                    Else
                        dtgrid.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.LightSalmon
                    End If
                End If
                mov = Nothing
                manager = Nothing
            End If
        End If

        ' Notes are saved only for rows whose id in column 0 is positive.
        If e.ColumnIndex = 24 Then

            If dtgrid.Item(0, e.RowIndex).Value > 0 Then

                Dim cia As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
                Dim movi As New tabella_movimenti_magazzino With {.id_magazzino = dtgrid.Item(0, e.RowIndex).Value, .anno = dtgrid.Item(23, e.RowIndex).Value, .annotazioni = dtgrid.Item(24, e.RowIndex).Value
                                                                }
                cia.aggiorna_stato_note(movi)
                cia = Nothing
                movi = Nothing

            End If

        End If

        ' A second update for the same price column runs after the block above, this time also
        ' requiring a positive id; both calls happen on every numeric price edit.
        If e.ColumnIndex = 17 Then
            If dtgrid.Item(0, e.RowIndex).Value > 0 Then
                If IsNumeric(dtgrid.Item(17, e.RowIndex).Value) Then
                    Dim cia As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
                    Dim movi As New tabella_movimenti_magazzino With {.id_magazzino = dtgrid.Item(0, e.RowIndex).Value, .anno = dtgrid.Item(23, e.RowIndex).Value, .prezzo_netto = dtgrid.Item(17, e.RowIndex).Value
                                                                    }
                    cia.aggiornamento_prezzo(movi)
                    cia = Nothing
                    movi = Nothing
                End If
            End If
        End If

        ' Position, packages and plate share one update keyed by the document header (column 32)
        ' and line (column 33), not by the movement id, so editing any one of them also rewrites
        ' the other two with their current grid values.
        If e.ColumnIndex = 28 Or e.ColumnIndex = 29 Or e.ColumnIndex = 30 Then
            ' Rows whose column 32 is not positive have no linked document and are skipped.
            If dtgrid.Item(32, e.RowIndex).Value > 0 Then
                Dim cia As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
                Dim movi As New tabella_movimenti_magazzino With {.anno = dtgrid.Item(23, e.RowIndex).Value}

                ' A non-numeric header or line id falls back to 0 instead of failing the
                ' conversion.
                If IsNumeric(dtgrid.Item(32, e.RowIndex).Value) Then
                    movi.fk_testata_documento = dtgrid.Item(32, e.RowIndex).Value
                Else
                    movi.fk_testata_documento = 0
                End If

                If IsNumeric(dtgrid.Item(33, e.RowIndex).Value) Then
                    movi.fk_rigo_documento = dtgrid.Item(33, e.RowIndex).Value
                Else
                    movi.fk_rigo_documento = 0
                End If

                movi.posizione = dtgrid.Item(28, e.RowIndex).Value

                ' A non-numeric package count is saved as 0; position and plate are passed as they
                ' are.
                If IsNumeric(dtgrid.Item(29, e.RowIndex).Value) Then
                    movi.colli_totali = dtgrid.Item(29, e.RowIndex).Value
                Else
                    movi.colli_totali = 0
                End If

                movi.targa = dtgrid.Item(30, e.RowIndex).Value

                cia.aggiornamento_posizione_colli_targa(movi)
                cia = Nothing
                movi = Nothing
            End If
        End If

    End Sub
End Class
