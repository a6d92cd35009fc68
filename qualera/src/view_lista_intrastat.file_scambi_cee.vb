' Builds the fixed-width file scambi.cee from the rows of dtgrid_rag in a folder the user picks,
' and moves the company's stored idintrasta number forward by one. The click handler makes three
' passes over the same grid rows. The first sums the amounts by row type. The second counts the
' rows by type. The third writes one header line, one type 1 line per ordinary row, and one type 2
' line per row of type 8 or 9, each ending in CRLF. Every line starts with EUROY, partita_iva and
' the same six-digit idintrasta. chktrim switches every section between the monthly and quarterly
' layout.
Imports System.IO
Imports ixtelio

Partial Public Class view_lista_intrastat
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' All passes classify rows only by the code in column 7: 8 and 9 are the two adjustment kinds,
    ''' and any other value is an ordinary row. If a new code is added, the totals, the counts and
    ''' both output sections must be kept in step.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click

        ' The totals are Integer, so the file always carries whole amounts. Each running sum is
        ' converted back to Integer when it is stored, which rounds away any fractional cell
        ' value.
        Dim importo_totafatture As Integer
        Dim importo_totnc As Integer
        Dim dare_avere As Integer
        Dim importo_arrotondato_nc As Integer


        ' Runs validation on the control that has focus, so its Validating handlers fire before
        ' any text box or grid value is read.
        Me.Validate()


        ' A quarter is required only in quarterly mode. The text is later written into the header
        ' exactly as typed, and it is parsed as a number for the type 2 lines. A non-numeric
        ' quarter therefore raises an exception there, but only when rows of type 8 or 9 exist.
        If chktrim.Checked = True And txttrimestre.Text = "" Then

            MsgBox("Specificare il numero di trimestre", MsgBoxStyle.Critical, "DrateZo")
            Exit Sub

        End If

        ' Leaves without a message when Panel2 is hidden, and with no file written and no number
        ' used.
        If Panel2.Visible = False Then
            Exit Sub
        End If

        ' An empty grid also ends the export before the folder dialog, so idintrasta is not
        ' advanced.
        If dtgrid_rag.Rows.Count = 0 Then
            Exit Sub
        End If


        Dim intt As Integer
        For intt = 0 To dtgrid_rag.RowCount - 1


            ' Column 6 holds the amount that is summed. The type 8 and type 9 amounts are kept
            ' apart here so they can be combined with different signs below.
            Select Case dtgrid_rag.Item(7, intt).Value

                Case 8
                    ' note credito
                    importo_totnc = importo_totnc + dtgrid_rag.Item(6, intt).Value
                Case 9
                    ' reso
                    importo_arrotondato_nc = importo_arrotondato_nc + dtgrid_rag.Item(6, intt).Value

                Case Else
                    importo_totafatture = importo_totafatture + dtgrid_rag.Item(6, intt).Value
                    dare_avere = dare_avere = dtgrid_rag.Item(5, intt).Value


            End Select

        Next

        ' Type 8 amounts count against type 9 amounts. For example, type 8 rows totalling 500 and
        ' type 9 rows totalling 200 give -500 + 200 = -300, which takes the negative branch of the
        ' header.
        importo_totnc = importo_totnc * -1

        importo_totnc = importo_totnc + importo_arrotondato_nc

        ' Cancelling the dialog leaves the disk, the database counter and txtintra untouched.
        Dim dialog_cartella2 As New FolderBrowserDialog

        If dialog_cartella2.ShowDialog = DialogResult.OK Then

            Dim data_f As DateTime

            ' txtdal must hold a date that CDate accepts, or the export stops here with an
            ' exception. This date supplies the header year and month and, through anno and mese,
            ' the period of the type 2 lines.
            data_f = CDate(txtdal.Text)

            Dim tabella_az As New tabella_azienda
            tabella_az.id_azienda = 1
            Dim man_t_Az As New manager_tabella_azienda(stringa_di_connesione)
            ' Loads the company record with id 1. Its partita_iva and prov fields feed every line
            ' of the file.
            tabella_az = man_t_Az.dettagli_record(tabella_az)
            ' The number comes from dettagli_intra and is raised by one before use. For example, a
            ' stored 41 makes every line carry 000042. It is written back only after the file is
            ' complete.
            tabella_az.idintrasta = man_t_Az.dettagli_intra()
            tabella_az.idintrasta = tabella_az.idintrasta + 1

            ' File.Create replaces any existing scambi.cee in the chosen folder. Windows accepts
            ' the forward slash as the path separator.
            Dim file_scambi As FileStream = File.Create(dialog_cartella2.SelectedPath & "/" & "scambi.cee")

            Dim data_scambi As String
            data_scambi = ""
            Dim intt2 As Integer
            Dim totale_resi As Integer
            Dim somme_fatture As Integer
            ' Counts the rows with the same classification as the totals pass. totale_resi counts
            ' types 8 and 9 together, and somme_fatture counts everything else. These counts go
            ' into the header next to the matching totals.
            For intt2 = 0 To dtgrid_rag.Rows.Count - 1

                Select Case dtgrid_rag.Item(7, intt2).Value
                    Case 8
                        ' note credito
                        totale_resi = totale_resi + 1
                    Case 9
                        ' reso
                        totale_resi = totale_resi + 1

                    Case Else
                        somme_fatture = somme_fatture + 1


                End Select

            Next


            Dim anno As String
            Dim mese As String


            ' The adjustment records refer to the period before the declared one, and to its year:
            ' the month before, or in quarterly mode the quarter before. January, or the first
            ' quarter, thus refers to December, or the fourth quarter, of the year before.
            anno = data_f.AddMonths(If(chktrim.Checked, -3, -1)).ToString("yy")
            ' mese is always taken one month back, even in quarterly mode, where the type 2 lines
            ' then replace it with 00.
            mese = data_f.AddMonths(-1).ToString("MM")
            ' testata
            If totale_resi = 0 Then
                ' With no type 8 or 9 rows, the header ends after the row count and total,
                ' followed by a 54-zero filler where the adjustment fields would sit. The monthly
                ' form writes M and the two-digit month of data_f. The quarterly form writes T and
                ' txttrimestre as typed, so the line keeps its length only for a one-character
                ' quarter.
                If chktrim.Checked = False Then
                    data_scambi = "EUROY" & tabella_az.partita_iva & tabella_az.idintrasta.ToString("000000") & "000000C" & data_f.ToString("yy") & "M" & data_f.ToString("MM") & tabella_az.partita_iva & "0000000000000" & somme_fatture.ToString("00000") & importo_totafatture.ToString("0000000000000") & "000000000000000000000000000000000000000000000000000000"
                Else
                    data_scambi = "EUROY" & tabella_az.partita_iva & tabella_az.idintrasta.ToString("000000") & "000000C" & data_f.ToString("yy") & "T" & txttrimestre.Text & tabella_az.partita_iva & "0000000000000" & somme_fatture.ToString("00000") & importo_totafatture.ToString("0000000000000") & "000000000000000000000000000000000000000000000000000000"

                End If
            Else
                ' A negative net uses the letter-coded layout: 12 digits followed by a letter
                ' carrying the last digit. A zero or positive net takes the plain 13-digit layout
                ' further down. Both layouts give fields of the same width.
                If importo_totnc < 0 Then
                    importo_totnc = Math.Abs(importo_totnc)
                    Dim reso_testata As Byte
                    ' The last digit of the credit total is cut off here and becomes the letter
                    ' after the 12-digit amount. Digit 0 gives "p", 1 gives "q", and so on up to
                    ' 9, which gives "y". For example, -1234 becomes 1234: reso_testata is 4, the
                    ' field holds "000000000123" and the letter is "t". A single digit, -7, leaves 0.
                    reso_testata = CByte(Mid(importo_totnc, importo_totnc.ToString.Length))
                    ' Integer division drops the digit that the letter now carries. For example,
                    ' 1234 \ 10 = 123.
                    importo_totnc = importo_totnc \ 10

                    ' The ten cases build the same line and differ only in the letter that comes
                    ' before the trailing 36 zeros. A change to the layout must be repeated in all
                    ' twenty strings.
                    Select Case reso_testata
                        Case 0
                            If chktrim.Checked = False Then
                                data_scambi = "EUROY" & tabella_az.partita_iva & tabella_az.idintrasta.ToString("000000") & "000000C" & data_f.ToString("yy") & "M" & data_f.ToString("MM") & tabella_az.partita_iva & "0000000000000" & somme_fatture.ToString("00000") & importo_totafatture.ToString("0000000000000") & totale_resi.ToString("00000") & Math.Abs(importo_totnc).ToString("000000000000") & "p000000000000000000000000000000000000"
                            Else
                                data_scambi = "EUROY" & tabella_az.partita_iva & tabella_az.idintrasta.ToString("000000") & "000000C" & data_f.ToString("yy") & "T" & txttrimestre.Text & tabella_az.partita_iva & "0000000000000" & somme_fatture.ToString("00000") & importo_totafatture.ToString("0000000000000") & totale_resi.ToString("00000") & Math.Abs(importo_totnc).ToString("000000000000") & "p000000000000000000000000000000000000"
                            End If
                        Case 1
                            If chktrim.Checked = False Then
                                data_scambi = "EUROY" & tabella_az.partita_iva & tabella_az.idintrasta.ToString("000000") & "000000C" & data_f.ToString("yy") & "M" & data_f.ToString("MM") & tabella_az.partita_iva & "0000000000000" & somme_fatture.ToString("00000") & importo_totafatture.ToString("0000000000000") & totale_resi.ToString("00000") & Math.Abs(importo_totnc).ToString("000000000000") & "q000000000000000000000000000000000000"
                            Else
                                data_scambi = "EUROY" & tabella_az.partita_iva & tabella_az.idintrasta.ToString("000000") & "000000C" & data_f.ToString("yy") & "T" & txttrimestre.Text & tabella_az.partita_iva & "0000000000000" & somme_fatture.ToString("00000") & importo_totafatture.ToString("0000000000000") & totale_resi.ToString("00000") & Math.Abs(importo_totnc).ToString("000000000000") & "q000000000000000000000000000000000000"
                            End If
                        Case 2
                            If chktrim.Checked = False Then
                                data_scambi = "EUROY" & tabella_az.partita_iva & tabella_az.idintrasta.ToString("000000") & "000000C" & data_f.ToString("yy") & "M" & data_f.ToString("MM") & tabella_az.partita_iva & "0000000000000" & somme_fatture.ToString("00000") & importo_totafatture.ToString("0000000000000") & totale_resi.ToString("00000") & Math.Abs(importo_totnc).ToString("000000000000") & "r000000000000000000000000000000000000"
                            Else
                                data_scambi = "EUROY" & tabella_az.partita_iva & tabella_az.idintrasta.ToString("000000") & "000000C" & data_f.ToString("yy") & "T" & txttrimestre.Text & tabella_az.partita_iva & "0000000000000" & somme_fatture.ToString("00000") & importo_totafatture.ToString("0000000000000") & totale_resi.ToString("00000") & Math.Abs(importo_totnc).ToString("000000000000") & "r000000000000000000000000000000000000"
                            End If
                        Case 3
                            If chktrim.Checked = False Then
                                data_scambi = "EUROY" & tabella_az.partita_iva & tabella_az.idintrasta.ToString("000000") & "000000C" & data_f.ToString("yy") & "M" & data_f.ToString("MM") & tabella_az.partita_iva & "0000000000000" & somme_fatture.ToString("00000") & importo_totafatture.ToString("0000000000000") & totale_resi.ToString("00000") & Math.Abs(importo_totnc).ToString("000000000000") & "s000000000000000000000000000000000000"
                            Else
                                data_scambi = "EUROY" & tabella_az.partita_iva & tabella_az.idintrasta.ToString("000000") & "000000C" & data_f.ToString("yy") & "T" & txttrimestre.Text & tabella_az.partita_iva & "0000000000000" & somme_fatture.ToString("00000") & importo_totafatture.ToString("0000000000000") & totale_resi.ToString("00000") & Math.Abs(importo_totnc).ToString("000000000000") & "s000000000000000000000000000000000000"
                            End If
                        Case 4
                            If chktrim.Checked = False Then
                                data_scambi = "EUROY" & tabella_az.partita_iva & tabella_az.idintrasta.ToString("000000") & "000000C" & data_f.ToString("yy") & "M" & data_f.ToString("MM") & tabella_az.partita_iva & "0000000000000" & somme_fatture.ToString("00000") & importo_totafatture.ToString("0000000000000") & totale_resi.ToString("00000") & Math.Abs(importo_totnc).ToString("000000000000") & "t000000000000000000000000000000000000"
                            Else
                                data_scambi = "EUROY" & tabella_az.partita_iva & tabella_az.idintrasta.ToString("000000") & "000000C" & data_f.ToString("yy") & "T" & txttrimestre.Text & tabella_az.partita_iva & "0000000000000" & somme_fatture.ToString("00000") & importo_totafatture.ToString("0000000000000") & totale_resi.ToString("00000") & Math.Abs(importo_totnc).ToString("000000000000") & "t000000000000000000000000000000000000"
                            End If
                        Case 5
                            If chktrim.Checked = False Then
                                data_scambi = "EUROY" & tabella_az.partita_iva & tabella_az.idintrasta.ToString("000000") & "000000C" & data_f.ToString("yy") & "M" & data_f.ToString("MM") & tabella_az.partita_iva & "0000000000000" & somme_fatture.ToString("00000") & importo_totafatture.ToString("0000000000000") & totale_resi.ToString("00000") & Math.Abs(importo_totnc).ToString("000000000000") & "u000000000000000000000000000000000000"
                            Else
                                data_scambi = "EUROY" & tabella_az.partita_iva & tabella_az.idintrasta.ToString("000000") & "000000C" & data_f.ToString("yy") & "T" & txttrimestre.Text & tabella_az.partita_iva & "0000000000000" & somme_fatture.ToString("00000") & importo_totafatture.ToString("0000000000000") & totale_resi.ToString("00000") & Math.Abs(importo_totnc).ToString("000000000000") & "u000000000000000000000000000000000000"
                            End If
                        Case 6
                            If chktrim.Checked = False Then
                                data_scambi = "EUROY" & tabella_az.partita_iva & tabella_az.idintrasta.ToString("000000") & "000000C" & data_f.ToString("yy") & "M" & data_f.ToString("MM") & tabella_az.partita_iva & "0000000000000" & somme_fatture.ToString("00000") & importo_totafatture.ToString("0000000000000") & totale_resi.ToString("00000") & Math.Abs(importo_totnc).ToString("000000000000") & "v000000000000000000000000000000000000"
                            Else
                                data_scambi = "EUROY" & tabella_az.partita_iva & tabella_az.idintrasta.ToString("000000") & "000000C" & data_f.ToString("yy") & "T" & txttrimestre.Text & tabella_az.partita_iva & "0000000000000" & somme_fatture.ToString("00000") & importo_totafatture.ToString("0000000000000") & totale_resi.ToString("00000") & Math.Abs(importo_totnc).ToString("000000000000") & "v000000000000000000000000000000000000"
                            End If
                        Case 7
                            If chktrim.Checked = False Then
                                data_scambi = "EUROY" & tabella_az.partita_iva & tabella_az.idintrasta.ToString("000000") & "000000C" & data_f.ToString("yy") & "M" & data_f.ToString("MM") & tabella_az.partita_iva & "0000000000000" & somme_fatture.ToString("00000") & importo_totafatture.ToString("0000000000000") & totale_resi.ToString("00000") & Math.Abs(importo_totnc).ToString("000000000000") & "w000000000000000000000000000000000000"
                            Else
                                data_scambi = "EUROY" & tabella_az.partita_iva & tabella_az.idintrasta.ToString("000000") & "000000C" & data_f.ToString("yy") & "T" & txttrimestre.Text & tabella_az.partita_iva & "0000000000000" & somme_fatture.ToString("00000") & importo_totafatture.ToString("0000000000000") & totale_resi.ToString("00000") & Math.Abs(importo_totnc).ToString("000000000000") & "w000000000000000000000000000000000000"
                            End If
                        Case 8
                            If chktrim.Checked = False Then
                                data_scambi = "EUROY" & tabella_az.partita_iva & tabella_az.idintrasta.ToString("000000") & "000000C" & data_f.ToString("yy") & "M" & data_f.ToString("MM") & tabella_az.partita_iva & "0000000000000" & somme_fatture.ToString("00000") & importo_totafatture.ToString("0000000000000") & totale_resi.ToString("00000") & Math.Abs(importo_totnc).ToString("000000000000") & "x000000000000000000000000000000000000"
                            Else
                                data_scambi = "EUROY" & tabella_az.partita_iva & tabella_az.idintrasta.ToString("000000") & "000000C" & data_f.ToString("yy") & "T" & txttrimestre.Text & tabella_az.partita_iva & "0000000000000" & somme_fatture.ToString("00000") & importo_totafatture.ToString("0000000000000") & totale_resi.ToString("00000") & Math.Abs(importo_totnc).ToString("000000000000") & "x000000000000000000000000000000000000"
                            End If
                        Case 9
                            If chktrim.Checked = False Then
                                data_scambi = "EUROY" & tabella_az.partita_iva & tabella_az.idintrasta.ToString("000000") & "000000C" & data_f.ToString("yy") & "M" & data_f.ToString("MM") & tabella_az.partita_iva & "0000000000000" & somme_fatture.ToString("00000") & importo_totafatture.ToString("0000000000000") & totale_resi.ToString("00000") & Math.Abs(importo_totnc).ToString("000000000000") & "y000000000000000000000000000000000000"
                            Else
                                data_scambi = "EUROY" & tabella_az.partita_iva & tabella_az.idintrasta.ToString("000000") & "000000C" & data_f.ToString("yy") & "T" & txttrimestre.Text & tabella_az.partita_iva & "0000000000000" & somme_fatture.ToString("00000") & importo_totafatture.ToString("0000000000000") & totale_resi.ToString("00000") & Math.Abs(importo_totnc).ToString("000000000000") & "y000000000000000000000000000000000000"
                            End If
                    End Select

                Else
                    ' For a zero or positive net, the amount is written as 13 plain digits with no
                    ' letter. For example, type 9 rows of 300 and type 8 rows of 100 give 200,
                    ' which is written as 0000000000200.
                    If chktrim.Checked = False Then
                        data_scambi = "EUROY" & tabella_az.partita_iva & tabella_az.idintrasta.ToString("000000") & "000000C" & data_f.ToString("yy") & "M" & data_f.ToString("MM") & tabella_az.partita_iva & "0000000000000" & somme_fatture.ToString("00000") & importo_totafatture.ToString("0000000000000") & totale_resi.ToString("00000") & Math.Abs(importo_totnc).ToString("0000000000000") & "000000000000000000000000000000000000"
                    Else
                        data_scambi = "EUROY" & tabella_az.partita_iva & tabella_az.idintrasta.ToString("000000") & "000000C" & data_f.ToString("yy") & "T" & txttrimestre.Text & tabella_az.partita_iva & "0000000000000" & somme_fatture.ToString("00000") & importo_totafatture.ToString("0000000000000") & totale_resi.ToString("00000") & Math.Abs(importo_totnc).ToString("0000000000000") & "000000000000000000000000000000000000"
                    End If
                End If
            End If
            ' Every line, the header included, is closed with CRLF, so each record sits on its own
            ' line.
            data_scambi = data_scambi & vbCrLf

            ' RECORD DI SECONDO LIVELLO

            Dim progressivo_prodotto As Integer
            progressivo_prodotto = 1
            Dim progressivo_killer As Integer
            ' The type 1 and type 2 lines are numbered separately, and each sequence starts at 1.
            progressivo_killer = 1
            Dim progressivo_ultima_tratta As Integer
            progressivo_ultima_tratta = 1

            Dim intt3 As Integer
            For intt3 = 0 To dtgrid_rag.RowCount - 1

                ' Rows of type 8 and 9 produce no type 1 line. They appear only in the adjustment
                ' section that follows.
                Select Case dtgrid_rag.Item(7, intt3).Value

                    Case 8
                        ' note credito

                    Case 9
                    Case Else

                        Dim valore As Integer
                        Dim peso As Double
                        ' CInt rounds the amount to a whole number. The column 5 value stays
                        ' Double until it is formatted.
                        valore = CInt(dtgrid_rag.Item(6, intt3).Value)
                        peso = CDbl(dtgrid_rag.Item(5, intt3).Value)

                        Dim cod_prodotto As String
                        ' The code from column 4 has all spaces removed and is then cut to 8
                        ' characters. For example, "1234 5678 9" becomes "123456789" and then
                        ' "12345678".
                        cod_prodotto = dtgrid_rag.Item(4, intt3).Value.ToString
                        cod_prodotto = Replace(cod_prodotto, " ", "")
                        cod_prodotto = Mid(cod_prodotto, 1, 8)

                        ' The type 1 line holds the type digit 1, a five-digit sequence number,
                        ' the column 8 value, the column 1 value padded to 12 characters, and the
                        ' amount in 13 digits.
                        data_scambi = data_scambi & "EUROY" & tabella_az.partita_iva & tabella_az.idintrasta.ToString("000000") & "1" & progressivo_ultima_tratta.ToString("00000") & dtgrid_rag.Item(8, intt3).Value & dtgrid_rag.Item(1, intt3).Value.ToString.PadRight(12) & valore.ToString("0000000000000")
                        If chktrim.Checked = False Then
                            data_scambi = data_scambi & "1"
                        Else
                            data_scambi = data_scambi & "1"
                        End If
                        ' Trim removes the padding that PadRight just added. The product code is
                        ' therefore written at its stripped length, up to 8 characters, rather
                        ' than as a fixed 8-character field.
                        data_scambi = data_scambi & Trim(cod_prodotto.ToString.PadRight(8))
                        ' Only monthly lines continue past the product code. They add the column 5
                        ' value as 10 digits, a fixed zero block, the column 8 value again, and
                        ' prov. The format rounds the Double, so 12.6 is written as 0000000013.
                        ' Quarterly lines end after the code.
                        If chktrim.Checked = False Then
                            data_scambi = data_scambi & peso.ToString("0000000000") & "00000000000000000000000 0" & dtgrid_rag.Item(8, intt3).Value.ToString & tabella_az.prov
                        End If

                        ' The sequence rises only for rows that were written, so the type 1 lines
                        ' are numbered 1, 2, 3 with no gaps.
                        progressivo_ultima_tratta = progressivo_ultima_tratta + 1
                        data_scambi = data_scambi & vbCrLf


                End Select


            Next

            ' RACCORDO FLUSSI
            Dim resi_parziali As Integer
            ' Writes one type 2 line per adjustment row, in grid order. Type 8 rows carry a minus
            ' sign and type 9 rows a plus sign, so the sign is kept in its own character rather
            ' than in the amount.
            For resi_parziali = 0 To dtgrid_rag.RowCount - 1
                Select Case dtgrid_rag.Item(7, resi_parziali).Value
                    Case 8

                        Dim importo_reso As Integer
                        ' The amount is written as an absolute value after the sign character. For
                        ' example, -250 becomes "-0000000000250".
                        importo_reso = dtgrid_rag.Item(6, resi_parziali).Value

                        If importo_reso < 0 Then
                            importo_reso = Math.Abs(importo_reso)
                        End If
                        Dim mese_reso_intra As Integer
                        ' Adjustment records refer to the month before the declaration date. For
                        ' example, a date in March gives "02" and January gives "12". In quarterly
                        ' mode this is forced to 00 and the previous quarter number is written
                        ' after it instead, 4 for the first quarter.
                        mese_reso_intra = CInt(mese)
                        If chktrim.Checked = True Then
                            ' In quarterly mode the month field is always 00, and the period is
                            ' given by the quarter digit that follows.
                            mese_reso_intra = 0
                        End If

                        data_scambi = data_scambi & "EUROY" & tabella_az.partita_iva & tabella_az.idintrasta.ToString("000000") & "2" & progressivo_killer.ToString("00000") & mese_reso_intra.ToString("00")

                        If chktrim.Checked = True Then
                            ' Writes the quarter before the one entered: 3 gives 2, and 1 wraps to
                            ' 4. anno was already moved back three months to the matching year.
                            ' Monthly lines write 0 in this position.
                            data_scambi = data_scambi & If(Convert.ToInt16(txttrimestre.Text) = 1, 4, Convert.ToInt16(txttrimestre.Text) - 1)
                        Else
                            data_scambi = data_scambi & "0"

                        End If

                        ' After the period come the two-digit year from anno, the column 8 value,
                        ' the column 1 value padded to 12, the sign, the 13-digit amount, the
                        ' digit 1 and eight zeros. Only monthly lines add a further 13-zero field.
                        data_scambi = data_scambi & anno & dtgrid_rag.Item(8, resi_parziali).Value & dtgrid_rag.Item(1, resi_parziali).Value.ToString.PadRight(12) & "-" & importo_reso.ToString("0000000000000") & "1" & "00000000"
                        If chktrim.Checked = False Then
                            data_scambi = data_scambi & "0000000000000"
                        End If

                        ' progressivo_killer is shared by both row types, so the numbering runs on
                        ' across type 8 and type 9 lines in the order of the grid.
                        progressivo_killer = progressivo_killer + 1
                        data_scambi = data_scambi & vbCrLf
                    ' This branch repeats the type 8 branch except for the plus sign, so any
                    ' change to the layout must be made in both.
                    Case 9

                        Dim importo_reso As Integer
                        importo_reso = dtgrid_rag.Item(6, resi_parziali).Value

                        If importo_reso < 0 Then
                            importo_reso = Math.Abs(importo_reso)
                        End If
                        Dim mese_reso_intra As Integer
                        ' The month text "01" to "12" converts to the same whole number here as
                        ' CInt gives in the type 8 branch.
                        mese_reso_intra = CDbl(mese)
                        If chktrim.Checked = True Then
                            mese_reso_intra = 0
                        End If

                        data_scambi = data_scambi & "EUROY" & tabella_az.partita_iva & tabella_az.idintrasta.ToString("000000") & "2" & progressivo_killer.ToString("00000") & mese_reso_intra.ToString("00")

                        If chktrim.Checked = True Then
                            data_scambi = data_scambi & If(Convert.ToInt16(txttrimestre.Text) = 1, 4, Convert.ToInt16(txttrimestre.Text) - 1)
                        Else
                            data_scambi = data_scambi & "0"

                        End If

                        data_scambi = data_scambi & anno & dtgrid_rag.Item(8, resi_parziali).Value & dtgrid_rag.Item(1, resi_parziali).Value.ToString.PadRight(12) & "+" & importo_reso.ToString("0000000000000") & "1" & "00000000"
                        If chktrim.Checked = False Then
                            data_scambi = data_scambi & "0000000000000"
                        End If

                        progressivo_killer = progressivo_killer + 1
                        data_scambi = data_scambi & vbCrLf
                End Select


            Next

            ' Only the output of GetBytes is written. The preamble is never added by GetBytes, so
            ' the file has no byte-order mark even though the encoding was created with one.
            Dim codifica As New System.Text.UTF8Encoding(True)
            Dim parametro As Byte() = codifica.GetBytes(data_scambi)
            file_scambi.Write(parametro, 0, parametro.Length)
            data_scambi = ""


            file_scambi.Close()

            ' The new number is stored only after the whole file has been written and closed.
            ' txtintra shows the number only when aggiorna_intrast returns True, and the file
            ' written before the call keeps that number either way.
            If man_t_Az.aggiorna_intrast(tabella_az.idintrasta) Then


                txtintra.Text = tabella_az.idintrasta

            End If
            man_t_Az = Nothing
            tabella_az = Nothing
        End If

    End Sub


End Class
