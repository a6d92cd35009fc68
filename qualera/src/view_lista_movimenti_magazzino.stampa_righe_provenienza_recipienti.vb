' Builds a landscape A4 PDF of the checked grid rows, handles choosing a sub-packaging and
' deleting movements in a date range, and traces the containers an oil lot came from. The print
' handler sizes one PdfPTable column for each enabled setting, then adds cells in the same order
' and under the same settings, so each printed grid row fills exactly one table row. The tracing
' path opens one OleDbConnection and reads the lot of the current grid row. It then finds the load
' movements that fed that lot and expands each movement it finds until no entry is left
' unexpanded. The helper functions all use the caller's open connection and none of them closes
' it.
Imports System.Data.OleDb
Partial Public Class view_lista_movimenti_magazzino
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes each checked row to lista_movimenti.pdf in the application folder, replacing any
    ''' earlier file, then opens it with the shell. Any failure is shown in a message box, and the
    ''' stream is disposed in Finally. With FileMode.Create and FileShare.None, a file already held
    ''' open elsewhere is one such failure.
    ''' </summary>
    Private Sub StampaRigheSelezionateToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StampaRigheSelezionateToolStripMenuItem.Click
        Dim fs As System.IO.FileStream = Nothing
        Try
            Dim document As iTextSharp.text.Document
            Dim writer As iTextSharp.text.pdf.PdfWriter
            ' A4 turned to landscape, with 5-point left and right margins and 10-point top and
            ' bottom margins.
            document = New iTextSharp.text.Document(iTextSharp.text.PageSize.A4.Rotate, 5, 5, 10, 10)
            fs = New System.IO.FileStream(Application.StartupPath + "/lista_movimenti.pdf", System.IO.FileMode.Create, IO.FileAccess.Write, IO.FileShare.None)
            writer = iTextSharp.text.pdf.PdfWriter.GetInstance(document, fs)
            ' The page-event object carries the warehouse name, the date range and the two filter
            ' checkboxes. It is attached before document.Open so it receives events from the first
            ' page on.
            Dim headerfooter As Class1 = New Class1
            headerfooter.descrizione = "Magazzino: " & cmblistamagazzini.Text & vbNewLine & "Movimenti dal " & txtdal.Text & " al " & txtal.Text
            headerfooter.pagato = chkpag.Checked
            headerfooter.fatturato = chkattft.Checked
            writer.PageEvent = headerfooter

            ' Widths are relative weights, not points. Their order and their ns_/nscl settings
            ' must match the AddCell sequence below exactly, because PdfPTable starts a new row
            ' after colonne.Count cells and any mismatch shifts every later cell. Example: with
            ' every optional setting True, only the seven unconditional widths remain, giving a
            ' seven-column table.
            Dim colonne As ArrayList = New ArrayList
            If My.Settings.ns_clnopg = False Then colonne.Add(25.0F)
            If My.Settings.ns_clnop = False Then colonne.Add(25.0F)
            colonne.Add(28.0F)
            If My.Settings.nsclcausale = False Then colonne.Add(95.0F)
            If My.Settings.ns_cltpdoc = False Then colonne.Add(50.0F)

            If My.Settings.ns_clmagdst = False Then colonne.Add(50.0F)

            colonne.Add(25.0F)
            colonne.Add(28.0F)
            colonne.Add(80.0F)
            If My.Settings.ns_clcomm = False Then colonne.Add(60.0F)
            colonne.Add(70.0F)
            If My.Settings.ns_cltp = False Then colonne.Add(40.0F)
            If My.Settings.ns_clannt = False Then colonne.Add(30.0F)
            colonne.Add(40.0F)
            colonne.Add(40.0F)
            If My.Settings.ns_clpz = False Then colonne.Add(30.0F)

            If My.Settings.ns_clrec = False Then colonne.Add(30.0F)

            If My.Settings.ns_cllt = False Then colonne.Add(60.0F)

            If My.Settings.ns_clgcp = False Then colonne.Add(40.0F)
            If My.Settings.ns_clgcd = False Then colonne.Add(40.0F)
            If My.Settings.ns_clum = False Then colonne.Add(20.0F)
            If My.Settings.ns_clnt = False Then colonne.Add(80.0F)
            If My.Settings.nsclpos = False Then colonne.Add(30.0F)
            If My.Settings.nsclcolli = False Then colonne.Add(20.0F)
            If My.Settings.nscltarga = False Then colonne.Add(40.0F)
            If My.Settings.nscltotale = False Then colonne.Add(30.0F)
            If My.Settings.nscltotsaldo = False Then colonne.Add(30.0F)
            If My.Settings.nasccolpagprod = False Then colonne.Add(70.0F)

            Dim tabella As iTextSharp.text.pdf.PdfPTable
            tabella = New iTextSharp.text.pdf.PdfPTable(colonne.Count)
            tabella.WidthPercentage = 100
            ' SetWidths needs a Single array as long as the column count; the boxed values in the
            ' ArrayList are converted through their string form.
            Dim misure(colonne.Count - 1) As Single
            For i As Integer = 0 To colonne.Count - 1
                misure(i) = CType(colonne(i).ToString, Single)
            Next
            tabella.SetWidths(misure)
            ' 0 aligns the table to the left; with WidthPercentage 100 it spans the page width
            ' inside the margins.
            tabella.HorizontalAlignment = 0

            Dim fontst As iTextSharp.text.Font = Nothing
            Dim var As String
            Dim totqta As Double = 0
            Dim totval As Double = 0
            For i As Integer = 0 To dtgrid.RowCount - 1
                ' Reset on each row so a colour picked for an earlier row never carries over. With
                ' colouring enabled, a row whose background is neither LightGreen nor OrangeRed
                ' leaves fontst as Nothing.
                If Not IsNothing(fontst) Then fontst = Nothing

                ' Only rows whose column 1 value equals True are printed; the others add no cells
                ' at all.
                If dtgrid.Item(1, i).Value = True Then
                    Dim dat As Date
                    ' With status colouring on, LightGreen and OrangeRed grid rows become green
                    ' and red 8-point Times text; with it off, every row uses black.
                    If chkabilitacolorestato.Checked = True Then
                        If dtgrid.Rows(i).DefaultCellStyle.BackColor = Color.LightGreen Then fontst = New iTextSharp.text.Font(iTextSharp.text.Font.TIMES_ROMAN, 8, iTextSharp.text.Font.NORMAL, iTextSharp.text.BaseColor.GREEN)
                        If dtgrid.Rows(i).DefaultCellStyle.BackColor = Color.OrangeRed Then fontst = New iTextSharp.text.Font(iTextSharp.text.Font.TIMES_ROMAN, 8, iTextSharp.text.Font.NORMAL, iTextSharp.text.BaseColor.RED)
                    Else
                        fontst = New iTextSharp.text.Font(iTextSharp.text.Font.TIMES_ROMAN, 8, iTextSharp.text.Font.NORMAL, iTextSharp.text.BaseColor.BLACK)
                    End If


                    ' Grid column indexes are fixed, and the cells read grid columns 2 through 48
                    ' with gaps. Reordering the grid's columns therefore changes what is printed
                    ' under each PDF column.
                    If My.Settings.ns_clnopg = False Then tabella.AddCell(New iTextSharp.text.Phrase(dtgrid.Item(2, i).Value, fontst))
                    If My.Settings.ns_clnop = False Then tabella.AddCell(New iTextSharp.text.Phrase(dtgrid.Item(3, i).Value, fontst))

                    var = dtgrid.Item(4, i).Value
                    tabella.AddCell(New iTextSharp.text.Phrase(var.ToString, fontst))
                    If My.Settings.nsclcausale = False Then tabella.AddCell(New iTextSharp.text.Phrase(dtgrid.Item(5, i).Value, fontst))
                    If My.Settings.ns_cltpdoc = False Then tabella.AddCell(New iTextSharp.text.Phrase(dtgrid.Item(6, i).Value, fontst))
                    If My.Settings.ns_clmagdst = False Then tabella.AddCell(New iTextSharp.text.Phrase(dtgrid.Item(7, i).Value, fontst))
                    tabella.AddCell(New iTextSharp.text.Phrase(dtgrid.Item(8, i).Value, fontst))


                    ' Column 9 prints as a day/month/two-digit-year date when it parses as a date,
                    ' and as its plain text otherwise.
                    If IsDate(dtgrid.Item(9, i).Value) = True Then
                        dat = dtgrid.Item(9, i).Value
                        tabella.AddCell(New iTextSharp.text.Phrase(dat.ToString("dd/MM/yy"), fontst))
                    Else
                        tabella.AddCell(New iTextSharp.text.Phrase(dtgrid.Item(9, i).Value.ToString, fontst))
                    End If

                    tabella.AddCell(New iTextSharp.text.Phrase(dtgrid.Item(10, i).Value, fontst))
                    If My.Settings.ns_clcomm = False Then tabella.AddCell(New iTextSharp.text.Phrase(dtgrid.Item(11, i).Value, fontst))
                    tabella.AddCell(New iTextSharp.text.Phrase(dtgrid.Item(12, i).Value, fontst))
                    If My.Settings.ns_cltp = False Then tabella.AddCell(New iTextSharp.text.Phrase(dtgrid.Item(13, i).Value, fontst))
                    If My.Settings.ns_clannt = False Then tabella.AddCell(New iTextSharp.text.Phrase(dtgrid.Item(14, i).Value, fontst))
                    ' Quantity and value are added to totqta and totval and are right-aligned
                    ' (alignment 2) with decimaliqta decimals. For example, decimaliqta 3 turns
                    ' 1234.5 into 1,234.500 under a culture that groups with commas. A cell that
                    ' cannot convert to Double throws here and aborts the whole print.
                    Dim qta As Double = dtgrid.Item(15, i).Value
                    totqta += qta
                    Dim cellatot As iTextSharp.text.pdf.PdfPCell
                    cellatot = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(qta.ToString("N" & decimaliqta), fontst))
                    cellatot.HorizontalAlignment = 2
                    tabella.AddCell(cellatot)
                    Dim viv As Double = dtgrid.Item(16, i).Value
                    totval += viv
                    Dim cellaval As iTextSharp.text.pdf.PdfPCell
                    cellaval = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(viv.ToString("N" & decimaliqta), fontst))
                    cellaval.HorizontalAlignment = 2
                    tabella.AddCell(cellaval)
                    ' The unit price uses decimaliusati decimals, not decimaliqta.
                    If My.Settings.ns_clpz = False Then
                        Dim p As Double = dtgrid.Item(17, i).Value
                        Dim cellavp As iTextSharp.text.pdf.PdfPCell
                        cellavp = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(p.ToString("N" & decimaliusati), fontst))
                        cellavp.HorizontalAlignment = 2
                        tabella.AddCell(cellavp)
                    End If
                    If My.Settings.ns_clrec = False Then tabella.AddCell(New iTextSharp.text.Phrase(dtgrid.Item(18, i).Value, fontst))
                    If My.Settings.ns_cllt = False Then tabella.AddCell(New iTextSharp.text.Phrase(dtgrid.Item(19, i).Value, fontst))
                    ' These Double values go to Phrase directly, so they print with the default
                    ' Double-to-String conversion rather than a fixed number of decimals.
                    If My.Settings.ns_clgcp = False Then
                        Dim gcp As Double = dtgrid.Item(20, i).Value
                        Dim cellagcp As iTextSharp.text.pdf.PdfPCell
                        cellagcp = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(gcp, fontst))
                        cellagcp.HorizontalAlignment = 2
                        tabella.AddCell(cellagcp)
                    End If
                    If My.Settings.ns_clgcd = False Then
                        Dim gcd As Double = dtgrid.Item(21, i).Value
                        Dim cellagcd As iTextSharp.text.pdf.PdfPCell
                        cellagcd = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(gcd, fontst))
                        cellagcd.HorizontalAlignment = 2
                        tabella.AddCell(cellagcd)
                    End If
                    If My.Settings.ns_clum = False Then tabella.AddCell(New iTextSharp.text.Phrase(dtgrid.Item(22, i).Value, fontst))
                    ' Grid column 23 is not printed; the provenance lookup below reads it as the
                    ' year.
                    If My.Settings.ns_clnt = False Then tabella.AddCell(New iTextSharp.text.Phrase(dtgrid.Item(24, i).Value, fontst))
                    If My.Settings.nsclpos = False Then tabella.AddCell(New iTextSharp.text.Phrase(dtgrid.Item(28, i).Value, fontst))
                    If My.Settings.nsclcolli = False Then
                        Dim col As Double = dtgrid.Item(29, i).Value
                        Dim cellacol As iTextSharp.text.pdf.PdfPCell
                        cellacol = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(col, fontst))
                        cellacol.HorizontalAlignment = 2
                        tabella.AddCell(cellacol)
                    End If
                    If My.Settings.nscltarga = False Then tabella.AddCell(New iTextSharp.text.Phrase(dtgrid.Item(30, i).Value, fontst))

                    ' Grid columns 44 and 45 always print with two decimals, whatever decimaliqta
                    ' is.
                    If My.Settings.nscltotale = False Then
                        Dim totv As Double = dtgrid.Item(44, i).Value
                        Dim cellatotv As iTextSharp.text.pdf.PdfPCell
                        cellatotv = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(totv.ToString("N2"), fontst))
                        cellatotv.HorizontalAlignment = 2
                        tabella.AddCell(cellatotv)
                    End If
                    If My.Settings.nscltotsaldo = False Then
                        Dim totp As Double = dtgrid.Item(45, i).Value
                        Dim cellatotp As iTextSharp.text.pdf.PdfPCell
                        cellatotp = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(totp.ToString("N2"), fontst))
                        cellatotp.HorizontalAlignment = 2
                        tabella.AddCell(cellatotp)
                    End If
                    If My.Settings.nasccolpagprod = False Then tabella.AddCell(New iTextSharp.text.Phrase(dtgrid.Item(48, i).Value, fontst))

                End If
            Next
            ' The document is opened only after every row is built. The main table goes in first,
            ' then a one-cell borderless table holding Label10's text.
            document.Open()
            document.Add(tabella)
            Dim tabella2 As iTextSharp.text.pdf.PdfPTable
            tabella2 = New iTextSharp.text.pdf.PdfPTable(1)
            Dim misure2(0) As Single
            misure2(0) = 100
            tabella2.SetWidths(misure2)
            tabella2.HorizontalAlignment = 0
            Dim cella As iTextSharp.text.pdf.PdfPCell
            cella = New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase(Label10.Text))
            cella.Border = 0
            tabella2.AddCell(cella)
            document.Add(tabella2)
            ' Close completes the PDF before Process.Start hands the path to the shell, which
            ' opens it in the default viewer for .pdf files.
            document.Close()
            System.Diagnostics.Process.Start(Application.StartupPath + "/lista_movimenti.pdf")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        Finally
            If Not IsNothing(fs) Then fs.Dispose()
        End Try

    End Sub

    Private Sub AnnoDesercizioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AnnoDesercizioToolStripMenuItem.Click

    End Sub

    ''' <summary>
    ''' A sub-packaging can be chosen only once a packaging key (fkimballo greater than zero) is
    ''' set. The dialog is built for that key. On OK, column 1 of its current row becomes the
    ''' displayed text and column 0 becomes the stored key.
    ''' </summary>
    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles Button14.Click
        If infmagacerca.fkimballo > 0 Then
            Dim scegli_sottoimballo As view_lista_sottoimballi = New view_lista_sottoimballi(infmagacerca.fkimballo)

            If scegli_sottoimballo.ShowDialog = Windows.Forms.DialogResult.OK Then
                txtsottoimb.Text = scegli_sottoimballo.dtgrid.Item(1, scegli_sottoimballo.dtgrid.CurrentCell.RowIndex).Value
                infmagacerca.fk_sottoimballo = scegli_sottoimballo.dtgrid.Item(0, scegli_sottoimballo.dtgrid.CurrentCell.RowIndex).Value
                scegli_sottoimballo = Nothing
            End If
        Else
            MsgBox("Specificare prima l'imballo di riferimento", MsgBoxStyle.Exclamation, "DrateZo")
        End If

    End Sub

    ''' <summary>
    ''' Resets the text and the key together so the two never disagree.
    ''' </summary>
    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click
        txtsottoimb.Text = ""
        infmagacerca.fk_sottoimballo = 0
    End Sub

    Private Sub chksolomoliture_CheckedChanged(sender As Object, e As EventArgs) Handles chksolomoliture.CheckedChanged

    End Sub

    ''' <summary>
    ''' Only administrators may delete, and it takes two Yes answers: one to a backup reminder and
    ''' one to a confirmation that shows the range. The manager receives txtdal.Value and
    ''' txtal.Value. On success the grid is reloaded through filtra_movimenti; on failure only a
    ''' message appears.
    ''' </summary>
    Private Sub RimuoviMovimentiDalAlToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RimuoviMovimentiDalAlToolStripMenuItem.Click
        If info_account.amministratore = False Then
            MsgBox("Attenzione non sei abilitato ad eseguire questa procedura", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
        Dim risp As Integer
        risp = MsgBox("Attenzione prima di esguire questa operazione si raccomanda di eseguire un backup. Vuoi proseguire?", MsgBoxStyle.YesNo, "DrateZo")
        If risp = vbNo Then Exit Sub
        Dim conf As Integer
        conf = MsgBox("Sei sicuro di voler eliminare i movimenti dal " & txtdal.Text & " al " & txtal.Text & "?", MsgBoxStyle.YesNo, "DrateZo")
        If conf = vbNo Then Exit Sub
        Dim mmm As ixtelio.manager_tabella_movimenti_magazzino
        mmm = New ixtelio.manager_tabella_movimenti_magazzino(stringa_di_connesione)
        If mmm.elimina_dal_al(txtdal.Value, txtal.Value) = True Then
            filtra_movimenti()
        Else
            MsgBox("Errore procedura", MsgBoxStyle.Exclamation, "DrateZo")
        End If
        mmm = Nothing
    End Sub

    ''' <summary>
    ''' Both steps run on one open connection, which Finally closes even after an error. If anything
    ''' throws, the list keeps its initial empty value and no container messages appear. Otherwise a
    ''' message box shows each source container from the trace.
    ''' </summary>
    Private Sub GeneraComposizioneOlioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GeneraComposizioneOlioToolStripMenuItem.Click
        Dim connessione As OleDbConnection = New OleDbConnection(stringa_di_connesione)
        Dim elenco_recipienti_di_provenienza As List(Of info_provenienza_recipienti) = New List(Of info_provenienza_recipienti)
        Try
            connessione.Open()
            genera_lotto_parziale_recipente(connessione)

            elenco_recipienti_di_provenienza = recupera_recipienti_e_lotti_di_provenienza(connessione)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        Finally
            connessione.Close()
        End Try
        connessione = Nothing
        If IsNothing(elenco_recipienti_di_provenienza) = False AndAlso elenco_recipienti_di_provenienza.Count > 0 Then
            For i As Integer = 0 To elenco_recipienti_di_provenienza.Count - 1
                MsgBox(elenco_recipienti_di_provenienza(i).recipiente)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Returns lotto_carico for the movement with the given id_magazzino and year. OleDb
    ''' placeholders are positional, so parameters must be added in the order the ? marks appear.
    ''' ExecuteScalar reads the first column of the first row and gives Nothing when no row matches.
    ''' </summary>
    Private Function recupera_lotto_recipiente(ByVal idop As Integer, ByVal annoop As Integer, ByVal connesione As OleDbConnection) As String
        Dim sql As String = "SELECT lotto_carico FROM magazzino WHERE id_magazzino=? AND anno=?"
        Dim cmd As OleDbCommand
        cmd = New OleDbCommand
        cmd.Connection = connesione
        cmd.CommandText = sql
        cmd.Parameters.AddWithValue("?", idop)
        cmd.Parameters.AddWithValue("?", annoop)
        Return cmd.ExecuteScalar
    End Function
    ''' <summary>
    ''' Finds load movements (carico&gt;0) of lot lottorec in the same year, at or before the given
    ''' date and operation number, whose destination container is set and differs from the source
    ''' container. Each hit is stored under its id_operazione_precedente, and its lot is looked up
    ''' from that earlier movement, so the next call on the entry follows the chain one step back.
    ''' Returns Nothing, not an empty list, when no row matches.
    ''' </summary>
    Private Function recupera_info_di_provenienza_del_lotto(ByVal dataop As Date, ByVal numeroopz As Integer, ByVal anno As Integer, ByVal lottorec As String, ByVal connesione As OleDbConnection) As List(Of info_provenienza_recipienti)
        Dim elenco_prov As List(Of info_provenienza_recipienti) = Nothing
        Dim sql As String = "SELECT data_operazione,nop,id_operazione_precedente,anno,fk_recdest,lotto_carico FROM magazzino WHERE data_operazione<=? AND anno=? AND nop <=? AND lotto_carico=? AND fk_recdest>0 AND fk_recdest <> fk_recipiente AND carico>0 ORDER BY nop,anno DESC"
        Dim cmd As OleDbCommand
        cmd = New OleDbCommand
        cmd.CommandText = sql
        cmd.Connection = connesione
        ' Parameters follow the order of the ? marks: date, year, operation number, lot. A Nothing
        ' lot is sent as an empty string.
        cmd.Parameters.Add("?", OleDbType.Date).Value = dataop
        cmd.Parameters.AddWithValue("?", anno)
        cmd.Parameters.AddWithValue("?", numeroopz)
        cmd.Parameters.AddWithValue("?", If(lottorec, ""))
        Dim myread As OleDbDataReader
        myread = cmd.ExecuteReader
        cmd = Nothing
        Dim elenco_origine As List(Of info_provenienza_recipienti) = New List(Of info_provenienza_recipienti)
        If myread.HasRows = True Then
            Do While myread.Read = True
                Dim o As info_provenienza_recipienti = New info_provenienza_recipienti
                o.id_magazzino = myread.Item("id_operazione_precedente")
                o.anno = myread.Item("anno")
                o.recipiente = myread.Item("fk_recdest")
                o.data_operazione = myread.Item("data_operazione")
                o.numero_operazione = myread.Item("nop")

                ' This nested query runs on the same connection while the reader is still open.
                o.lotto_carico = recupera_lotto_recipiente(o.id_magazzino, o.anno, connesione)
                elenco_origine.Add(o)
                o = Nothing
            Loop
            elenco_prov = elenco_origine
        End If
        myread.Close()
        myread = Nothing
        Return elenco_prov
    End Function
    ''' <summary>
    ''' Traces every source movement of the current grid row's lot. Columns 0, 23, 4 and 2 of the
    ''' current row supply id, year, date and operation number. With no current cell, the exception
    ''' reaches the caller's Catch.
    ''' </summary>
    Private Function recupera_recipienti_e_lotti_di_provenienza(ByVal con As OleDbConnection) As List(Of info_provenienza_recipienti)
        '----------------------------------
        'recupero el lotto del movimenti
        '----------------------------------
        Dim elenco_origine As List(Of info_provenienza_recipienti) = Nothing
        Dim lotto_corrente As String = recupera_lotto_recipiente(dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value, dtgrid.Item(23, dtgrid.CurrentCell.RowIndex).Value, con)



        '------------------------------
        'recupero l'elenco dei recipienti di provenienza
        '-------------------------------
        Dim elenco_recipie_no As List(Of info_provenienza_recipienti) = New List(Of info_provenienza_recipienti)
        elenco_recipie_no = recupera_info_di_provenienza_del_lotto(dtgrid.Item(4, dtgrid.CurrentCell.RowIndex).Value, dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value, dtgrid.Item(23, dtgrid.CurrentCell.RowIndex).Value, lotto_corrente, con)
        ' If the lot has no first-level source, the result is Nothing.
        If IsNothing(elenco_recipie_no) Then Return elenco_origine
        '-------------------------------------------------------
        'siamo nmel caso migliore. Il lotto è nel recipiente di origine
        '--------------------------------------------------------

        'codice  per il controlo del cictlo 
        Dim cont As Integer = 0

        Dim elenco_d As List(Of info_provenienza_recipienti)
        Dim bn As Boolean
        ' Worklist expansion: cont walks the list in order. The entry at cont is marked ciclo True
        ' and queried with its own date, number, year and lot, and each new hit is appended with
        ' ciclo False to be expanded later. Example: start with [A,B]. Expanding A appends C; B
        ' and C yield nothing. All three are then marked, and [A,B,C] is returned. Only the
        ' self-match is filtered, so an entry reached by several paths is appended and expanded
        ' again.
        Do
            If elenco_recipie_no(cont).ciclo = False Then
                elenco_recipie_no(cont).ciclo = True
                elenco_d = New List(Of info_provenienza_recipienti)
                elenco_d = recupera_info_di_provenienza_del_lotto(elenco_recipie_no(cont).data_operazione, elenco_recipie_no(cont).numero_operazione, elenco_recipie_no(cont).anno, elenco_recipie_no(cont).lotto_carico, con)
                If IsNothing(elenco_d) = False Then
                    For io As Integer = 0 To elenco_d.Count - 1
                        ' A row that only yields the entry being expanded is skipped.
                        If elenco_d(io).id_magazzino = elenco_recipie_no(cont).id_magazzino AndAlso elenco_d(io).anno = elenco_recipie_no(cont).anno AndAlso elenco_d(io).numero_operazione = elenco_recipie_no(cont).numero_operazione Then Continue For
                        ' A new object is built rather than adding elenco_d(io) itself, so the
                        ' appended entry starts with ciclo set to False.
                        Dim cli As info_provenienza_recipienti = New info_provenienza_recipienti
                        cli.id_magazzino = elenco_d(io).id_magazzino

                        cli.anno = elenco_d(io).anno
                        cli.lotto_carico = elenco_d(io).lotto_carico
                        cli.numero_operazione = elenco_d(io).numero_operazione
                        cli.data_operazione = elenco_d(io).data_operazione
                        cli.recipiente = elenco_d(io).recipiente
                        cli.ciclo = False
                        elenco_recipie_no.Add(cli)
                        cli = Nothing

                    Next

                End If
            End If
            cont = cont + 1
            ' bn stays True only if no entry still has ciclo False, so the loop ends once every
            ' entry has been expanded.
            bn = True
            For i As Integer = 0 To elenco_recipie_no.Count - 1
                If elenco_recipie_no(i).ciclo = False Then bn = False
            Next
        Loop Until bn = True
        ' The list is returned only when it holds entries; otherwise the result stays Nothing.
        If elenco_recipie_no.Count > 0 Then elenco_origine = elenco_recipie_no
        Return elenco_origine
    End Function
End Class
