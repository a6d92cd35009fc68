''' <summary>
''' Shows one employee's clock-in records for a chosen month in a grid with one row per day, lets
''' the user open, delete and print them, and totals ordinary, overtime and absence time.
''' conteggio_giorni_mese must run before carica_timbrature: the first builds the day rows (column 0
''' id, column 1 date), and the second only writes into rows whose date matches a stored record. The
''' month comes from DateTimePicker1 and the employee from info_anagrafica, which Button1 fills from
''' a selection dialog; an id of 0 there means no employee is chosen. Deleting a record or changing
''' the month rebuilds the rows and reloads, while Button2 reloads into the existing rows.
''' </summary>
Public Class view_lista_timbrature

    ''' <summary>
    ''' Employee whose records are shown. It is replaced only when the lookup in Button1_Click
    ''' returns a record, and set to Nothing when the form closes.
    ''' </summary>
    Dim info_anagrafica As New ixtelio.tabella_dipendenti
    ''' <summary>
    ''' Fetches the picked month's records for info_anagrafica.id and copies each into the grid row
    ''' whose column 1 date equals its data. Column 0 gets the record id, 2 to 9 the four in/out
    ''' pairs, 10 to 12 the ordinary, overtime and absence times as HH:mm, and 13 the year; a value
    ''' that is not a date leaves an empty cell. Rows with no matching record are not touched, so
    ''' they keep what they held before. The totals restart at 00:00 on each call and stay there
    ''' when elenco_record returns Nothing.
    ''' </summary>
    Public Sub carica_timbrature()

        txttotord.Text = "00:00"
        txttotstrord.Text = "00:00"
        txttotass.Text = "00:00"
        Dim MANAGER As New ixtelio.manager_tabella_timbratura_dipendenti(stringa_di_connesione)

        Dim ts_e As New List(Of ixtelio.tabella_timbratura_dipendenti)

        Dim datamese = DateTimePicker1.Value
        Dim gioni_max As Integer = Date.DaysInMonth(datamese.Year, datamese.Month)

        ' The range runs from the 1st to the last day of the picked month: February 2024 gives
        ' 1 February 2024 to 29 February 2024, whatever the current culture.
        ts_e = MANAGER.elenco_record(New Date(datamese.Year, datamese.Month, 1), New Date(datamese.Year, datamese.Month, gioni_max), info_anagrafica.id)
        If Not IsNothing(ts_e) Then
            Dim tot_ord_m As Integer = 0
            Dim tot_ord_o As Integer = 0
            Dim tot_str_m As Integer = 0
            Dim tot_str_o As Integer = 0
            Dim tot_ass_m As Integer = 0
            Dim tot_ass_o As Integer = 0
            ' Each record is compared with every row, so the work grows with records times days; a
            ' record whose date matches no row is skipped.
            For i As Integer = 0 To ts_e.Count - 1
                For c As Integer = 0 To dtgrid.RowCount - 1
                    If ts_e(i).data = dtgrid.Item(1, c).Value Then
                        dtgrid.Item(0, c).Value = ts_e(i).id_timbratura
                        If IsDate(ts_e(i).entrata_1) Then
                            Dim vent1 As Date = ts_e(i).entrata_1
                            dtgrid.Item(2, c).Value = vent1.ToString("HH:mm")
                        Else
                            dtgrid.Item(2, c).Value = ""
                        End If
                        If IsDate(ts_e(i).uscita_1) Then
                            Dim vuscita1 As Date = ts_e(i).uscita_1
                            dtgrid.Item(3, c).Value = vuscita1.ToString("HH:mm")
                        Else
                            dtgrid.Item(3, c).Value = ""
                        End If
                        If IsDate(ts_e(i).entrata_2) Then
                            Dim ventrata2 As Date = ts_e(i).entrata_2
                            dtgrid.Item(4, c).Value = ventrata2.ToString("HH:mm")
                        Else
                            dtgrid.Item(4, c).Value = ""
                        End If
                        If IsDate(ts_e(i).uscita_2) Then
                            Dim vuscita2 As Date = ts_e(i).uscita_2
                            dtgrid.Item(5, c).Value = vuscita2.ToString("HH:mm")
                        Else
                            dtgrid.Item(5, c).Value = ""
                        End If
                        If IsDate(ts_e(i).entrata_3) Then
                            Dim ventrata3 As Date = ts_e(i).entrata_3
                            dtgrid.Item(6, c).Value = ventrata3.ToString("HH:mm")
                        Else
                            dtgrid.Item(6, c).Value = ""
                        End If
                        If IsDate(ts_e(i).uscita_3) Then
                            Dim vuscita3 As Date = ts_e(i).uscita_3
                            dtgrid.Item(7, c).Value = vuscita3.ToString("HH:mm")
                        Else
                            dtgrid.Item(7, c).Value = ""
                        End If
                        If IsDate(ts_e(i).entrata_4) Then
                            Dim ventrata4 As Date = ts_e(i).entrata_4
                            dtgrid.Item(8, c).Value = ventrata4.ToString("HH:mm")
                        Else
                            dtgrid.Item(8, c).Value = ""
                        End If
                        If IsDate(ts_e(i).uscita_4) Then
                            Dim vuscita4 As Date = ts_e(i).uscita_4
                            dtgrid.Item(9, c).Value = vuscita4.ToString("HH:mm")
                        Else
                            dtgrid.Item(9, c).Value = ""
                        End If
                        If IsDate(ts_e(i).ordinarie) Then
                            Dim vordinarie As Date = ts_e(i).ordinarie
                            dtgrid.Item(10, c).Value = vordinarie.ToString("HH:mm")

                            ' Hours and minutes are summed apart and carried after the loop, so
                            ' each time value adds at most 23 hours and 59 minutes.
                            tot_ord_o = tot_ord_o + vordinarie.Hour
                            tot_ord_m = tot_ord_m + vordinarie.Minute

                        Else
                            dtgrid.Item(10, c).Value = ""
                        End If

                        If IsDate(ts_e(i).straordinarie) Then
                            Dim str As Date = ts_e(i).straordinarie
                            dtgrid.Item(11, c).Value = str.ToString("HH:mm")
                            tot_str_o = tot_str_o + str.Hour
                            tot_str_m = tot_str_m + str.Minute
                        Else
                            dtgrid.Item(11, c).Value = ""
                        End If

                        If IsDate(ts_e(i).assenza) Then
                            Dim ass As Date = ts_e(i).assenza
                            dtgrid.Item(12, c).Value = ass.ToString("HH:mm")
                            tot_ass_o = tot_ass_o + ass.Hour
                            tot_ass_m = tot_ass_m + ass.Minute
                        Else
                            dtgrid.Item(12, c).Value = ""
                        End If
                        dtgrid.Item(13, c).Value = ts_e(i).anno
                    End If
                Next
            Next
            ' Carries whole hours out of the minute sums: ordinary times 07:45 and 08:30 give 15
            ' hours and 75 minutes, so 75 \ 60 = 1 hour is added and 75 Mod 60 = 15 minutes
            ' remain, shown as 16:15.
            tot_ord_o = tot_ord_o + tot_ord_m \ 60
            tot_ord_m = tot_ord_m Mod 60
            tot_str_o = tot_str_o + tot_str_m \ 60
            tot_str_m = tot_str_m Mod 60
            tot_ass_o = tot_ass_o + tot_ass_m \ 60
            tot_ass_m = tot_ass_m Mod 60
            ' The "00" format pads to at least two digits but does not cut, so a total of 120
            ' hours shows as 120:00.
            txttotord.Text = tot_ord_o.ToString("00") & ":" & tot_ord_m.ToString("00")
            txttotstrord.Text = tot_str_o.ToString("00") & ":" & tot_str_m.ToString("00")
            txttotass.Text = tot_ass_o.ToString("00") & ":" & tot_ass_m.ToString("00")

        End If

    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try

            Dim n_dipendenti As New view_lista_dipendenti
            ' The employee is taken from column 0 of the current row in the dialog's grid; without
            ' OK or a current cell the previous employee stays.
            If n_dipendenti.ShowDialog = Windows.Forms.DialogResult.OK AndAlso n_dipendenti.dtgrid.CurrentCell IsNot Nothing Then
                Dim manager As New ixtelio.manager_tabella_dipendenti(Module1.stringa_di_connesione)
                Dim scelto As New ixtelio.tabella_dipendenti
                scelto.id = n_dipendenti.dtgrid.Item(0, n_dipendenti.dtgrid.CurrentCell.RowIndex).Value
                ' dettagli_record fills the record from the id; when it returns Nothing the
                ' previous employee and name stay shown.
                scelto = manager.dettagli_record(scelto)
                manager = Nothing
                If Not IsNothing(scelto) Then
                    info_anagrafica = scelto
                    txtsoggetto.Text = info_anagrafica.denominazione
                End If

            End If
            n_dipendenti.Close()
            n_dipendenti = Nothing
            ' These run even when the dialog is cancelled. The rows are rebuilt before loading
            ' because carica_timbrature only fills existing rows. Any error is shown in a
            ' message.
            conteggio_giorni_mese()
            carica_timbrature()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "DrateZo")
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the grid with one row per day of the picked month, each with id 0 in column 0 and
    ''' the Date in column 1, which carica_timbrature matches records against. Since the rows are
    ''' cleared first, row i is day i + 1.
    ''' </summary>
    Private Sub conteggio_giorni_mese()
        dtgrid.Rows.Clear()

        Dim datamese = DateTimePicker1.Value
        Dim gioni_max As Integer = Date.DaysInMonth(datamese.Year, datamese.Month)

        For i As Integer = 0 To gioni_max - 1
            ' The Date is built from its year, month and day, whatever the current culture.
            Dim gg As Date = New Date(datamese.Year, datamese.Month, i + 1)
            dtgrid.Rows.Add(New Object() {0, gg})

            Dim d As New Date(datamese.Year, datamese.Month, (i + 1))

            ' The day name follows the current culture, so Sundays turn red only when that culture
            ' names them "domenica".
            Dim xx As String = d.ToString("dddd")
            If xx = "domenica" Then
                dtgrid.Rows(i).DefaultCellStyle.BackColor = Color.Red
            End If
        Next
    End Sub

    ''' <summary>
    ''' Column 14 deletes the row's record. Only rows with an id above 0 hold a stored record, and
    ''' the year from column 13 goes with the id to elimina_record. When it reports success the grid
    ''' is rebuilt and reloaded, which puts the row back to id 0; otherwise the grid stays as it is.
    ''' </summary>
    Private Sub dtgrid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

        If e.ColumnIndex = 14 Then

            If dtgrid.Item(0, e.RowIndex).Value > 0 Then
                Dim tabella_timbratura As New ixtelio.tabella_timbratura_dipendenti
                Dim manager As New ixtelio.manager_tabella_timbratura_dipendenti(stringa_di_connesione)
                tabella_timbratura.id_timbratura = dtgrid.Item(0, e.RowIndex).Value
                tabella_timbratura.anno = dtgrid.Item(13, e.RowIndex).Value
                If manager.elimina_record(tabella_timbratura) Then
                    conteggio_giorni_mese()
                    carica_timbrature()

                End If


                tabella_timbratura = Nothing
                manager = Nothing
            End If
        End If

    End Sub


    ''' <summary>
    ''' Clears the shared reference n_view_lista_timbrature and the selected employee when the form
    ''' closes.
    ''' </summary>
    Private Sub view_lista_timbrature_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        n_view_lista_timbrature = Nothing
        info_anagrafica = Nothing
    End Sub

    ''' <summary>
    ''' Opens view_dettagli_timbrature for the double-clicked day. A row with id 0 has no stored
    ''' record, so the dialog gets the employee id and name, the row's date, operation id 0 and the
    ''' employee's ore_lavorative as HH:mm; a row with a record gets only its id and year. The grid
    ''' is not reloaded after the dialog closes, so edits show after a reload such as Button2 or a
    ''' month change.
    ''' </summary>
    Private Sub dtgrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
        ' The employee check comes before the row check, so a header double-click with no employee
        ' still shows the message.
        If info_anagrafica.id = 0 Then
            MsgBox("Specificare prima il dipendente", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
        If e.RowIndex < 0 Then
            Exit Sub
        End If
        Dim info As New view_dettagli_timbrature
        If dtgrid.Item(0, e.RowIndex).Value = 0 Then

            info.txtiddip.Text = info_anagrafica.id
            info.txtdipendente.Text = info_anagrafica.denominazione
            info.txtdata.Text = dtgrid.Item(1, e.RowIndex).Value
            info.TXTIDOP.Text = 0
            If IsDate(info_anagrafica.ore_lavorative) Then

                Dim ventrata1 As Date = info_anagrafica.ore_lavorative
                info.txtore.Text = ventrata1.ToString("HH:mm")
            Else
                info.txtore.Text = ""
            End If
        Else
            info.TXTIDOP.Text = dtgrid.Item(0, e.RowIndex).Value
            info.txtanno.Text = dtgrid.Item(13, e.RowIndex).Value
        End If
        info.ShowDialog()
        info.Dispose()


    End Sub

    ''' <summary>
    ''' Changing the month always rebuilds the day rows, but records load only once an employee with
    ''' id above 0 is chosen.
    ''' </summary>
    Private Sub DateTimePicker1_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker1.ValueChanged
        conteggio_giorni_mese()
        If info_anagrafica.id > 0 Then
            carica_timbrature()
        End If
    End Sub

    ''' <summary>
    ''' Builds the day rows for the initial month; nothing is loaded until an employee is chosen.
    ''' </summary>
    Private Sub view_lista_timbrature_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        conteggio_giorni_mese()
    End Sub

    ''' <summary>
    ''' Reloads into the current rows without rebuilding them; rows with no matching record keep
    ''' their current contents.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        carica_timbrature()
    End Sub

    ''' <summary>
    ''' Prints the grid: each row becomes a record with its column 1 date and the time cells 2 to 12
    ''' that parse as dates. Cells that do not parse leave entrata_1 and uscita_1 set to Nothing and
    ''' the other fields at the new object's default. Ids and years are not copied.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Dim info_lista_timbratura As New List(Of ixtelio.tabella_timbratura_dipendenti)
        Dim i As Integer = 0
        For i = 0 To dtgrid.RowCount - 1
            Dim info As New ixtelio.tabella_timbratura_dipendenti
            With info
                .data = dtgrid.Item(1, i).Value
                If IsDate(dtgrid.Item(2, i).Value) Then
                    .entrata_1 = dtgrid.Item(2, i).Value
                Else
                    .entrata_1 = Nothing
                End If

                If IsDate(dtgrid.Item(3, i).Value) Then
                    .uscita_1 = dtgrid.Item(3, i).Value
                Else
                    .uscita_1 = Nothing
                End If

                If IsDate(dtgrid.Item(4, i).Value) Then
                    .entrata_2 = dtgrid.Item(4, i).Value
                End If
                If IsDate(dtgrid.Item(5, i).Value) Then
                    .uscita_2 = dtgrid.Item(5, i).Value
                End If

                If IsDate(dtgrid.Item(6, i).Value) Then
                    .entrata_3 = dtgrid.Item(6, i).Value
                End If
                If IsDate(dtgrid.Item(7, i).Value) Then
                    .uscita_3 = dtgrid.Item(7, i).Value
                End If
                If IsDate(dtgrid.Item(8, i).Value) Then
                    .entrata_4 = dtgrid.Item(8, i).Value
                End If
                If IsDate(dtgrid.Item(9, i).Value) Then
                    .uscita_4 = dtgrid.Item(9, i).Value
                End If
                If IsDate(dtgrid.Item(10, i).Value) Then
                    .ordinarie = dtgrid.Item(10, i).Value
                End If
                If IsDate(dtgrid.Item(11, i).Value) Then
                    .straordinarie = dtgrid.Item(11, i).Value
                End If
                If IsDate(dtgrid.Item(12, i).Value) Then
                    .assenza = dtgrid.Item(12, i).Value
                End If

            End With
            info_lista_timbratura.Add(info)
            info = Nothing

        Next

        ' The list has one entry per grid row, so printing happens whenever the grid has rows,
        ' even before an employee is chosen. The header takes the month name and two-digit year
        ' from DateTimePicker1 and the totals as they stand in the text boxes after the last load.
        If info_lista_timbratura.Count > 0 Then
            Dim datimese As String = "Mese: " & DateTimePicker1.Value.ToString("MMMM/yy") & vbCrLf & "Dipendente: " & txtsoggetto.Text & vbCrLf & "Totale ordinarie: " & txttotord.Text & vbCrLf & "Totale straordinarie: " & txttotstrord.Text & vbCrLf & "Totale assenze: " & txttotass.Text

            Module1.stampa_timbrature(info_lista_timbratura, datimese)
        End If

    End Sub
End Class
