' Shows tabella_testata_fondi records in dtgrid, filtered by a date range, picked subject, lot and
' product, a code and optional evaso and pagato flags, with totals and a weighted average price.
' The filter fields live in the shared infmagcerca object: the picker buttons fill it, the clear
' buttons reset it and btnfiltra_Click completes it and runs the query. The last result and its
' period text are kept for the print button. Selected headers can have their rows shown in
' dtgrid2, or be deleted.
Imports ixtelio

Public Class view_lista_fondi_pendenti
    ''' <summary>
    ''' Search criteria kept across clicks, so a subject, lot or product chosen earlier stays in
    ''' force until its clear button sets it back to 0.
    ''' </summary>
    Dim infmagcerca As New tabella_testata_fondi
    Dim pidang As Integer
    ''' <summary>
    ''' When positive, it overwrites fksoggetto on every filter click, replacing any subject chosen
    ''' with the picker.
    ''' </summary>
    Public Property id_anagrafica() As Integer
        Get
            Return pidang
        End Get
        Set(value As Integer)
            pidang = value
        End Set
    End Property
    ''' <summary>
    ''' The list handed to stampa_fondi_pendenti. It holds the same objects shown in the grid, so
    ''' the extra lines added to denominazione_soggetto also reach the printout.
    ''' </summary>
    Dim lststampa As New List(Of tabella_testata_fondi)
    Dim periodo_lststampa As String = ""
    ''' <summary>
    ''' Reads company record 1 only for its decimali setting, which sets the rounding of the
    ''' average. It then clears both grids, completes the criteria from the form and runs the dated
    ''' query.
    ''' </summary>
    Private Sub btnfiltra_Click(sender As Object, e As EventArgs) Handles btnfiltra.Click
        Dim rs As New tabella_azienda
        rs.id_azienda = 1
        Dim manage_azienda As New manager_tabella_azienda(stringa_di_connesione)
        rs = manage_azienda.dettagli_record(rs)
        manage_azienda = Nothing

        dtgrid.Rows.Clear()
        dtgrid2.Rows.Clear()


        Dim rsp As New List(Of tabella_testata_fondi)
        Dim manage As New manager_tabella_testata_fondi(stringa_di_connesione)

        If id_anagrafica > 0 Then
            infmagcerca.fksoggetto = id_anagrafica
        End If

        infmagcerca.attiva_ricerca_evaso = chkattft.Checked
        infmagcerca.evaso = chkft.Checked
        infmagcerca.attiva_ricerca_pagato = chkattpag.Checked
        infmagcerca.pagato = chkpag.Checked
        infmagcerca.contatore = txtcodice.Text

        Dim tot_qta, tot_valore, media, tot_valore_stimato, tot_saldo As Double
        rsp = manage.elenco_record(txtdal.Text, txtal.Text, infmagcerca)
        ' Updated before the result is checked, so an empty search still changes the period that
        ' the next print uses.
        periodo_lststampa = "Dal " & txtdal.Text & " al " & txtal.Text
        If Not IsNothing(rsp) Then
            ' The printout uses this list. When the query returns Nothing it is emptied.
            lststampa = rsp
            Dim tot_valore_media As Double = 0
            Dim tot_qta_media As Double = 0
            Dim tot_media As Double = 0
            For i = 0 To rsp.Count - 1
                ' Appends fund, parcel and lot as extra lines of the subject cell, and only for
                ' non-empty values. Because this changes the objects themselves, filtering again
                ' always starts from fresh query results.
                If rsp(i).nome_fondo <> "" Then rsp(i).denominazione_soggetto = rsp(i).denominazione_soggetto & vbCrLf & "Fondo: " & rsp(i).nome_fondo
                If rsp(i).particella <> "" Then rsp(i).denominazione_soggetto = rsp(i).denominazione_soggetto & vbCrLf & "Foglio/particella: " & rsp(i).particella
                If rsp(i).lotto <> "" Then rsp(i).denominazione_soggetto = rsp(i).denominazione_soggetto & vbCrLf & "Lotto: " & rsp(i).lotto

                ' Column positions matter elsewhere: 0 is idfondo, 8 is anno, 11 is valore and 16
                ' is the include check, set True here. totale, the detail view and delete read
                ' these indexes.
                dtgrid.Rows.Add(rsp(i).idfondo, rsp(i).data_acquisto, rsp(i).contatore, rsp(i).data_documento, rsp(i).numero_documento, rsp(i).denominazione_soggetto, rsp(i).nome_fondo, rsp(i).descrizione_articolo, rsp(i).anno, rsp(i).evaso, rsp(i).pagato, rsp(i).valore, rsp(i).media.ToString("N2"), rsp(i).qtatotale, rsp(i).lotto, rsp(i).fkarticolo, True, rsp(i).stima, rsp(i).saldo, rsp(i).annotazioni)
                tot_valore_stimato += rsp(i).stima
                tot_saldo += rsp(i).saldo
                tot_valore += rsp(i).valore
                tot_qta += rsp(i).qtatotale
                tot_qta_media += rsp(i).qtatotale
                ' Weights each row's average by its quantity. For example, qty 100 at 2.00 plus
                ' qty 300 at 3.00 gives (200 + 900) / 400 = 2.75.
                Dim tt As Double = rsp(i).qtatotale * rsp(i).media
                tot_valore_media += tt
                tt = 0
            Next
            Dim tot_qta_2 As Double = tot_qta_media
            Dim tot_val_media2 As Double = tot_valore_media
            ' With zero total quantity the division would give NaN, so the average is set to 0
            ' instead.
            If tot_qta_2 > 0 Then
                Dim t2 As Double = tot_val_media2 / tot_qta_2
                ' Rounded to the company's decimali places, with halves rounded away from zero:
                ' 2.745 becomes 2.75 with two decimals.
                tot_media = Math.Round(t2, rs.decimali, MidpointRounding.AwayFromZero)
            Else
                Dim t2 As Double = 0
                tot_media = 0
            End If

            rs = Nothing
            Label8.Text = "Voci trovate " & dtgrid.RowCount & " - Totale Qta. " & tot_qta.ToString & " -  Totale valore " & tot_valore.ToString("N2") & " - Totale stimato " & tot_valore_stimato & " - Saldo " & tot_saldo & " - Media " & tot_media

        Else
            lststampa = New List(Of tabella_testata_fondi)
            Label8.Text = ""
        End If
        ' Runs in both branches, so lbltot falls back to 0.00 when nothing is found.
        totale()

    End Sub
    ''' <summary>
    ''' Sums column 11 (valore) for the rows whose column 16 check is ticked. For example, values
    ''' 10, 20 and 5 with the second row unticked give 15.00.
    ''' </summary>
    Private Sub totale()
        Dim val_tot As Double
        For i = 0 To dtgrid.Rows.Count - 1
            If dtgrid.Item(16, i).Value = True Then
                val_tot += dtgrid.Item(11, i).Value
            End If

        Next
        lbltot.Text = val_tot.ToString("N2")
    End Sub

    Private Sub dtgrid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub
    Private Sub dtgrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
        ' Setting DialogResult on a modally shown form closes it with OK.
        Me.DialogResult = DialogResult.OK
    End Sub
    Private Sub dtgrid_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellEndEdit
        ' Only the include check affects the total. The recount happens when that cell leaves edit
        ' mode, not the moment the box is clicked.
        If e.ColumnIndex = 16 Then
            totale()
        End If
    End Sub
    Private Sub dtgrid_KeyDown(sender As Object, e As KeyEventArgs) Handles dtgrid.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Marked handled so the grid does not also act on the Enter key, such as moving to the
            ' next row.
            e.Handled = True
            Me.DialogResult = DialogResult.OK
        End If
    End Sub
    ''' <summary>
    ''' Takes the id from column 0 of the picker's current row and reloads the full record to get
    ''' its name. Any exception is swallowed, leaving the filter as it was.
    ''' </summary>
    Private Sub btncercasoggetto_Click(sender As Object, e As EventArgs) Handles btncercasoggetto.Click
        Try
            Dim listag As New view_lista_anagrafica
            Dim inf As New tabella_anagrafica
            Dim manage As New manager_tabella_anagrafica(stringa_di_connesione)
            If listag.ShowDialog() = Windows.Forms.DialogResult.OK Then
                inf.id_anagrafica = CType(listag.dtgrid(0, listag.dtgrid.CurrentCell.RowIndex).Value, Integer)
                inf = manage.dettagli_record(inf)
                infmagcerca.fksoggetto = inf.id_anagrafica
                txtsog.Text = inf.denominazione
                listag.Close()
                listag = Nothing

            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub btncerca_lotticonf_Click(sender As Object, e As EventArgs) Handles btncerca_lotticonf.Click
        ' The Using block disposes the picker whether or not a lot was chosen.
        Using lista As New view_lista_lotti
        If lista.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim inflotto As New tabella_lotti
            inflotto.id_lotto_indice = CType(lista.dtgrid(0, lista.dtgrid.CurrentCell.RowIndex).Value, Integer)
            Dim manage As New manager_tabella_lotti(stringa_di_connesione)
            inflotto = manage.dettagli_record(inflotto)
            txtlotto.Text = inflotto.codice_lotto
            infmagcerca.fklotto = inflotto.id_lotto_indice
        End If
        End Using
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        txtsog.Text = ""
        ' Clears the subject filter. On the next filter click, id_anagrafica still overrides this
        ' when it is positive.
        infmagcerca.fksoggetto = 0
    End Sub

    Private Sub btnannullannata_Click(sender As Object, e As EventArgs) Handles btnannullannata.Click
        txtlotto.Text = ""
        ' Clears the lot filter in the same way.
        infmagcerca.fklotto = 0
    End Sub
    Private Sub btncercaprodotto_Click(sender As Object, e As EventArgs) Handles btncercaprodotto.Click
        Try
            Dim elenco As New view_lista_prodotti_sian
            Dim inf As New tabella_articoli
            Dim manage As New manager_tabella_articoli(stringa_di_connesione)
            If elenco.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The product id comes from column 0 of the picker's current row. The cultivar,
                ' when present, is shown as a second line of the product text.
                inf.id_prodotto = CType(elenco.dtgrid(0, elenco.dtgrid.CurrentCell.RowIndex).Value, Integer)
                inf = manage.dettagli_record(inf)
                infmagcerca.fkarticolo = inf.id_prodotto
                txtprod.Text = inf.descrizione
                If inf.descrizione_cultivar <> "" Then txtprod.Text = txtprod.Text & vbCrLf & inf.descrizione_cultivar
                elenco.Close()
                elenco = Nothing
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        txtprod.Text = ""
        ' Clears the product filter in the same way.
        infmagcerca.fkarticolo = 0

    End Sub
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub chkattft_CheckedChanged(sender As Object, e As EventArgs) Handles chkattft.CheckedChanged
        ' evaso only takes part in the search with its activation box, so unticking the activation
        ' box also clears and locks it.
        If chkattft.Checked = True Then
            chkft.Enabled = True
        Else
            chkft.Enabled = False
            chkft.Checked = False
        End If
    End Sub

    Private Sub chkattpag_CheckedChanged(sender As Object, e As EventArgs) Handles chkattpag.CheckedChanged
        ' Same pairing for pagato and its activation box.
        If chkattpag.Checked = True Then
            chkpag.Enabled = True
        Else
            chkpag.Enabled = False
            chkpag.Checked = False
        End If

    End Sub
    ''' <summary>
    ''' Loads the rows of the selected header, keyed by idfondo and anno from columns 0 and 8. The
    ''' "Prezzo medio" text is replaced by the count and total quantity whenever the row list is not
    ''' Nothing. Any failure, such as having no current cell, shows "Trovati: 0".
    ''' </summary>
    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        Try
            dtgrid2.Rows.Clear()
            TextBox1.Text = "Trovati: 0"
            Dim info As New tabella_testata_fondi
            Dim manage As New manager_tabella_testata_fondi(stringa_di_connesione)
            info.idfondo = CType(dtgrid(0, dtgrid.CurrentCell.RowIndex).Value, Integer)
            info.anno = CType(dtgrid(8, dtgrid.CurrentCell.RowIndex).Value, Integer)
            info = manage.dettagli_record(info)

            Dim rsp As New List(Of tabella_righe_fondi)

            Dim manageri As New manager_tabella_righe_fondi(stringa_di_connesione)
            Dim inf As New tabella_righe_fondi
            inf.fktestata = CType(dtgrid(0, dtgrid.CurrentCell.RowIndex).Value, Integer)
            inf.anno = CType(dtgrid(8, dtgrid.CurrentCell.RowIndex).Value, Integer)
            rsp = manageri.elenco_record(inf)
            dtgrid2.Rows.Clear()
            TextBox1.Text = ""
            TextBox1.Text = "Prezzo medio " & info.media.ToString("N2")
            If Not IsNothing(rsp) Then
                Dim ttqta As Double
                For i = 0 To rsp.Count - 1
                    dtgrid2.Rows.Add(rsp(i).id_righe, rsp(i).data_documento, rsp(i).numero_documento, rsp(i).lettera, rsp(i).casse, rsp(i).qta, rsp(i).prezzo, rsp(i).pagato, rsp(i).fatturato, rsp(i).fk_lotto, rsp(i).descrizione_lotto, rsp(i).descrizione_imballo, rsp(i).annata)
                    ttqta += rsp(i).qta
                Next
                TextBox1.Text = "Trovati: " & rsp.Count & " - Totale Qtà: " & ttqta
            End If

        Catch ex As Exception
            TextBox1.Text = "Trovati: 0"

        End Try

    End Sub
    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click

        ' The period text is the one the printed list was loaded with.
        Call stampa_fondi_pendenti(lststampa, periodo_lststampa)


    End Sub

    Private Sub view_lista_fondi_pendenti_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The default period is the current calendar year, written as day/month/year text.
        txtdal.Text = "01/01/" & Date.Now.Year
        txtal.Text = "31/12/" & Date.Now.Year
        periodo_lststampa = "Dal " & txtdal.Text & " al " & txtal.Text
        ' The font size comes from user settings. The quantity decimals are read from company
        ' record 1 and stored in decqta.
        Me.Font = New System.Drawing.Font(Me.Font.FontFamily, My.Settings.dimensione_font)
        Dim rs As New tabella_azienda
        rs.id_azienda = 1
        Dim manage_azienda As New manager_tabella_azienda(stringa_di_connesione)
        rs = manage_azienda.dettagli_record(rs)
        decqta = rs.decimali_qta
        rs = Nothing
        manage_azienda = Nothing

    End Sub
    Dim decqta As Integer
    ''' <summary>
    ''' Loads the selected header by id and year and deletes it. The row leaves the grid only when
    ''' elimina_record returns True. Totals and the print list are not recalculated here, and errors
    ''' are swallowed.
    ''' </summary>
    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        Try

            Dim info As New tabella_testata_fondi
            Dim manage As New manager_tabella_testata_fondi(stringa_di_connesione)
            info.idfondo = CType(dtgrid(0, dtgrid.CurrentCell.RowIndex).Value, Integer)
            info.anno = CType(dtgrid(8, dtgrid.CurrentCell.RowIndex).Value, Integer)
            info = manage.dettagli_record(info)
            If manage.elimina_record(info) = True Then
                dtgrid.Rows.Remove(dtgrid.CurrentRow)
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Try
            Dim lista As New view_periodo
            ' Places the period picker at the grid's right edge. Dates are copied only on OK, and
            ' the list is not refreshed until the next filter click.
            lista.Location = New System.Drawing.Point(dtgrid.Width, txtdal.Top + 150)
            If lista.ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtdal.Text = lista.txtdal.Text
                txtal.Text = lista.txtal.Text
            End If
            lista.Dispose()
            lista = Nothing

        Catch ex As Exception

        End Try

    End Sub

    Private Sub AnnoDiEsercizioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AnnoDiEsercizioToolStripMenuItem.Click
        ' Shows column 8, the year column, which the detail and delete actions also read.
        dtgrid.Columns(8).Visible = True
    End Sub
End Class
