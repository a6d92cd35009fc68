' Lists transport documents with their pallet counts for a date range, filtered by document type,
' pallet type, carrier, position, number and letter. On load the range is set to the current month
' and three combo boxes are filled. The combo commit handlers and the carrier picker write their
' choices into the shared infcerca record, and carica_documenti adds the text fields before
' running the query. Results fill the grid and lststampa, which the print button passes on.
' Clicking the document-type cell opens that document after a lock check and a few confirmations.
Imports ixtelio

Public Class view_lista_tipo_pedane

    Private infcerca As New tabella_testata_documenti
    Private lststampa As New List(Of tabella_testata_documenti)
    Private totpedn As Double = 0

    Private Sub view_lista_pedane_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Adding a month and then taking day zero gives the last day of the current month: on 15
        ' March, AddMonths gives 15 April and DateSerial(year, 4, 0) gives 31 March; in December
        ' it rolls into January and day zero returns 31 December.
        Dim dataUltimoGiornoMese As Date = Date.Now
        dataUltimoGiornoMese = dataUltimoGiornoMese.AddMonths(1)
        dataUltimoGiornoMese = DateSerial(dataUltimoGiornoMese.Year, dataUltimoGiornoMese.Month, 0) 'giorno zero prende l'utlimo giorno del mese precedente

        ' The month is not zero-padded, so for March the text starts "01/3/"; CDate parses it
        ' later with the current culture.
        txtdal.Text = "01/" & Date.Now.Month & "/" & Date.Now.Year
        txtal.Text = dataUltimoGiornoMese

        ' Keeps the form's font family but takes its size from the application settings.
        Font = New System.Drawing.Font(Font.FontFamily, My.Settings.dimensione_font)

        ' Each combo starts with a blank item whose value is 0, which stands for no filter.
        carica_tipo_documenti()
        carica_agenti()
        carica_tipo_pedane()

    End Sub

    Private Sub carica_agenti()
        Try
            cmbagente.Items.Clear()
            Dim mng As New manager_tabella_agenti(stringa_di_connesione)
            Dim lst As New List(Of tabella_agenti)
            If Not IsNothing(lst) Then
                lst = mng.elenco_record
                ' Items are anonymous objects, so DisplayMember names the property shown in the
                ' list.
                cmbagente.DisplayMember = "denominazione_agente"
                cmbagente.Items.Add(New With {.denominazione_agente = "", .Value = 0})
                For i = 0 To lst.Count - 1
                    cmbagente.Items.Add(New With {.denominazione_agente = lst(i).denominazione_agente, .Value = lst(i).id_gente})
                Next
            Else

            End If
        Catch ex As Exception
            ' On any error the combo is left empty rather than partly filled.
            cmbagente.Items.Clear()
        End Try
    End Sub

    Private Sub carica_tipo_pedane()
        Try
            cmbtipoped.Items.Clear()
            Dim mng As New manager_tabella_pedane(stringa_di_connesione)
            Dim lst As New List(Of tabella_pedane)
            If Not IsNothing(lst) Then
                lst = mng.elenco_record
                cmbtipoped.DisplayMember = "descrizione"
                ' Choosing the blank item sets fk_pedana to 0 through
                ' cmbtipoped_SelectionChangeCommitted.
                cmbtipoped.Items.Add(New With {.descrizione = "", .Value = 0})
                For i = 0 To lst.Count - 1
                    cmbtipoped.Items.Add(New With {.descrizione = lst(i).descrizione, .Value = lst(i).id})
                Next
            Else

            End If
        Catch ex As Exception
            cmbtipoped.Items.Clear()
        End Try
    End Sub

    Private Sub carica_tipo_documenti()
        Try
            cmbtipodoc.Items.Clear()
            Dim mng As New manager_tabella_tipo_documenti(stringa_di_connesione)
            Dim lst As New List(Of tabella_tipo_documenti)
            lst = mng.elenco_record
            ' With no list returned, the document-type filter is reset to 0.
            If Not IsNothing(lst) Then
                cmbtipodoc.DisplayMember = "descrizione_documento" 'testo visualizzato in combobox
                Dim elm = New With {.descrizione_documento = "", .value = 0}
                cmbtipodoc.Items.Add(elm)
                For i = 0 To lst.Count - 1
                    elm = New With {.descrizione_documento = lst(i).descrizione_documento, .value = lst(i).id_tipodocumento}
                    cmbtipodoc.Items.Add(elm)
                Next
            Else
                infcerca.fk_tipodoc = 0
            End If
        Catch ex As Exception
            ' On any error the combo is emptied and the type filter is reset to 0.
            cmbtipodoc.Items.Clear()
            infcerca.fk_tipodoc = 0
        End Try
    End Sub

    Private Sub btncercasoggetto_Click(sender As Object, e As EventArgs) Handles btncercasoggetto.Click
        Dim frmricsoggetto As view_lista_anagrafica = Nothing
        Try
            frmricsoggetto = New view_lista_anagrafica
            Dim sc As New tabella_anagrafica
            Dim mngsc As New manager_tabella_anagrafica(stringa_di_connesione)
            ' An empty list closed with Enter returns OK with no current row: like a cancel, nothing
            ' is picked.
            If frmricsoggetto.ShowDialog = Windows.Forms.DialogResult.OK AndAlso frmricsoggetto.dtgrid.CurrentCell IsNot Nothing Then
                sc.id_anagrafica = frmricsoggetto.dtgrid.Item(0, frmricsoggetto.dtgrid.CurrentCell.RowIndex).Value
                sc = mngsc.dettagli_record(sc)
                ' Only the id goes into the filter; cmbsoggetti just shows the name.
                infcerca.fk_trasportatore = sc.id_anagrafica
                cmbsoggetti.Text = sc.denominazione
                frmricsoggetto.Close()
                frmricsoggetto = Nothing
            Else

            End If
        Catch ex As Exception
            If frmricsoggetto IsNot Nothing Then frmricsoggetto.Dispose()
            MsgBox("Attenzione soggetto non selezionato: " & ex.Message, MsgBoxStyle.Exclamation, "DrateZo")
        End Try

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Clears the carrier filter set by btncercasoggetto_Click.
        infcerca.fk_trasportatore = 0
        cmbsoggetti.Text = ""
    End Sub

    Private Sub carica_documenti()
        Me.Cursor = Cursors.WaitCursor

        Dim lstric As New List(Of tabella_testata_documenti)
        Dim mng As New manager_tabella_testata_documenti(stringa_di_connesione)
        ' Text fields are copied into infcerca at each search, while the combo and carrier fields
        ' were already set by their handlers, so one record carries all the criteria.
        With infcerca
            .posizione = txtpos.Text
            ' The bound check comes before CInt so it cannot overflow: "3000000000" passes
            ' IsNumeric but is above Integer.MaxValue, so 0 is used.
            If IsNumeric(txtndc.Text) AndAlso Math.Abs(CDbl(txtndc.Text)) <= Integer.MaxValue Then
                .numero_documento = CInt(txtndc.Text)
            Else
                ' Non-numeric, empty or too long number text is sent as 0.
                .numero_documento = 0
            End If
            .lettera = txtlettera.Text
        End With
        ' Both date boxes must hold text that CDate can parse.
        lstric = mng.elenco_pedane(CDate(txtdal.Text), CDate(txtal.Text), infcerca, True)
        ' In a single-line If, the statement after the colon is also conditional. When CheckBox1
        ' is unchecked, the grid and the total start again. When it is checked, new results are
        ' added to the earlier ones.
        If CheckBox1.Checked = False Then dtgrid.Rows.Clear() : totpedn = 0
        If Not IsNothing(lstric) Then
            ' The print list is cleared under the same condition as the grid, so both hold the
            ' same records.
            If CheckBox1.Checked = False Then lststampa.Clear()
            Dim tdcric As tabella_testata_documenti
            For i = 0 To lstric.Count - 1
                tdcric = New tabella_testata_documenti
                tdcric = lstric(i)
                lststampa.Add(tdcric)
                tdcric = Nothing

                Dim targa As String = lstric(i).targa_motrice & " " & lstric(i).targa_rimorchio

                ' Column order matters: 0 is the id, 1 is an unchecked box, 2 is the type, and 11
                ' is the year. dtgrid_CellContentClick reads columns 0 and 11 and reacts to clicks
                ' on column 2.
                dtgrid.Rows.Add(lstric(i).id_testata, False, lstric(i).descrizione_tipodoc, lstric(i).data_documento, _
                                lstric(i).numero_documento, lstric(i).lettera, lstric(i).denominazione, lstric(i).totale_documento, targa, lstric(i).posizione, lstric(i).totale_pedane, lstric(i).anno)
                ' Rows with 4 and 6 pallets give 10; with CheckBox1 checked, a second search adds
                ' to that 10.
                totpedn += lstric(i).totale_pedane
            Next
        End If
            If dtgrid.RowCount > 0 Then
                ' Counts every grid row, including rows added by earlier searches.
                Label9.Text = "Voci trovate " & dtgrid.Rows.Count
            Else
                Label9.Text = "Voci trovate 0"
            End If
            lstric = Nothing
            lbltot.Text = "Totale pedane " & totpedn
            Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnfiltra_Click(sender As Object, e As EventArgs) Handles btnfiltra.Click
        carica_documenti()
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ' Prints every record gathered in lststampa, including those kept from earlier searches.
        stampa_documenti_pedane(lststampa)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Try
            Dim frm As New view_periodo
            frm.Location = New Point(dtgrid.Width, txtdal.Top + 150)
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The dates are copied only on OK; the search still waits for btnfiltra.
                txtdal.Text = frm.txtdal.Text
                txtal.Text = frm.txtal.Text
            Else
            End If
            frm.Dispose()
            frm = Nothing
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmbtipodoc_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbtipodoc.SelectedIndexChanged

    End Sub

    Private Sub cmbtipodoc_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbtipodoc.SelectionChangeCommitted
        ' The value is read late-bound from the anonymous item; the blank item gives 0.
        infcerca.fk_tipodoc = cmbtipodoc.SelectedItem.value
    End Sub

    Private Sub cmbtipoped_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbtipoped.SelectedIndexChanged

    End Sub

    Private Sub cmbtipoped_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbtipoped.SelectionChangeCommitted
        infcerca.fk_pedana = cmbtipoped.SelectedItem.value
    End Sub

    Private Sub dtgrid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellContentClick
        ' Only the document-type column reacts, and the header row (index -1) is skipped.
        If e.ColumnIndex = 2 AndAlso e.RowIndex >= 0 Then
            Dim tipodoc As New tabella_testata_documenti
            tipodoc.id_testata = dtgrid.Item(0, e.RowIndex).Value
            tipodoc.anno = dtgrid.Item(11, e.RowIndex).Value
            Dim mngtipodoc As New manager_tabella_testata_documenti(stringa_di_connesione)
            ' A document locked by another user is not opened.
            If mngtipodoc.stato_documento_utente(tipodoc) = True Then
                MsgBox("Attenzione documento bloccato da un altro utente", MsgBoxStyle.Exclamation, "DrateZo")
                mngtipodoc = Nothing
                tipodoc = Nothing
                Exit Sub
            Else : End If
            ' Reloads the full record to get the sent, attached and issued flags that the checks
            ' below need.
            tipodoc = mngtipodoc.dettagli_record(tipodoc)
            ' The lock is taken after the sent, attached and issued warnings, so it is only
            ' held once the user goes on to open the document.
            If tipodoc.inviata_sdi = True Then
                MsgBox("Attenzione il documento selezionato è stato inviato allo Sdi", MsgBoxStyle.Exclamation, "Documenti")
                Dim ris As Integer = MsgBox("Voui procedere lo stesso?", MsgBoxStyle.YesNo, "DrateZo")
                If ris = vbNo Then
                    Exit Sub
                Else
                End If
            Else
            End If
            ' Each of these warnings lets the user stop with No before anything is locked.
            If tipodoc.allega = True Then
                MsgBox("Attenzione non è possibile entrare nei documenti evasi", MsgBoxStyle.Exclamation, "Documenti")
                Dim ris As Integer = MsgBox("Voui procedere lo stesso?", MsgBoxStyle.YesNo, "DrateZo")
                If ris = vbNo Then
                    Exit Sub
                Else
                End If
            Else
            End If
            If tipodoc.nome_fattura_elettronica <> "" Then
                MsgBox("Attenzione il documento selezionato è stato emesso", MsgBoxStyle.Exclamation, "Documenti")
                Dim ris As Integer = MsgBox("Voui procedere lo stesso?", MsgBoxStyle.YesNo, "DrateZo")
                If ris = vbNo Then
                    Exit Sub
                Else
                End If
            Else
            End If
            ' The document is locked before the detail form opens modally under the name
            ' "frmdocumenti".
            mngtipodoc.blocca_documento_da_utente(tipodoc)
            Dim frmdoc As New view_dettagli_testata_documento(tipodoc.id_testata, tipodoc.anno, False)
            frmdoc.Name = "frmdocumenti"
            frmdoc.ShowDialog()
            frmdoc.Dispose()
        End If
    End Sub
End Class
