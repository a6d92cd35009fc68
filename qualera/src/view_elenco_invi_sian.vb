''' <summary>
''' Lists the records returned by manager_tabella_invio_sian in dtgrid. Column 2 holds a file name,
''' which is always resolved against the pathsian folder (or the path_esporta_sian folder) of the
''' azienda record with id 1. Each time the grid is loaded, carica or carica1 writes the rows first
''' and carica_dal_al then opens each listed file to fill in its first date, last date and operation
''' type; this order is required because carica_dal_al reads the file names from the rows just
''' written. Edits to the stato or note cells are saved back through aggiornamento_stato_note. Menu
''' actions delete records and files, copy a file to the export folder, open either folder, or empty
''' the export folder. Every action reads azienda 1 again instead of keeping the folder paths in
''' fields.
''' </summary>
Public Class view_elenco_invi_sian
    Private Sub view_elenco_invi_sian_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Resets the cursor, and Validate commits a cell edit that is still pending when the form
        ' closes.
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Validate()
    End Sub

    Private Sub view_elenco_invi_sian_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The font size is applied before the grid is filled, so the rows are created with the
        ' configured size.
        Me.Font = New Font(Me.Font.FontFamily, My.Settings.dimensione_font)
        ' Loads without a filter first, then fills the Dal, Al and Tipo columns from the files.
        carica()
        carica_dal_al()
    End Sub
    ''' <summary>
    ''' Loads every record with no filter. Any exception is shown in a message box, and the grid is left empty.
    ''' </summary>
    Private Sub carica()
        Try
            ' Clears the grid first, so a failed query leaves it empty instead of showing stale
            ' rows.
            dtgrid.Rows.Clear()
            Dim ds As New List(Of ixtelio.tabella_invio_sian)
            Dim mtt As New ixtelio.manager_tabella_invio_sian(stringa_di_connesione)
            ' Three empty arguments mean no date range and no type filter.
            ds = mtt.elenco_record("", "", "")
            If IsNothing(ds) = False Then
                For f = 0 To ds.Count - 1
                    ' Nine values, one for each grid column: five from the record, three blanks
                    ' that carica_dal_al fills later (Dal, Al, Tipo), and the record's tipo in
                    ' column 8.
                    dtgrid.Rows.Add(ds(f).progressivo, ds(f).data, ds(f).nome_file, ds(f).stato, ds(f).note, "", "", "", ds(f).tipo)
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub
    Private Sub carica1()
        Try
            dtgrid.Rows.Clear()
            Dim ds As New List(Of ixtelio.tabella_invio_sian)
            Dim mtt As New ixtelio.manager_tabella_invio_sian(stringa_di_connesione)
            ' The third argument "A" narrows the query when "Solo anagrafiche" is ticked; the date
            ' boxes are passed as raw text.
            If chksoloanag.Checked = True Then
                ds = mtt.elenco_record(txtdal.Text, txtal.Text, "A")
            Else
                ds = mtt.elenco_record(txtdal.Text, txtal.Text, "")
            End If
            If IsNothing(ds) = False Then
                For f = 0 To ds.Count - 1
                    ' Only the first five columns are filled here. Columns 5-7 come from
                    ' carica_dal_al and column 8 stays empty.
                    dtgrid.Rows.Add(ds(f).progressivo, ds(f).data, ds(f).nome_file, ds(f).stato, ds(f).note)
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub
    Private Sub dtgrid_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellClick
        Try
            ' Only clicks on the file-name column act, and RowIndex >= 0 skips the header row.
            If e.ColumnIndex = 2 AndAlso e.RowIndex >= 0 Then
                Dim tb_azi As New ixtelio.tabella_azienda
                Dim mtb_azi As New ixtelio.manager_tabella_azienda(stringa_di_connesione)
                ' Folder paths are read from the single azienda record with id 1.
                tb_azi.id_azienda = 1
                tb_azi = mtb_azi.dettagli_record(tb_azi)
                If tb_azi.pathsian <> "" Then
                    ' Opens the file with whatever program the shell associates with it.
                    Process.Start(tb_azi.pathsian & "/" & dtgrid.Item(2, e.RowIndex).Value)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore")
        End Try
    End Sub

    Private Sub ToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton1.Click
        Try
            Dim tb_azi As New ixtelio.tabella_azienda
            Dim mtb_azi As New ixtelio.manager_tabella_azienda(stringa_di_connesione)
            tb_azi.id_azienda = 1
            tb_azi = mtb_azi.dettagli_record(tb_azi)

            Dim tb As New ixtelio.tabella_invio_sian
            Dim mtb As New ixtelio.manager_tabella_invio_sian(stringa_di_connesione)
            ' The record is matched by file name only, taken from the row holding the current
            ' cell.
            tb.nome_file = dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value
            ' The file is deleted only after the record delete succeeds, and a missing file is
            ' skipped. Both steps must run before carica1 clears the grid, because they read the
            ' name from the current row.
            If mtb.elimina_record(tb) = True Then
                If System.IO.File.Exists(tb_azi.pathsian & "/" & dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value) = True Then
                    System.IO.File.Delete(tb_azi.pathsian & "/" & dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value)
                End If
                ' Reloads with the current filter rather than the unfiltered list shown at load.
                carica1()
                carica_dal_al()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    Private Sub ToolStripButton2_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton2.Click

    End Sub

    Private Sub btncerca_lotticonf_Click(sender As System.Object, e As System.EventArgs) Handles btncerca_lotticonf.Click
        carica1()
        carica_dal_al()
    End Sub

    Private Sub Button9_Click(sender As System.Object, e As System.EventArgs) Handles Button9.Click
        Try
            ' The period dialog only sets the two date boxes; the grid is reloaded when the search
            ' button is pressed.
            Dim view_periodo2 = New view_periodo()
            ' The dates are copied only when the dialog returns OK, so Cancel leaves the filter
            ' unchanged.
            If view_periodo2.ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtdal.Text = view_periodo2.txtdal.Text
                txtal.Text = view_periodo2.txtal.Text
            End If
            view_periodo2.Dispose()
            view_periodo2 = Nothing
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ToolStripButton3_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton3.Click
        Try
            Dim tb_azi As New ixtelio.tabella_azienda
            Dim mtb_azi As New ixtelio.manager_tabella_azienda(stringa_di_connesione)
            tb_azi.id_azienda = 1
            tb_azi = mtb_azi.dettagli_record(tb_azi)

            If tb_azi.pathsian <> "" Then
                Dim mov_dal As Object
                Dim mov_al As Object

                Dim str As String
                Dim percorso As String
                ' Same path rule as the other actions: pathsian, then "/", then the name in column
                ' 2 of the current row.
                percorso = tb_azi.pathsian & "/" & dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value
                Dim stream1 As System.IO.StreamReader
                stream1 = New System.IO.StreamReader(percorso)
                str = ""
                Dim risultato As New ArrayList

                'ogni riga
                Dim numero_di_movimenti As Integer = 0
                ' Reads all lines into risultato and counts them, so the loop below can tell which
                ' line is the last.
                Do
                    str = stream1.ReadLine()
                    If str IsNot Nothing Then
                        risultato.Add(str)
                        numero_di_movimenti = numero_di_movimenti + 1
                    End If
                Loop While str IsNot Nothing
                stream1.Close()
                Dim data_dal As Object = Nothing
                Dim data_al As Object = Nothing
                Dim giorno_a As Integer
                Dim mese_a As Integer
                Dim anno_a As Integer

                Dim giorno_b As Integer
                Dim mese_b As Integer
                Dim anno_b As Integer
                Dim s As Integer = 0
                For Each riga As String In risultato
                    Dim arr_mova As String()
                    arr_mova = Split(riga, ";")
                    ' Field 3 of the first line gives the start date, and field 3 of the last line
                    ' gives the end date. In a one-line file both come from the same line.
                    If s = 0 Then
                        data_dal = arr_mova(3)
                    End If
                    If s = numero_di_movimenti - 1 Then
                        data_al = arr_mova(3)
                    End If
                    s = s + 1
                Next
                ' Field 3 is read as DDMMYYYY. For example, "05032024" gives day 5, month 3 and
                ' year 2024, which is shown as "05/03/2024". A non-numeric piece fails the Integer
                ' conversion and lands in the Catch.
                giorno_a = Mid(data_dal, 1, 2)
                mese_a = Mid(data_dal, 3, 2)
                anno_a = Mid(data_dal, 5, 4)
                mov_dal = giorno_a.ToString("00") & "/" & mese_a.ToString("00") & "/" & anno_a.ToString("0000")
                giorno_b = Mid(data_al, 1, 2)
                mese_b = Mid(data_al, 3, 2)
                anno_b = Mid(data_al, 5, 4)
                mov_al = giorno_b.ToString("00") & "/" & mese_b.ToString("00") & "/" & anno_b.ToString("0000")
                ' Only shows the range for the current row; the grid is not changed.
                MsgBox("Movimenti Dal " & mov_dal & " Al " & mov_al, MsgBoxStyle.OkOnly, "DrateZo")
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub
    ''' <summary>
    ''' Fills columns 5-7 (Dal, Al, Tipo) by reading each listed file from the pathsian folder. Rows
    ''' whose file is missing are skipped and keep blank cells, and files that cannot be read are
    ''' listed in a message box. With "Solo anagrafiche" ticked, no
    ''' files are read and the three columns are hidden.
    ''' </summary>
    Sub carica_dal_al()
        Try
            ' When the box is unticked, the three columns are shown again before they are filled.
            If chksoloanag.Checked = False Then
                dtgrid.Columns(5).Visible = True
                dtgrid.Columns(6).Visible = True
                dtgrid.Columns(7).Visible = True

                Dim tb_azi As New ixtelio.tabella_azienda
                Dim mtb_azi As New ixtelio.manager_tabella_azienda(stringa_di_connesione)
                tb_azi.id_azienda = 1
                tb_azi = mtb_azi.dettagli_record(tb_azi)

                If tb_azi.pathsian <> "" Then
                    Dim mov_dal As String
                    Dim mov_al As String
                    Dim operazione As String
                    Dim errori As String = ""
                    ' Walks every grid row, so it must run after carica or carica1 has written the
                    ' rows.
                    For f = 0 To dtgrid.Rows.Count - 1
                        Dim percorso As String
                        percorso = tb_azi.pathsian & "/" & dtgrid.Item(2, f).Value
                        ' A missing file skips the row silently. Only read or parse failures are
                        ' collected in errori.
                        If System.IO.File.Exists(percorso) = True Then
                          Try
                            Dim str As String
                            str = ""
                            Dim risultato As New ArrayList

                            'ogni riga
                            Dim numero_di_movimenti As Integer = 0
                            Dim operazione_pr As String = ""
                            Using stream1 As New System.IO.StreamReader(percorso)
                            Do
                                str = stream1.ReadLine()
                                If str IsNot Nothing Then
                                    risultato.Add(str)
                                    numero_di_movimenti = numero_di_movimenti + 1
                                    Dim arr_mova2 As String()
                                    arr_mova2 = Split(str, ";")
                                    ' Field 48 of each line holds the operation code. It is
                                    ' overwritten on every line, so the last line of the file
                                    ' decides the Tipo column. A line with fewer than 49 fields
                                    ' throws, and that row then keeps blank cells.
                                    operazione_pr = arr_mova2(48)
                                End If
                            Loop While str IsNot Nothing
                            End Using

                            ' s counts lines so that the first (s = 0) and the last (s =
                            ' numero_di_movimenti - 1) can be picked out.
                            Dim s As Integer = 0
                            s = 0
                            Dim data_dal As Object = Nothing
                            Dim data_al As Object = Nothing
                            For Each riga As String In risultato
                                Dim arr_mova As String()
                                arr_mova = Split(riga, ";")
                                If s = 0 Then
                                    data_dal = arr_mova(3)
                                End If
                                If s = numero_di_movimenti - 1 Then
                                    data_al = arr_mova(3)
                                End If
                                s = s + 1
                            Next
                            Dim giorno_a As Integer
                            Dim mese_a As Integer
                            Dim anno_a As Integer
                            Dim giorno_b As Integer
                            Dim mese_b As Integer
                            Dim anno_b As Integer

                            ' Same DDMMYYYY split as in ToolStripButton3_Click. Column 5 is
                            ' written as soon as it is ready, so an error in the end date still
                            ' leaves the start date shown.
                            giorno_a = Mid(data_dal, 1, 2)
                            mese_a = Mid(data_dal, 3, 2)
                            anno_a = Mid(data_dal, 5, 4)
                            mov_dal = giorno_a.ToString("00") & "/" & mese_a.ToString("00") & "/" & anno_a.ToString("0000")
                            dtgrid.Item(5, f).Value = mov_dal
                            giorno_b = Mid(data_al, 1, 2)
                            mese_b = Mid(data_al, 3, 2)
                            anno_b = Mid(data_al, 5, 4)
                            mov_al = giorno_b.ToString("00") & "/" & mese_b.ToString("00") & "/" & anno_b.ToString("0000")
                            dtgrid.Item(6, f).Value = mov_al
                            operazione = operazione_pr
                            ' Only "I" and "C" are translated. Any other code leaves the Tipo cell
                            ' as it was.
                            If operazione = "I" Then
                                dtgrid.Item(7, f).Value = "INSERIMENTO"
                            End If
                            If operazione = "C" Then
                                dtgrid.Item(7, f).Value = "CANCELLAZIONE"
                            End If
                          Catch ex_riga As Exception
                            ' The per-row Try lets one bad file be reported without stopping the
                            ' other rows, and each failure adds one "name: message" line.
                            errori = errori & dtgrid.Item(2, f).Value & ": " & ex_riga.Message & vbCrLf
                          End Try
                        End If
                    Next
                    ' All failures are shown together in one message after the loop.
                    If errori <> "" Then
                        MsgBox(errori, MsgBoxStyle.Exclamation, "DrateZo")
                    End If
                End If
            Else
                ' In anagrafiche-only mode no file is opened, and the three file-derived columns
                ' are hidden.
                dtgrid.Columns(5).Visible = False
                dtgrid.Columns(6).Visible = False
                dtgrid.Columns(7).Visible = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    Private Sub view_elenco_invi_sian_LocationChanged(sender As Object, e As System.EventArgs) Handles Me.LocationChanged

    End Sub

    Private Sub dtgrid_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub

    Private Sub dtgrid_CellEndEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellEndEdit
        ' Validate commits the edited value to the cell before it is read below.
        Me.Validate()
        ' Column 3 is stato. The whole row is sent, so stato and note are saved together.
        If e.ColumnIndex = 3 Then
            Try
                Dim tb As New ixtelio.tabella_invio_sian
                tb.progressivo = dtgrid.Item(0, e.RowIndex).Value
                tb.data = dtgrid.Item(1, e.RowIndex).Value
                tb.stato = dtgrid.Item(3, e.RowIndex).Value
                tb.note = dtgrid.Item(4, e.RowIndex).Value
                tb.nome_file = dtgrid.Item(2, e.RowIndex).Value
                Dim mtb As New ixtelio.manager_tabella_invio_sian(stringa_di_connesione)
                mtb.aggiornamento_stato_note(tb)
                tb = Nothing
                mtb = Nothing
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            End Try
        End If
        ' Column 4 is note, and it is saved with the same call as stato.
        If e.ColumnIndex = 4 Then
            Try
                Dim tb As New ixtelio.tabella_invio_sian
                tb.progressivo = dtgrid.Item(0, e.RowIndex).Value
                tb.data = dtgrid.Item(1, e.RowIndex).Value
                tb.stato = dtgrid.Item(3, e.RowIndex).Value
                tb.note = dtgrid.Item(4, e.RowIndex).Value
                tb.nome_file = dtgrid.Item(2, e.RowIndex).Value
                Dim mtb As New ixtelio.manager_tabella_invio_sian(stringa_di_connesione)
                mtb.aggiornamento_stato_note(tb)
                tb = Nothing
                mtb = Nothing
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            End Try
        End If
    End Sub

    Private Sub SalvaInToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SalvaInToolStripMenuItem.Click
        Try
            Dim tb_azi As New ixtelio.tabella_azienda
            Dim mtb_azi As New ixtelio.manager_tabella_azienda(stringa_di_connesione)
            tb_azi.id_azienda = 1
            tb_azi = mtb_azi.dettagli_record(tb_azi)
            ' Both the source and the export folder must be set. Otherwise the user is asked to
            ' set the download path.
            If tb_azi.pathsian <> "" And tb_azi.path_esporta_sian <> "" Then
                ' Copies the current row's file under the same name into path_esporta_sian; the
                ' record and the source file are left as they are.
                FileSystem.FileCopy(tb_azi.pathsian & "/" & dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value, tb_azi.path_esporta_sian & "/" & dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value)
                MsgBox("Esportazione avvenuta con successo", MsgBoxStyle.Information, "DrateZo")
            Else
                MsgBox("Specificare il percorso di scarico file", MsgBoxStyle.Exclamation, "DrateZo")
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    Private Sub EliminaDaCartellaTemporaneaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EliminaDaCartellaTemporaneaToolStripMenuItem.Click
        Try
            Dim tb_azi As New ixtelio.tabella_azienda
            Dim mtb_azi As New ixtelio.manager_tabella_azienda(stringa_di_connesione)
            tb_azi.id_azienda = 1
            tb_azi = mtb_azi.dettagli_record(tb_azi)

            Dim tb As New ixtelio.tabella_invio_sian
            Dim mtb As New ixtelio.manager_tabella_invio_sian(stringa_di_connesione)
            tb.nome_file = dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value
            ' Works only on the export folder. The database record and the file in pathsian are
            ' not touched.
            If System.IO.File.Exists(tb_azi.path_esporta_sian & "/" & dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value) = True Then
                System.IO.File.Delete(tb_azi.path_esporta_sian & "/" & dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value)
                MsgBox("Eliminazione avvenuta con successo", MsgBoxStyle.Information, "DrateZo")
            Else
                MsgBox("File non trovato", MsgBoxStyle.Exclamation, "DrateZo")
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    Private Sub CartellaPrincipleToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CartellaPrincipleToolStripMenuItem.Click

    End Sub

    Private Sub CartellaTemporaneaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CartellaTemporaneaToolStripMenuItem.Click

    End Sub

    Private Sub ApriToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ApriToolStripMenuItem.Click
        Dim tb_azi As New ixtelio.tabella_azienda
        Dim mtb_azi As New ixtelio.manager_tabella_azienda(stringa_di_connesione)
        tb_azi.id_azienda = 1
        tb_azi = mtb_azi.dettagli_record(tb_azi)
        If tb_azi.path_esporta_sian <> "" Then
            ' Opens the export folder in the shell; nothing happens if it is not set.
            Process.Start(tb_azi.path_esporta_sian)
        End If
        mtb_azi = Nothing
        tb_azi = Nothing
    End Sub

    Private Sub LibaeraToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles LibaeraToolStripMenuItem.Click
        ' Asks for confirmation, because every file in the export folder is removed.
        Dim messaggio As Integer = MsgBox("Sei sicuro di voler rimuovere tutti i file dalla cartella temporanea?", MsgBoxStyle.YesNo, "DrateZo")
        If messaggio = vbYes Then
            Dim directory As String
            Dim tb_azi As New ixtelio.tabella_azienda
            Dim mtb_azi As New ixtelio.manager_tabella_azienda(stringa_di_connesione)
            tb_azi.id_azienda = 1
            tb_azi = mtb_azi.dettagli_record(tb_azi)
            If tb_azi.path_esporta_sian <> "" Then
                directory = tb_azi.path_esporta_sian
                ' Empties the export folder only if its path is set.
                SvuotaDir(directory)
            End If
            mtb_azi = Nothing
            tb_azi = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Deletes only the files directly inside the folder. Subfolders and their contents stay. A
    ''' file that cannot be deleted throws, and the exception stops the loop and passes to the
    ''' caller.
    ''' </summary>
    Public Sub SvuotaDir(directory As String)
        Dim fileInfo As IO.FileInfo
        Dim dirInfo As New IO.DirectoryInfo(directory)

        ' Cancella il contenuto della cartella 'Temp'
        For Each fileInfo In dirInfo.GetFiles()
            ' Files deleted before a failure stay deleted.
            fileInfo.Delete()
        Next
    End Sub

    Private Sub ApriToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles ApriToolStripMenuItem1.Click
        Dim tb_azi As New ixtelio.tabella_azienda
        Dim mtb_azi As New ixtelio.manager_tabella_azienda(stringa_di_connesione)
        tb_azi.id_azienda = 1
        tb_azi = mtb_azi.dettagli_record(tb_azi)
        If tb_azi.pathsian <> "" Then
            ' Opens the pathsian folder in the shell.
            Process.Start(tb_azi.pathsian)
        End If
        mtb_azi = Nothing
        tb_azi = Nothing
    End Sub

    Private Sub SelezionaTuttoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SelezionaTuttoToolStripMenuItem.Click
        ' Selects every row, so the delete-selected action below then applies to the whole list.
        dtgrid.SelectAll()
    End Sub

    Private Sub DeselezionaTuttoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DeselezionaTuttoToolStripMenuItem.Click
        dtgrid.ClearSelection()
    End Sub

    Private Sub EliminaRigheSelezionateToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EliminaRigheSelezionateToolStripMenuItem.Click
        Try
            ' The number of selected rows is fixed before the loop starts.
            Dim righe As Integer = dtgrid.Rows.GetRowCount(DataGridViewElementStates.Selected)
            Dim tb_azi As New ixtelio.tabella_azienda
            Dim mtb_azi As New ixtelio.manager_tabella_azienda(stringa_di_connesione)
            tb_azi.id_azienda = 1
            tb_azi = mtb_azi.dettagli_record(tb_azi)
            ' Each selected row is handled by its position in SelectedRows, taking the file name
            ' from column 2.
            For f = 0 To righe - 1

                Dim tb As New ixtelio.tabella_invio_sian
                Dim mtb As New ixtelio.manager_tabella_invio_sian(stringa_di_connesione)
                tb.nome_file = dtgrid.SelectedRows(f).Cells(2).Value
                ' Uses elimina_record_elenco instead of elimina_record, and deletes the file in
                ' pathsian only when the record delete returns True.
                If mtb.elimina_record_elenco(tb) = True Then
                    If System.IO.File.Exists(tb_azi.pathsian & "/" & dtgrid.SelectedRows(f).Cells(2).Value) = True Then
                        System.IO.File.Delete(tb_azi.pathsian & "/" & dtgrid.SelectedRows(f).Cells(2).Value)
                    End If
                End If
                tb = Nothing
                mtb = Nothing
            Next
            ' Reloads with the current filter, then refills the file-derived columns.
            carica1()
            carica_dal_al()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            ' Reloads after an error as well, so the grid shows the rows left after any deletes
            ' that did succeed.
            carica1()
            carica_dal_al()
        End Try
    End Sub

End Class
