' Windows Forms screen for listing, adding, editing and deleting bulk-oil rules held through
' manager_regole_olio_sfuso. carica_regole fills a 24-column grid from the filters at the top of
' the form, and the "..." cells open product or nomeclatore pickers that write an id and a
' description into the cells to their left. btnsalva_Click reads only the current row, checks the
' required fields, and then inserts or updates it. After a successful delete the grid is reloaded,
' while a save leaves the grid as it is. Column indexes are fixed positions shared by the add,
' load, pick and save code, so they must change together.
Imports ixtelio

Public Class view_lista_regole_olio_sfuso
    ''' <summary>
    ''' Rules manager kept for the form's whole lifetime and used by load, save and delete; it is
    ''' released in FormClosed.
    ''' </summary>
    Dim mng As New manager_regole_olio_sfuso(stringa_di_connesione)
    Private Sub btnnuovo_Click(sender As System.Object, e As System.EventArgs) Handles btnnuovo.Click
        ' The 24 values follow the column order of carica_regole; id 0 in column 0 marks an
        ' unsaved row, and the zeros in columns 2, 7, 12, 16 and 21 make save demand a choice.
        dtgrid.Rows.Add(0, "", 0, "", "...", "", "...", 0, "", "...", "", "...", 0, "", "...", False, 0, "", "...", "", "...", 0, "", "...")

        ' Selecting the new row and moving the current cell onto it matters because save and the
        ' pickers act on CurrentCell.RowIndex, so the new row is the one they target.
        dtgrid.Rows(dtgrid.Rows.Count - 1).Selected = True

        dtgrid.CurrentCell = dtgrid.Rows(dtgrid.Rows.Count - 1).Cells(1)

        dtgrid.Focus()

    End Sub

    Private Sub dtgrid_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellClick

        ' Column 4 is the picker for the unloaded article; its id goes to column 2 and its text to
        ' column 3.
        If e.ColumnIndex = 4 Then

            Try
                Dim scegliprodotti As New view_lista_prodotti_sian

                If scegliprodotti.ShowDialog() = Windows.Forms.DialogResult.OK Then

                    ' This local mng shadows the form field, so the article manager is separate
                    ' from the rules manager.
                    Dim mng As New manager_tabella_articoli(stringa_di_connesione)
                    Dim tab As New tabella_articoli


                    ' The product chosen is whichever row is current in the dialog's grid when it
                    ' returns OK; its column 0 holds the id.
                    tab.id_prodotto = scegliprodotti.dtgrid.Item(0, scegliprodotti.dtgrid.CurrentCell.RowIndex).Value

                    tab = mng.dettagli_record(tab)

                    mng = Nothing

                    Dim visualizza_prodotto As String

                    visualizza_prodotto = tab.descrizione

                    ' The cultivar goes on a second line only when present, e.g. description "A"
                    ' and cultivar "B" give "A", newline, "B".
                    If tab.descrizione_cultivar <> "" Then

                        visualizza_prodotto = visualizza_prodotto + vbNewLine + tab.descrizione_cultivar

                    End If


                    dtgrid.Item(3, dtgrid.CurrentCell.RowIndex).Value = visualizza_prodotto
                    dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value = tab.id_prodotto

                    tab = Nothing

                    scegliprodotti.Close()

                    scegliprodotti = Nothing

                End If


            Catch ex As Exception

            End Try


        End If


        ' Column 9 picks the loaded article into columns 7 and 8, using the same steps as column
        ' 4.
        If e.ColumnIndex = 9 Then

            Try
                Dim scegliprodotti As New view_lista_prodotti_sian

                If scegliprodotti.ShowDialog() = Windows.Forms.DialogResult.OK Then

                    Dim mng As New manager_tabella_articoli(stringa_di_connesione)
                    Dim tab As New tabella_articoli


                    tab.id_prodotto = scegliprodotti.dtgrid.Item(0, scegliprodotti.dtgrid.CurrentCell.RowIndex).Value

                    tab = mng.dettagli_record(tab)

                    mng = Nothing

                    Dim visualizza_prodotto As String

                    visualizza_prodotto = tab.descrizione

                    If tab.descrizione_cultivar <> "" Then

                        visualizza_prodotto = visualizza_prodotto + vbNewLine + tab.descrizione_cultivar

                    End If


                    dtgrid.Item(8, dtgrid.CurrentCell.RowIndex).Value = visualizza_prodotto
                    dtgrid.Item(7, dtgrid.CurrentCell.RowIndex).Value = tab.id_prodotto

                    tab = Nothing

                    scegliprodotti.Close()

                    scegliprodotti = Nothing

                End If


            Catch ex As Exception

            End Try

        End If

        ' Column 14 picks the first nomeclatore: the dialog's column 0 (id) goes to column 12 and
        ' its column 2 (description) to column 13.
        If e.ColumnIndex = 14 Then

            Try
                Dim scegliNomeclatore As New view_lista_nomeclatore_sian

                If scegliNomeclatore.ShowDialog() = Windows.Forms.DialogResult.OK Then

                    Dim mng As New manager_tabella_nomeclatore_magazzino(stringa_di_connesione)


                    ' Any exception in the picker is caught and ignored, so the row keeps its
                    ' earlier values.
                    dtgrid.Item(12, dtgrid.CurrentCell.RowIndex).Value = scegliNomeclatore.dtgrid.Item(0, scegliNomeclatore.dtgrid.CurrentCell.RowIndex).Value
                    dtgrid.Item(13, dtgrid.CurrentCell.RowIndex).Value = scegliNomeclatore.dtgrid.Item(2, scegliNomeclatore.dtgrid.CurrentCell.RowIndex).Value

                    scegliNomeclatore.Close()

                    scegliNomeclatore = Nothing

                End If


            Catch ex As Exception

            End Try

        End If


        ' Column 18 picks the obtained article into columns 16 and 17; save reads these only when
        ' column 15 is ticked.
        If e.ColumnIndex = 18 Then

            Try
                Dim scegliprodotti As New view_lista_prodotti_sian

                If scegliprodotti.ShowDialog() = Windows.Forms.DialogResult.OK Then

                    Dim mng As New manager_tabella_articoli(stringa_di_connesione)
                    Dim tab As New tabella_articoli


                    tab.id_prodotto = scegliprodotti.dtgrid.Item(0, scegliprodotti.dtgrid.CurrentCell.RowIndex).Value

                    tab = mng.dettagli_record(tab)

                    mng = Nothing

                    Dim visualizza_prodotto As String

                    visualizza_prodotto = tab.descrizione

                    If tab.descrizione_cultivar <> "" Then

                        visualizza_prodotto = visualizza_prodotto + vbNewLine + tab.descrizione_cultivar

                    End If


                    dtgrid.Item(17, dtgrid.CurrentCell.RowIndex).Value = visualizza_prodotto
                    dtgrid.Item(16, dtgrid.CurrentCell.RowIndex).Value = tab.id_prodotto

                    tab = Nothing

                    scegliprodotti.Close()

                    scegliprodotti = Nothing

                End If


            Catch ex As Exception

            End Try


        End If

        ' Column 23 picks the second nomeclatore into columns 21 and 22, also needed only when
        ' column 15 is ticked.
        If e.ColumnIndex = 23 Then

            Try
                Dim scegliNomeclatore As New view_lista_nomeclatore_sian

                If scegliNomeclatore.ShowDialog() = Windows.Forms.DialogResult.OK Then

                    Dim mng As New manager_tabella_nomeclatore_magazzino(stringa_di_connesione)


                    dtgrid.Item(21, dtgrid.CurrentCell.RowIndex).Value = scegliNomeclatore.dtgrid.Item(0, scegliNomeclatore.dtgrid.CurrentCell.RowIndex).Value
                    dtgrid.Item(22, dtgrid.CurrentCell.RowIndex).Value = scegliNomeclatore.dtgrid.Item(2, scegliNomeclatore.dtgrid.CurrentCell.RowIndex).Value

                    scegliNomeclatore.Close()

                    scegliNomeclatore = Nothing

                End If


            Catch ex As Exception

            End Try

        End If


    End Sub


    ''' <summary>
    ''' Rebuilds the grid from the rules matching the destination container and the two article
    ''' filters at the top of the form.
    ''' </summary>
    Private Sub carica_regole()

        Dim elenco_regole As New List(Of tabella_regole_olio_sfuso)
        Dim tab As New tabella_regole_olio_sfuso


        With tab
            .recipiente_destinazione = ComboBox1.Text
            ' The text box values convert implicitly to the numeric fields; the clear buttons set
            ' them back to 0.
            .fkarticoloscarico = txtscar.Text
            .fkarticolocarico = txtcar.Text

        End With

        elenco_regole = mng.elenco_record(tab)


        ' Clearing first keeps a reload from duplicating rows; if elenco_record returns Nothing
        ' the grid stays empty.
        dtgrid.Rows.Clear()

        If Not IsNothing(elenco_regole) Then

            For i As Integer = 0 To elenco_regole.Count - 1

                ' The positions here must match the 24 values in btnnuovo_Click and the indexes
                ' read by save and the pickers.
                dtgrid.Rows.Add(elenco_regole.Item(i).idregola, elenco_regole.Item(i).recipiente_destinazione, elenco_regole.Item(i).fkarticoloscarico, elenco_regole.Item(i).articolo_scarico, "...", elenco_regole.Item(i).annatascarico, "...", elenco_regole.Item(i).fkarticolocarico, elenco_regole.Item(i).articolo_carico, "...", elenco_regole.Item(i).annatacarico, "...", elenco_regole.Item(i).fknomeclatore1, elenco_regole.Item(i).descrizione_nomeclatore1, "...", elenco_regole.Item(i).cambiagiacenzaprima, elenco_regole.Item(i).fkarticoloottenuto, elenco_regole.Item(i).articolo_ottenuto, "...", elenco_regole.Item(i).annataottenuto, "...", elenco_regole.Item(i).fknomeclatore2, elenco_regole.Item(i).descrizione_nomeclatore2, "...")

            Next


        End If

    End Sub

    Private Sub btnsalva_Click(sender As System.Object, e As System.EventArgs) Handles btnsalva.Click

        ' Validating the form first makes the cell being edited take its typed value before the
        ' cells are read.
        Me.Validate()

        ' With no rows there is no current cell, and nothing to save.
        If IsNothing(dtgrid.CurrentCell) Then Exit Sub

        Dim tab As New tabella_regole_olio_sfuso

        tab.idregola = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value
        tab.recipiente_destinazione = dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value

        ' A cell left as Nothing also equals "" in VB, so a never-filled container is caught here
        ' too.
        If tab.recipiente_destinazione = "" Then

            MsgBox("Tipo op. obbligatorio", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub


        End If

        ' Non-numeric or blank cells become 0, which the checks below then reject; e.g. an empty
        ' column 2 gives 0 and the unloaded-article message.
        If IsNumeric(dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value) Then

            tab.fkarticoloscarico = dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value

        Else

            tab.fkarticoloscarico = 0

        End If

        If IsNumeric(dtgrid.Item(7, dtgrid.CurrentCell.RowIndex).Value) Then

            tab.fkarticolocarico = dtgrid.Item(7, dtgrid.CurrentCell.RowIndex).Value

        Else

            tab.fkarticolocarico = 0

        End If

        If IsNumeric(dtgrid.Item(12, dtgrid.CurrentCell.RowIndex).Value) Then

            tab.fknomeclatore1 = dtgrid.Item(12, dtgrid.CurrentCell.RowIndex).Value

        Else

            tab.fknomeclatore1 = 0

        End If

        ' Vintages of the unloaded, loaded and obtained article (hidden columns 5, 10 and 19).
        tab.annatascarico = dtgrid.Item(5, dtgrid.CurrentCell.RowIndex).Value
        tab.annatacarico = dtgrid.Item(10, dtgrid.CurrentCell.RowIndex).Value
        tab.annataottenuto = dtgrid.Item(19, dtgrid.CurrentCell.RowIndex).Value

        ' Column 15 is the tick box that decides whether the obtained article and the second
        ' nomeclatore are required.
        tab.cambiagiacenzaprima = dtgrid.Item(15, dtgrid.CurrentCell.RowIndex).Value

        If tab.fkarticoloscarico = 0 Then
            MsgBox("Attenzione l'articolo di scarico obbligatorio", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub

        End If

        If tab.fkarticolocarico = 0 Then
            MsgBox("Attenzione l'articolo di carico obbligatorio", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub

        End If


        If tab.fknomeclatore1 = 0 Then
            MsgBox("Attenzione causale operazione obbligatoria", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub

        End If

        ' Only when the box is ticked are columns 21 and 16 read and checked; otherwise the else
        ' branch stores zeros.
        If tab.cambiagiacenzaprima = True Then

            If IsNumeric(dtgrid.Item(21, dtgrid.CurrentCell.RowIndex).Value) Then

                tab.fknomeclatore2 = dtgrid.Item(21, dtgrid.CurrentCell.RowIndex).Value

            Else

                tab.fknomeclatore2 = 0

            End If


            If tab.fknomeclatore2 = 0 Then
                MsgBox("Attenzione causale operazione obbligatoria", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub

            End If


            If IsNumeric(dtgrid.Item(16, dtgrid.CurrentCell.RowIndex).Value) Then

                tab.fkarticoloottenuto = dtgrid.Item(16, dtgrid.CurrentCell.RowIndex).Value

            Else

                tab.fkarticoloottenuto = 0

            End If

            If tab.fkarticoloottenuto = 0 Then
                MsgBox("Attenzione l'articolo ottenuto obbligatorio", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub

            End If


        Else

            ' Clearing these keeps stale obtained-article values from being saved for a rule with
            ' the box unticked.
            tab.fkarticoloottenuto = 0
            tab.fknomeclatore2 = 0
            tab.annataottenuto = ""

        End If

        ' An id of 0 means the row was never stored. The new id from contatore_record is written
        ' back to cell 0 once the insert succeeds, so saving the same row again updates it instead of
        ' inserting a second copy.
        If tab.idregola = 0 Then

            tab.idregola = mng.contatore_record

            If mng.inserimento_record(tab) Then
                dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value = tab.idregola
            End If

        Else

            ' An existing row is updated in place; the grid is not reloaded, so it keeps what the
            ' user typed.
            mng.aggiornamento_record(tab)

        End If


    End Sub

    Private Sub view_lista_regole_olio_sfuso_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Drops the form-level manager when the form closes.
        mng = Nothing
    End Sub

    Private Sub view_lista_regole_olio_sfuso_Load(sender As Object, e As System.EventArgs) Handles Me.Load

        carica_regole()

    End Sub

    Private Sub dtgrid_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub

    ''' <summary>
    ''' Deletes the rule in the current row, then reloads the grid with the current filters.
    ''' </summary>
    Private Sub btnelimina_Click(sender As System.Object, e As System.EventArgs) Handles btnelimina.Click
        Dim tab As New tabella_regole_olio_sfuso

        If IsNothing(dtgrid.CurrentCell) Then Exit Sub

        tab.idregola = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value

        ' A row still at id 0 was never stored, so nothing is deleted and the row stays in the
        ' grid.
        If tab.idregola > 0 Then

            If mng.elimina_record(tab) = True Then

                carica_regole()

            End If

        End If
    End Sub

    ''' <summary>
    ''' Picks the unloaded-article filter: txtscar takes the id and cmbprodottiscar shows the
    ''' description.
    ''' </summary>
    Private Sub btncercaprodotto_Click(sender As System.Object, e As System.EventArgs) Handles btncercaprodotto.Click
        Try

            Dim scegliprodotti As New view_lista_prodotti_sian
            Dim tab As New tabella_articoli
            Dim mng As New manager_tabella_articoli(stringa_di_connesione)


            If scegliprodotti.ShowDialog() = Windows.Forms.DialogResult.OK Then

                tab.id_prodotto = scegliprodotti.dtgrid.Item(0, scegliprodotti.dtgrid.CurrentCell.RowIndex).Value

                tab = mng.dettagli_record(tab)

                txtscar.Text = tab.id_prodotto
                cmbprodottiscar.Text = tab.descrizione


                If tab.descrizione_cultivar <> "" Then

                    cmbprodottiscar.Text = cmbprodottiscar.Text + vbNewLine + tab.descrizione_cultivar

                End If


                scegliprodotti.Close()

                scegliprodotti = Nothing

            End If


        Catch ex As Exception

            ' On any failure the filter id is reset to 0 and the shown text is left unchanged.
            txtscar.Text = 0


        End Try
    End Sub

    ''' <summary>
    ''' Same as btncercaprodotto_Click but fills the loaded-article filter, txtcar and
    ''' cmbprodotticar.
    ''' </summary>
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        Try

            Dim scegliprodotti As New view_lista_prodotti_sian
            Dim tab As New tabella_articoli
            Dim mng As New manager_tabella_articoli(stringa_di_connesione)


            If scegliprodotti.ShowDialog() = Windows.Forms.DialogResult.OK Then

                tab.id_prodotto = scegliprodotti.dtgrid.Item(0, scegliprodotti.dtgrid.CurrentCell.RowIndex).Value

                tab = mng.dettagli_record(tab)

                txtcar.Text = tab.id_prodotto
                cmbprodotticar.Text = tab.descrizione

                If tab.descrizione_cultivar <> "" Then

                    cmbprodotticar.Text = cmbprodotticar.Text + vbNewLine + tab.descrizione_cultivar

                End If


                scegliprodotti.Close()

                scegliprodotti = Nothing

            End If


        Catch ex As Exception

            ' On any failure the loaded-article filter id is reset to 0.
            txtcar.Text = 0


        End Try
    End Sub

    ''' <summary>
    ''' Clears the unloaded-article filter; the list changes only when it is reloaded.
    ''' </summary>
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        cmbprodottiscar.Text = ""
        txtscar.Text = 0
    End Sub

    ''' <summary>
    ''' Clears the loaded-article filter in the same way.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        cmbprodotticar.Text = ""
        txtcar.Text = 0
    End Sub

    ''' <summary>
    ''' Runs the search again with the current filter values.
    ''' </summary>
    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click

        carica_regole()

    End Sub
End Class
