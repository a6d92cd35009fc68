' A form that lists employee clock-in and clock-out records for a date range and sends the listed
' rows to a summary print routine. Button2 fills the two date text boxes from a period dialog,
' btnfiltra reads those boxes to load records into dtgrid, and ToolStripButton1 rebuilds records
' from the grid cells rather than from the loaded list. Grid columns are used by position: 1 is
' the date, 2 the employee name, and 3 to 10 alternate entry and exit times for four pairs.
Imports ixtelio

Public Class view_lista_turno

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Try
            Dim vp As New view_periodo
            ' The dialog is placed to the right by the grid's width and 150 pixels below the top
            ' of txtdal, in the coordinates the Location property uses.
            vp.Location = New Point(dtgrid.Width, txtdal.Top + 150)
            ' Only an OK result copies the dialog's dates back, so a cancelled dialog leaves both
            ' text boxes unchanged.
            If vp.ShowDialog = Windows.Forms.DialogResult.OK Then
                txtdal.Text = vp.txtdal.Text
                txtal.Text = vp.txtal.Text
            End If
            ' A form shown with ShowDialog is not disposed when it closes, so it is released here
            ' explicitly.
            vp.Dispose()
            vp = Nothing
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnfiltra_Click(sender As Object, e As EventArgs) Handles btnfiltra.Click
        Dim manager_timbrature As New manager_tabella_timbratura_dipendenti(stringa_di_connesione)
        Dim elenco_timbrature As New List(Of tabella_timbratura_dipendenti)
        ' Clearing first keeps repeated filtering from appending to the previous results.
        dtgrid.Rows.Clear()
        ' CDate throws if either text box does not hold a date, and this handler has no Try block,
        ' so the exception leaves the handler before any rows are added.
        elenco_timbrature = manager_timbrature.elenco_record(CDate(txtdal.Text), CDate(txtal.Text), 0)
        ' A Nothing result leaves the grid empty, and the cleanup loop below then has no rows to
        ' visit.
        If IsNothing(elenco_timbrature) = False Then
            For i = 0 To elenco_timbrature.Count - 1
                ' Assigning Nothing to a Date gives its default value, midnight of the minimum
                ' date, so a missing time still occupies its cell.
                Dim entrata_1, entrata_2, entrata_3, entrata_4, uscita_1, uscita_2, uscita_3, uscita_4 As Date
                If IsDate(elenco_timbrature(i).entrata_1) = True Then
                    entrata_1 = elenco_timbrature(i).entrata_1
                Else
                    entrata_1 = Nothing
                End If
                If IsDate(elenco_timbrature(i).uscita_1) = True Then
                    uscita_1 = elenco_timbrature(i).uscita_1
                Else
                    uscita_1 = Nothing
                End If
                If IsDate(elenco_timbrature(i).entrata_2) = True Then
                    entrata_2 = elenco_timbrature(i).entrata_2
                Else
                    entrata_2 = Nothing
                End If
                If IsDate(elenco_timbrature(i).uscita_2) = True Then
                    uscita_2 = elenco_timbrature(i).uscita_2
                Else
                    uscita_2 = Nothing
                End If
                If IsDate(elenco_timbrature(i).entrata_3) = True Then
                    entrata_3 = elenco_timbrature(i).entrata_3
                Else
                    entrata_3 = Nothing
                End If
                If IsDate(elenco_timbrature(i).uscita_3) = True Then
                    uscita_3 = elenco_timbrature(i).uscita_3
                Else
                    uscita_3 = Nothing
                End If
                If IsDate(elenco_timbrature(i).entrata_4) = True Then
                    entrata_4 = elenco_timbrature(i).entrata_4
                Else
                    entrata_4 = Nothing
                End If
                If IsDate(elenco_timbrature(i).uscita_4) = True Then
                    uscita_4 = elenco_timbrature(i).uscita_4
                Else
                    uscita_4 = Nothing
                End If
                ' The leading 0 fills column 0, so the record's date and name land in columns 1
                ' and 2, and the eight times land in 3 to 10 in entry, exit order.
                dtgrid.Rows.Add(0, elenco_timbrature(i).data, elenco_timbrature(i).denominazione_dipendente, entrata_1, uscita_1, entrata_2, uscita_2, entrata_3, uscita_3, entrata_4, uscita_4)
            Next
        End If
        ' Each time cell from 3 to 10 whose value equals "00:00" is replaced by an empty string,
        ' so a later IsDate check on that cell fails.
        For i = 0 To dtgrid.Rows.Count - 1
            If dtgrid.Item(3, i).Value = "00:00" Then
                dtgrid.Item(3, i).Value = ""
            End If
            If dtgrid.Item(4, i).Value = "00:00" Then
                dtgrid.Item(4, i).Value = ""
            End If
            If dtgrid.Item(5, i).Value = "00:00" Then
                dtgrid.Item(5, i).Value = ""
            End If
            If dtgrid.Item(6, i).Value = "00:00" Then
                dtgrid.Item(6, i).Value = ""
            End If
            If dtgrid.Item(7, i).Value = "00:00" Then
                dtgrid.Item(7, i).Value = ""
            End If
            If dtgrid.Item(8, i).Value = "00:00" Then
                dtgrid.Item(8, i).Value = ""
            End If
            If dtgrid.Item(9, i).Value = "00:00" Then
                dtgrid.Item(9, i).Value = ""
            End If
            If dtgrid.Item(10, i).Value = "00:00" Then
                dtgrid.Item(10, i).Value = ""
            End If
        Next
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Dim elenco_timbratura As New List(Of ixtelio.tabella_timbratura_dipendenti)
        For i = 0 To dtgrid.RowCount - 1
            Dim riga_timbratura As New ixtelio.tabella_timbratura_dipendenti
            With riga_timbratura
                ' Date and name are copied from the cells exactly as they stand, without any date
                ' check.
                .data = dtgrid.Item(1, i).Value
                .denominazione_dipendente = dtgrid.Item(2, i).Value
                ' The first pair is set to Nothing when its cell is not a date, while later pairs
                ' are assigned only when the cell holds a date.
                If IsDate(dtgrid.Item(3, i).Value) Then
                    .entrata_1 = dtgrid.Item(3, i).Value
                Else
                    .entrata_1 = Nothing
                End If
                If IsDate(dtgrid.Item(4, i).Value) Then
                    .uscita_1 = dtgrid.Item(4, i).Value
                Else
                    .uscita_1 = Nothing
                End If
                If IsDate(dtgrid.Item(5, i).Value) Then
                    .entrata_2 = dtgrid.Item(5, i).Value
                End If
                If IsDate(dtgrid.Item(6, i).Value) Then
                    .uscita_2 = dtgrid.Item(6, i).Value
                End If
                If IsDate(dtgrid.Item(7, i).Value) Then
                    .entrata_3 = dtgrid.Item(7, i).Value
                End If
                If IsDate(dtgrid.Item(8, i).Value) Then
                    .uscita_3 = dtgrid.Item(8, i).Value
                End If
                If IsDate(dtgrid.Item(9, i).Value) Then
                    .entrata_4 = dtgrid.Item(9, i).Value
                End If
                If IsDate(dtgrid.Item(10, i).Value) Then
                    .uscita_4 = dtgrid.Item(10, i).Value
                End If
            End With
            elenco_timbratura.Add(riga_timbratura)
            riga_timbratura = Nothing
        Next
        ' Printing runs only when the grid had at least one row.
        If elenco_timbratura.Count > 0 Then
            ' The period label is built from the raw text box contents, so it shows whatever text
            ' the boxes hold, even if it differs from the range that was loaded.
            Dim periodo As String = "Dal " + txtdal.Text + " AL " + txtal.Text
            stampa_timbrature_riepilogo(elenco_timbratura, periodo)
        End If
    End Sub
End Class
