' Lists Intrastat document rows for a date range, either row by row in dtgrid or grouped in
' dtgrid_rag. The combo boxes and the subject picker write their choices into the shared filter
' object infcerca1, which carica_documenti1 passes to the row manager together with the two date
' boxes. The load handler fills the combos, sets the default period and shows the company's
' Intrastat value. In grouped mode the loaded list and its period text are also stored in
' lststampa and periodo_lststampa.
Imports ixtelio

Partial Public Class view_lista_intrastat
    Inherits System.Windows.Forms.Form

#Region "Dichiarazioni "

#End Region

#Region "Cerca Documenti"

    Private Sub carica_documenti1()

        ' DoEvents lets the wait cursor be painted before the query blocks the UI thread.
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Dim righe As New List(Of tabella_righe_documenti)
        Dim manager As New manager_tabella_righe_documenti(stringa_di_connesione)

        ' The checkbox decides which query runs. The same checkbox later decides which grid is
        ' filled, so both must agree within one call.
        If chkraggruppa.Checked = False Then
            righe = manager.elenco_intrastat(txtdal.Text, txtal.Text, infcerca1)
        Else
            righe = manager.elenco_intrastat_raggruppato_attivo(txtdal.Text, txtal.Text, infcerca1)
        End If

        ' Both grids are cleared so the grid not in use shows no stale rows.
        dtgrid.Rows.Clear()
        dtgrid_rag.Rows.Clear()

        If Not IsNothing(righe) Then

            ' The totals are Integer and are only added to in grouped mode. In detailed mode the
            ' label shows 0 for both.
            Dim qta As Integer
            Dim importo As Integer
            For i As Integer = 0 To righe.Count - 1
                If chkraggruppa.Checked = False Then
                    dtgrid.Rows.Add(righe(i).data, righe(i).numero, righe(i).lettera, righe(i).descrizione_anagrafica, righe(i).descrizione_articolo, righe(i).codice_nomeclatore, righe(i).colli, righe(i).peso_lordo, righe(i).peso_netto, righe(i).prezzo_netto, righe(i).codice_iva, righe(i).fk_articolo, righe(i).fk_anagrafica, righe(i).um, righe(i).importo_netto)
                Else
                    ' This is reassigned on every grouped row, but it always holds the same list
                    ' and period.
                    lststampa = righe
                    periodo_lststampa = "Dal " & txtdal.Text & " al " & txtal.Text
                    ' CInt rounds weight and amount for display using banker's rounding, so 2.5
                    ' becomes 2 and 3.5 becomes 4.
                    dtgrid_rag.Rows.Add(righe(i).tipo_documento, righe(i).partita_iva, righe(i).descrizione_anagrafica, righe(i).descrizione_articolo, righe(i).codice_nomeclatore, CInt(righe(i).peso_netto), CInt(righe(i).importo_netto), righe(i).fk_tipodoc, righe(i).provincia)
                    ' Each addition is rounded, so two weights of 1.4 add 1 each and total 2, not
                    ' 3.
                    qta = CInt(qta + righe(i).peso_netto)
                    importo = CInt(importo + righe(i).importo_netto)
                End If
            Next
            ' importo is an integer, so the N2 format always shows zero decimals.
            Label5.Text = "Totale qtà: " + qta.ToString("N0") + " - Totale ammontare " + importo.ToString("N2")
        End If

        Me.Cursor = Cursors.Default

    End Sub

#End Region

    Private Sub cmbaliquote_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbaliquote.SelectedIndexChanged
    End Sub

    Private Sub cmbaliquote_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbaliquote.SelectionChangeCommitted
        ' SelectedItem is one of the anonymous objects from carica_codici_iva, read late-bound.
        ' The blank first entry sets fk_iva to 0.
        infcerca1.fk_iva = cmbaliquote.SelectedItem.value
    End Sub

    Private Sub btncercasoggetto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncercasoggetto.Click
        Try
            Dim view_anag As New view_lista_anagrafica
            Dim anag As New tabella_anagrafica
            Dim manager_anag As New manager_tabella_anagrafica(stringa_di_connesione)
            If view_anag.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The picked id is read from column 0 of the picker grid's current row. This needs
                ' a current cell when the picker returns OK.
                anag.id_anagrafica = view_anag.dtgrid.Item(0, view_anag.dtgrid.CurrentCell.RowIndex).Value
                ' The full record is reloaded so its denominazione can be shown in cmbsoggetti.
                anag = manager_anag.dettagli_record(anag)
                infcerca1.fk_anagrafica = anag.id_anagrafica
                cmbsoggetti.Text = anag.denominazione
                view_anag.Close()
                view_anag = Nothing
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Resets the subject filter to 0 and blanks the displayed name.
        infcerca1.fk_anagrafica = 0
        cmbsoggetti.Text = ""
    End Sub

    Private Sub cmbtipodoc_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbtipodoc.SelectedIndexChanged
        infcerca1.fk_tipodoc = cmbtipodoc.SelectedItem.value
    End Sub

    Private Sub carica_codici_iva()
        Try
            cmbaliquote.Items.Clear()
            Dim manager As New manager_tabella_aliquoteiva(stringa_di_connesione)
            Dim elenco As New List(Of tabella_aliquote_iva)
            elenco = manager.elenco_record

            If Not IsNothing(elenco) Then

                cmbaliquote.DisplayMember = "codice_iva"
                ' A blank entry with value 0 comes first, so the user can choose no rate.
                cmbaliquote.Items.Add(New With {.codice_iva = "", .value = 0})
                For i As Integer = 0 To elenco.Count - 1
                    cmbaliquote.Items.Add(New With {.codice_iva = elenco(i).codice_iva + " - " + elenco(i).descrizione_iva, .value = elenco(i).id_iva})
                Next
            Else
                ' If there is no list, idiva is zeroed and the combo stays empty.
                idiva = 0
            End If
        Catch ex As Exception
            cmbaliquote.Items.Clear()
        End Try
    End Sub

    Private Sub carica_tipo_documenti()
        Try
            cmbtipodoc.Items.Clear()
            Dim manager As New manager_tabella_tipo_documenti(stringa_di_connesione)
            Dim elenco As New List(Of tabella_tipo_documenti)
            elenco = manager.elenco_record
            If Not IsNothing(elenco) Then
                cmbtipodoc.DisplayMember = "descrizione_documento"
                ' As with the rates, a blank first entry carries value 0.
                cmbtipodoc.Items.Add(New With {.descrizione_documento = "", .value = 0})
                For i As Integer = 0 To elenco.Count - 1
                    cmbtipodoc.Items.Add(New With {.descrizione_documento = elenco(i).descrizione_documento, .value = elenco(i).id_tipodocumento})
                Next
            Else
                infcerca.fk_tipodoc = 0
            End If
        Catch ex As Exception
            cmbtipodoc.Items.Clear()
            infcerca.fk_tipodoc = 0
        End Try
    End Sub

    Private Sub view_lista_intrastat_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim datada As DateTime = DateTime.Now
        ' Adding a month and then taking day 0 of that month gives the last day of the current
        ' month. For example, a date in March moves to April, and day 0 of April is the last day
        ' of March.
        datada = datada.AddMonths(1)
        Dim aldata As DateTime = DateSerial(datada.Year, datada.Month, 0)
        ' The start is the first of the current month; the month is not zero-padded.
        txtdal.Text = "01/" & DateTime.Now.Month & "/" & DateTime.Now.Year
        txtal.Text = aldata
        periodo_lststampa = "Dal " & txtdal.Text & " al " & txtal.Text
        carica_codici_iva()
        carica_tipo_documenti()
        Try
            Dim ogg As New tabella_azienda
            Dim manager_intra As New manager_tabella_azienda(stringa_di_connesione)
            ' The company's Intrastat value is read once at load and only displayed.
            ogg.idintrasta = manager_intra.dettagli_intra
            txtintra.Text = ogg.idintrasta
            ogg = Nothing
            manager_intra = Nothing

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try

    End Sub

End Class
