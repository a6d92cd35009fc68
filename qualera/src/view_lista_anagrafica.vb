' Searches the anagrafica table, shows the matches in dtgrid and lets the user pick one, print the
' list, delete a row, open related windows, or write the flagged rows to an export text file. The
' search options are restored from My.Settings on load and saved back when the form closes.
' carica_anagrafica reads those options from the radio buttons and check boxes, queries through
' manager_tabella_anagrafica and fills the grid by column position. The export, delete and menu
' actions read the grid back by the same column indexes, so changing the order in the Rows.Add
' call breaks them.
Imports ixtelio
Public Class view_lista_anagrafica
    ''' <summary>
    ''' Set by the caller before the form loads; when it is not empty, Load puts it in txtcerca and
    ''' runs the search at once.
    ''' </summary>
    Public stringadacercare As String
    ''' <summary>
    ''' Last list returned by the search, kept for the print button; it is Nothing when the last
    ''' query returned Nothing.
    ''' </summary>
    Dim lstampa As New List(Of tabella_anagrafica)
    Private Sub view_lista_anagrafica_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Stores the state of each search option so the next opening of the form starts with the
        ' same choices; Save persists them and Reload reads the stored values back.
        My.Settings.cerca_anagrafica_per_codice = rbcodice.Checked
        My.Settings.cerca_anagrafica_per_denominazione = rbdenominazione.Checked
        My.Settings.cerca_anagrafica_per_citta = rbcitta.Checked
        My.Settings.cerca_anagrafica_per_piva = rbpiva.Checked
        My.Settings.cerca_anagrafica_per_cf = rbcf.Checked
        My.Settings.voci_anagrafica_che_iniziano = rbinizia.Checked
        My.Settings.voci_anagrafica_che_contengono = rbcontengono.Checked
        My.Settings.voci_anagrafica_che_finiscono = rbfiniscono.Checked
        My.Settings.clienti = rbcliente.Checked
        My.Settings.fornitori = rbfornitori.Checked
        My.Settings.trasportatori = rbtrasportatori.Checked
        My.Settings.entrambi = rbentrambi.Checked
        My.Settings.Save()
        My.Settings.Reload()
    End Sub

    Private Sub view_lista_anagrafica_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape releases the form through Dispose without setting a DialogResult.
            Me.Dispose()
        End If
    End Sub

    Private Sub view_lista_anagrafica_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        ' Keeps the current font family and applies only the size taken from settings.
        Me.Font = New Font(Font.FontFamily, My.Settings.dimensione_font)
        rbcodice.Checked = My.Settings.cerca_anagrafica_per_codice
        rbdenominazione.Checked = My.Settings.cerca_anagrafica_per_denominazione
        rbcitta.Checked = My.Settings.cerca_anagrafica_per_citta
        rbpiva.Checked = My.Settings.cerca_anagrafica_per_piva
        rbcf.Checked = My.Settings.cerca_anagrafica_per_cf
        rbinizia.Checked = My.Settings.voci_anagrafica_che_iniziano
        rbcontengono.Checked = My.Settings.voci_anagrafica_che_contengono
        rbfiniscono.Checked = My.Settings.voci_anagrafica_che_finiscono
        rbcliente.Checked = My.Settings.clienti
        rbfornitori.Checked = My.Settings.fornitori
        rbtrasportatori.Checked = My.Settings.trasportatori
        rbentrambi.Checked = My.Settings.entrambi

        ' A Nothing string compares equal to "" in Visual Basic, so an unset stringadacercare
        ' triggers no search.
        If stringadacercare <> "" Then
            txtcerca.Text = stringadacercare
            carica_anagrafica()
        End If

    End Sub
    Private Sub carica_anagrafica()
        ' DoEvents lets the wait cursor paint before the blocking query runs.
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Dim listavoci As New List(Of tabella_anagrafica)
        Dim manager As New manager_tabella_anagrafica(stringa_di_connesione)
        Dim r As New tabella_anagrafica
        Dim tipo_cerca As manager_tabella_anagrafica.cerca_per
        Dim tipo_voci As manager_tabella_anagrafica.voci
        ' The search field and the text are chosen by whichever option is checked; the text goes
        ' into the matching property of the template record r. If several checks are true, the
        ' last one tested wins.
        If rbcodice.Checked Then
            tipo_cerca = manager_tabella_anagrafica.cerca_per.codice
            r.codice = txtcerca.Text
        End If
        If rbdenominazione.Checked Then
            tipo_cerca = manager_tabella_anagrafica.cerca_per.denominazione
            r.denominazione = txtcerca.Text
        End If
        If rbcitta.Checked Then
            tipo_cerca = manager_tabella_anagrafica.cerca_per.citta
            r.citta = txtcerca.Text
        End If
        If rbpiva.Checked Then
            tipo_cerca = manager_tabella_anagrafica.cerca_per.partita_iva
            r.partita_iva = txtcerca.Text
        End If
        If rbcf.Checked Then
            tipo_cerca = manager_tabella_anagrafica.cerca_per.codice_fiscale
            r.codice_fiscale = txtcerca.Text
        End If
        ' The match mode tells the manager whether the text must start, be contained in, or end
        ' the chosen field.
        If rbinizia.Checked Then
            tipo_voci = manager_tabella_anagrafica.voci.inizia
        End If
        If rbcontengono.Checked Then
            tipo_voci = manager_tabella_anagrafica.voci.contiene
        End If
        If rbfiniscono.Checked Then
            tipo_voci = manager_tabella_anagrafica.voci.finisce
        End If
        Dim tipo_ricerca As manager_tabella_anagrafica.tipo_anagrafica
        ' The type filter defaults to entrambi, and each checked option overwrites it in turn, so
        ' the last checked one in this sequence decides.
        tipo_ricerca = manager_tabella_anagrafica.tipo_anagrafica.entrambi
        If rbcliente.Checked Then tipo_ricerca = manager_tabella_anagrafica.tipo_anagrafica.cliente
        If rbfornitori.Checked Then tipo_ricerca = manager_tabella_anagrafica.tipo_anagrafica.fornitore
        If rbtrasportatori.Checked Then tipo_ricerca = manager_tabella_anagrafica.tipo_anagrafica.trasportatore
        If rbtecnici.Checked Then tipo_ricerca = manager_tabella_anagrafica.tipo_anagrafica.tecnici
        If rbentrambi.Checked Then tipo_ricerca = manager_tabella_anagrafica.tipo_anagrafica.entrambi
        If rbdavalidare.Checked Then tipo_ricerca = manager_tabella_anagrafica.tipo_anagrafica.davalidare
        If rbdaexsp.Checked Then tipo_ricerca = manager_tabella_anagrafica.tipo_anagrafica.da_esportare_SIAN

        ' The template also carries the current year and the three document check boxes as extra
        ' filters for elenco_record.
        r.anno = My.Settings.anno_esercizio_incorso
        r.emette_fattura = chkft.Checked
        r.autofattura = chkautoft.Checked
        r.ricevuta_fiscale = chkric.Checked

        listavoci = manager.elenco_record(r, tipo_cerca, tipo_voci, tipo_ricerca)
        ' The counter and the grid are reset before the result is checked, so a Nothing result
        ' leaves an empty grid and a count of zero.
        tlsntrovati.Text = 0
        dtgrid.Rows.Clear()
        Dim i As Integer
        If Not IsNothing(listavoci) Then


            lstampa = listavoci
            tlsntrovati.Text = listavoci.Count
            For i = 0 To listavoci.Count - 1
                ' Column order: 0 id, 1 codice, 2 denominazione, 3 indirizzo, 4 citta, 5
                ' partita_iva, 6 codice_fiscale, 7 plafon, 8 plafon_speso, 9 plafon_disponobile,
                ' 10 stato_ditta, 11 esportato, 12 id_paese, 13 provincia, 14 comune, 15 selection
                ' flag (always True here), 16 codice_fattureelettronica, 17
                ' esporta_sian_come_cdo_fisc.
                dtgrid.Rows.Add(listavoci(i).id_anagrafica, listavoci(i).codice, listavoci(i).denominazione, listavoci(i).indirizzo, listavoci(i).citta, listavoci(i).partita_iva, listavoci(i).codice_fiscale, listavoci(i).plafon, listavoci(i).plafon_speso, listavoci(i).plafon_disponobile, listavoci(i).stato_ditta, listavoci(i).esportato, listavoci(i).id_paese, listavoci(i).codice_provincia, listavoci(i).codice_comune, True, listavoci(i).codice_fattureelettronica, listavoci(i).esporta_sian_come_cdo_fisc)
            Next
            If listavoci.Count > 0 Then
                dtgrid.Focus()
            End If
        Else
            lstampa = Nothing
        End If

        Dim trovato_negativo As Boolean = False
        ' Column 9 holds the remaining plafon; each row with a numeric value below zero turns red,
        ' for example a value of -150.5, and one warning box is shown after the loop however many
        ' rows are red.
        For i = 0 To dtgrid.Rows.Count - 1
            If IsNumeric(dtgrid(9, i).Value) Then
                Dim pla As Double = dtgrid(9, i).Value
                If pla < 0.0 Then
                    dtgrid.Rows(i).DefaultCellStyle.BackColor = Color.Red
                    trovato_negativo = True
                End If
            End If
        Next
        If trovato_negativo Then
            MsgBox("Attenzione sono state rilevate anomalie sul plafon della dichiarazione d'intendo", MsgBoxStyle.Critical, "DrateZo")
        End If
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub txtcerca_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcerca.KeyDown
        If e.KeyCode = Keys.Enter Then
            carica_anagrafica()
        End If
        If e.KeyCode = Keys.Down Then
            dtgrid.Focus()
        End If
    End Sub

    Private Sub dtgrid_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
        ' On a modal form, setting DialogResult closes it and returns OK to the caller.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub txtcerca_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcerca.TextChanged

    End Sub

    Private Sub dtgrid_EditingControlShowing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dtgrid.EditingControlShowing

    End Sub

    Private Sub dtgrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtgrid.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Handled stops the grid from moving to the next row on Enter, so the row that is
            ' current when Enter is pressed stays selected.
            e.Handled = True
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub rbcitta_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbcitta.CheckedChanged

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Validate runs validation on the focused control first, so a change just made in a grid
        ' cell is committed before the column 15 flags are read.
        Me.Validate()
        Try
            Dim rr As Integer
            rr = MsgBox("Sei sicuro di voler procedere", MsgBoxStyle.YesNo, "DrateZo")
            If rr = MsgBoxResult.No Then Exit Sub

            ' The whole export stops if any flagged row has an empty codice in column 1; no file
            ' or record is written in that case.
            Dim trovato_vuoto = False
            For i = 0 To dtgrid.RowCount - 1
                If dtgrid.Item(15, i).Value = True Then
                    If dtgrid.Item(1, i).Value = "" Then
                        trovato_vuoto = True
                    End If

                End If
            Next
            If trovato_vuoto = True Then
                MsgBox("Non puoi proseguire per mancanza del codice", MsgBoxStyle.Critical, "DrateZo")
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            Dim tazienda As New tabella_azienda
            Dim mazienda As New manager_tabella_azienda(stringa_di_connesione)
            ' Company data is always read from the record with id 1, which supplies the
            ' partita_iva for the file name and the lines, and pathsian for the folder.
            tazienda.id_azienda = 1
            tazienda = mazienda.dettagli_record(tazienda)
            Dim data = Date.Today

            Dim invio_sian As New tabella_invio_sian
            Dim mmanager_invio_sian As New manager_tabella_invio_sian(stringa_di_connesione)
            With invio_sian
                .data = Date.Today
                ' The progressive number is requested for today and type "A"; the record is stored
                ' before the file is written.
                .progressivo = mmanager_invio_sian.contatore_numero_operazione(.data, "A")
                .tipo = "A"
            End With
            Dim datastring As String = data.Year & data.Month.ToString("00") & data.Day.ToString("00")
            ' Example: with progressivo 7 the name is the company partita_iva, then the date as
            ' yyyyMMdd, then 00007, then _ANAGFCTO.txt, joined by underscores.
            Dim nome_file As String = tazienda.partita_iva & "_" & datastring & "_" & invio_sian.progressivo.ToString("00000") & "_ANAGFCTO.txt"
            invio_sian.nome_file = nome_file
            mmanager_invio_sian.inserimento_record(invio_sian)
            invio_sian = Nothing
            invio_sian = Nothing

            Dim ccontenuto As String = ""

            For i = 0 To dtgrid.RowCount - 1
                ' Each flagged row becomes one line of fields separated by semicolons. Fields are
                ' padded to fixed widths, and a value longer than its width is kept whole, because
                ' PadRight never truncates.
                If dtgrid.Item(15, i).Value = True Then
                    Dim rigo As String = ""
                    rigo = tazienda.partita_iva.ToString.PadRight(16)
                    rigo &= ";" & dtgrid.Item(10, i).Value.ToString.PadRight(2)
                    ' For stato_ditta "IT", the tax id is the partita_iva unless it is empty or
                    ' column 17 is True, in which case the codice_fiscale is used. Any other state
                    ' writes 16 blanks.
                    If dtgrid.Item(10, i).Value.ToString = "IT" Then
                        If dtgrid.Item(17, i).Value = False Then
                            If dtgrid.Item(5, i).Value <> "" Then
                                rigo &= ";" & dtgrid.Item(5, i).Value.ToString.PadRight(16)
                            Else
                                rigo &= ";" & dtgrid.Item(6, i).Value.ToString.PadRight(16)
                            End If
                        Else
                            rigo &= ";" & dtgrid.Item(6, i).Value.ToString.PadRight(16)
                        End If
                    Else
                        rigo &= ";                "
                    End If
                    Dim cu As Integer
                    ' A numeric codice is written as ten digits, so "123" becomes 0000000123. A
                    ' codice that is not numeric, such as "AB1", becomes 0000000000.
                    If IsNumeric(dtgrid.Item(1, i).Value) Then
                        cu = Convert.ToInt32(dtgrid.Item(1, i).Value)
                    Else
                        cu = 0
                    End If
                    rigo &= ";" & cu.ToString("0000000000")
                    rigo &= ";" & dtgrid.Item(2, i).Value.ToString.PadRight(150)
                    rigo &= ";" & dtgrid.Item(3, i).Value.ToString.PadRight(150)
                    ' When id_paese is "IT", this field is two blanks. Otherwise it repeats the
                    ' column 10 value padded to two characters.
                    If dtgrid.Item(12, i).Value = "IT" Then
                        rigo &= ";  "
                    Else
                        rigo &= ";" & dtgrid.Item(10, i).Value.ToString.PadRight(2)
                    End If

                    rigo &= ";" & dtgrid.Item(13, i).Value.ToString.PadRight(3)
                    rigo &= ";" & dtgrid.Item(14, i).Value.ToString.PadRight(3)
                    rigo &= ";"
                    ccontenuto &= rigo & vbNewLine
                End If

            Next
            ' Rebuilds the text without empty lines and without a trailing newline. If no row is
            ' flagged, the content is empty and the file is created empty.
            Dim ary As String() = Split(ccontenuto, vbNewLine)
            Dim nuovocontenuto = ""
            For k As Integer = 0 To ary.Count - 1
                If ary(k) <> "" Then
                    If k = 0 Then
                        nuovocontenuto &= ary(k)
                    Else
                        nuovocontenuto &= vbNewLine & ary(k)
                    End If

                End If
            Next

            Dim fs As IO.FileStream = IO.File.Create(tazienda.pathsian & "/" & nome_file)
            ' GetBytes returns only the encoded text. The byte-order mark enabled in the
            ' constructor is not written, because it is only returned by GetPreamble.
            Dim info As Byte() = New System.Text.UTF8Encoding(True).GetBytes(nuovocontenuto)
            fs.Write(info, 0, info.Length)
            fs.Close()
            ' Each flagged row is marked as exported through its id in column 0. A fresh manager
            ' is made for each row.
            For i = 0 To dtgrid.RowCount - 1
                If dtgrid.Item(15, i).Value = True Then
                    Dim myanagrafica As New manager_tabella_anagrafica(stringa_di_connesione)
                    Dim tanagrafica As New tabella_anagrafica
                    tanagrafica.id_anagrafica = dtgrid.Item(0, i).Value
                    ' The row is flagged as exported in the database only once the file is written.
                    myanagrafica.aggiornamento_record_esportato(tanagrafica)

                    myanagrafica = Nothing
                    tanagrafica = Nothing
                End If
            Next
            ' The form closes as soon as the export completes. Any exception raised above is shown
            ' in a message box instead, and the form stays open.
            Me.Dispose()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub rbdaexsp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbdaexsp.CheckedChanged
        ' The hidden "Esporta Sian" panel exports every listed row, so it shows with the subjects still to export.
        Panel5.Visible = rbdaexsp.Checked
    End Sub

    Private Sub rbtrasportatori_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtrasportatori.Click

    End Sub

    Private Sub dtgrid_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub

    Private Sub SituazionePedaneToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SituazionePedaneToolStripMenuItem.Click
        ' Uses the id of the row holding the current cell; with no rows there is none.
        If IsNothing(dtgrid.CurrentCell) Then Exit Sub
        ' Opens the pedane window without waiting for it, passing the id of the current row.
        Dim view As New view_lista_anagrafica_pedane(dtgrid(0, dtgrid.CurrentCell.RowIndex).Value)
        view.Show()
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        ' Prints the list from the last search rather than the grid, so rows removed from the grid
        ' by a delete are still printed.
        If Not IsNothing(lstampa) Then
            stampa_anagrafica(lstampa)
        End If

    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkft.CheckedChanged

    End Sub

    Private Sub AssociaTargheToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AssociaTargheToolStripMenuItem.Click
        If IsNothing(dtgrid.CurrentCell) Then Exit Sub
        ' Opens the targhe window modally for the id of the current row.
        Dim view_targa As New view_targhe(dtgrid(0, dtgrid.CurrentCell.RowIndex).Value)
        view_targa.ShowDialog()
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        ' Closes this list before opening the anagrafica form modally.
        Me.Dispose()
        Dim view As New view_anagrafica
        view.ShowDialog()
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        ' Only rows with a positive id are deleted. The grid row is removed only when the database
        ' delete reports success. With no rows there is no current cell, and nothing to delete.
        If IsNothing(dtgrid.CurrentCell) Then Exit Sub
        If dtgrid(0, dtgrid.CurrentCell.RowIndex).Value > 0 Then
            Dim manager As New manager_tabella_anagrafica(stringa_di_connesione)
            Dim r As New tabella_anagrafica
            r.id_anagrafica = dtgrid(0, dtgrid.CurrentCell.RowIndex).Value
            If manager.elimina_record(r) Then
                dtgrid.Rows.Remove(dtgrid.CurrentRow)
            End If
            manager = Nothing
            r = Nothing
        End If
    End Sub
End Class
