' Lists document rows filtered by a date range, a warehouse, a subject and a packaging type, shows
' them in a grid and prints the last list loaded. The lookup dialogs, the warehouse combo and the
' clear buttons all write their choices into one shared filter record, infmagacerca.
' filtra_movimenti passes that record to the rows manager together with the two date boxes.
' Printing uses lststampa and periodo_lststampa, which are replaced only when a filter returns a
' list.
Imports ixtelio

Public Class view_lista_movimentazioni_imballi_posizione
    ''' <summary>
    ''' Shared filter record: its fk_magazzino, fk_anagrafica and fk_imballo fields are set by the
    ''' selectors and reset to 0 by the clear actions.
    ''' </summary>
    Dim infmagacerca As New tabella_righe_documenti
    Dim lststampa As New List(Of tabella_righe_documenti)
    ''' <summary>
    ''' Period caption handed to the print routine; it is set on load and again after each filter
    ''' that returns a list.
    ''' </summary>
    Dim periodo_lststampa As String = ""

    Private Sub carica_magazzini()
        Try
            Me.cmblistamagazzini.Items.Clear()

            Dim lettura_magazzini As New manager_tabella_magazzini(stringa_di_connesione)
            Dim lista_magazzini As New List(Of tabella_magazzini)
            lista_magazzini = lettura_magazzini.elenco_record

            If Not IsNothing(lista_magazzini) Then
                Me.cmblistamagazzini.DisplayMember = "denominazione"
                ' The blank first entry carries Value 0, so choosing it sets the warehouse filter
                ' back to 0 through SelectionChangeCommitted.
                Me.cmblistamagazzini.Items.Add(New With {.denominazione = "", .Value = 0})
                For x As Integer = 0 To lista_magazzini.Count - 1
                    ' Items are anonymous objects: DisplayMember shows denominazione, and Value
                    ' holds the id that is read late-bound when the selection is committed.
                    Me.cmblistamagazzini.Items.Add(New With {.denominazione = lista_magazzini.Item(x).denominazione, .Value = lista_magazzini.Item(x).id_magazzino})
                Next

            Else
                infmagacerca.fk_magazzino = 0
            End If
        Catch ex As Exception
            Me.cmblistamagazzini.Items.Clear()
            ' On any failure the combo is left empty and the warehouse filter is reset to 0.
            infmagacerca.fk_magazzino = 0
        End Try


    End Sub
    Private Sub carica_magazzino_predefinito()
        Dim magazzino_predefinito As New tabella_magazzini
        Dim lettura_magazzino As New manager_tabella_magazzini(stringa_di_connesione)
        magazzino_predefinito = lettura_magazzino.record_predefinito

        If Not IsNothing(magazzino_predefinito) Then

            ' A change made in code does not raise SelectionChangeCommitted, so the filter id is
            ' copied here directly.
            Me.cmblistamagazzini.Text = magazzino_predefinito.denominazione

            infmagacerca.fk_magazzino = magazzino_predefinito.id_magazzino
        End If

    End Sub
    Private Sub btnfiltra_Click(sender As System.Object, e As System.EventArgs) Handles btnfiltra.Click

        filtra_movimenti()

    End Sub

    Private Sub filtra_movimenti()
        Me.Cursor = Cursors.WaitCursor
        ' DoEvents lets the wait cursor appear before the blocking query runs.
        Application.DoEvents()
        Dim lista_movimenti As New List(Of tabella_righe_documenti)
        Dim lettura_movimenti As New manager_tabella_righe_documenti(stringa_di_connesione)

        ' CDate parses the box text with the current culture, so text that is not a date throws
        ' before the grid is cleared.
        lista_movimenti = lettura_movimenti.elenco_record_per_imballi_posizione(CDate(txtdal.Text), CDate(txtal.Text), infmagacerca)

        Me.dtgrid.Rows.Clear()

        If Not IsNothing(lista_movimenti) Then
            For x As Integer = 0 To lista_movimenti.Count - 1

                ' The values are positional and must follow the grid's column order; the first
                ' column always gets 0.
                Me.dtgrid.Rows.Add(0, lista_movimenti.Item(x).causale_documento, lista_movimenti.Item(x).numero, lista_movimenti.Item(x).descrizione_anagrafica, lista_movimenti.Item(x).targa,
                                 lista_movimenti.Item(x).descrizione_articolo, lista_movimenti.Item(x).tipologia, lista_movimenti.Item(x).descrizione_imballo, lista_movimenti.Item(x).pedane,
                                  lista_movimenti.Item(x).colli, lista_movimenti.Item(x).posizione)

            Next
            ' The print list is the same list shown in the grid. When the query returns Nothing,
            ' the earlier print list and period stay in place.
            lststampa = lista_movimenti
            periodo_lststampa = "Dal " & Me.txtdal.Text & " al " & Me.txtal.Text
        Else
            lista_movimenti = Nothing
        End If
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        Dim lista_imbal As New view_lista_imballi(False)
        If lista_imbal.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim lettura_imbal As New manager_tabella_imballi(stringa_di_connesione)
            Dim imb_seleziona As New tabella_imballi
            ' Column 0 of the dialog's current row is taken as the packaging id.
            imb_seleziona.id_imballo = CInt(lista_imbal.dtgrid.Item(0, lista_imbal.dtgrid.CurrentCell.RowIndex).Value)
            imb_seleziona = lettura_imbal.dettagli_record(imb_seleziona)

            Me.txtimb.Text = imb_seleziona.descrizione_imballo

            infmagacerca.fk_imballo = imb_seleziona.id_imballo
        End If
        lista_imbal.Dispose()

    End Sub

    Private Sub btncercasoggetto_Click(sender As System.Object, e As System.EventArgs) Handles btncercasoggetto.Click

        Try
            Dim lista_soggett As New view_lista_anagrafica
            Dim ana_seleziona As New tabella_anagrafica
            Dim lettura_anagrafica As New manager_tabella_anagrafica(stringa_di_connesione)


            If lista_soggett.ShowDialog = Windows.Forms.DialogResult.OK Then
                ana_seleziona.id_anagrafica = CInt(lista_soggett.dtgrid.Item(0, lista_soggett.dtgrid.CurrentCell.RowIndex).Value)
                ana_seleziona = lettura_anagrafica.dettagli_record(ana_seleziona)

                infmagacerca.fk_anagrafica = ana_seleziona.id_anagrafica
                Me.cmbsoggetti.Text = ana_seleziona.denominazione

                ' The dialog is closed on OK and then always disposed, whatever the result.
                lista_soggett.Close()
            End If
            lista_soggett.Dispose()
        Catch ex As Exception

        End Try


    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Me.cmbsoggetti.Text = ""
        infmagacerca.fk_anagrafica = 0
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Me.txtimb.Text = ""
        infmagacerca.fk_imballo = 0
    End Sub

    Private Sub view_lista_movimentazioni_imballi_posizione_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim data_fine_mese_att As Date = Date.Now
        data_fine_mese_att = data_fine_mese_att.AddMonths(1)
        ' DateSerial with day 0 gives the last day of the month before. On 15 March, AddMonths(1)
        ' gives 15 April, so the result is 31 March.
        data_fine_mese_att = DateSerial(data_fine_mese_att.Year, data_fine_mese_att.Month, 0)

        ' The month is not zero-padded: in March this gives "01/3/" followed by the year.
        Me.txtdal.Text = "01/" & Date.Now.Month & "/" & Date.Now.Year
        Me.txtal.Text = CStr(data_fine_mese_att)
        periodo_lststampa = "Dal " & Me.txtdal.Text & " al " & Me.txtal.Text

        carica_magazzini()
        ' The combo is filled first, so the default warehouse's name is set after its item already
        ' exists.
        carica_magazzino_predefinito()
    End Sub

    Private Sub cmblistamagazzini_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmblistamagazzini.SelectedIndexChanged

    End Sub

    Private Sub cmblistamagazzini_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmblistamagazzini.SelectionChangeCommitted
        ' SelectedItem is an Object, so .value is resolved late-bound, and VB's name matching
        ' ignores case, so it finds Value.
        infmagacerca.fk_magazzino = CInt(Me.cmblistamagazzini.SelectedItem.value)

    End Sub

    Private Sub ToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton1.Click
        If Not IsNothing(lststampa) Then
            ' The period text is the one the printed list was loaded with.
            stampa_movimenti_imballaggi_per_posizione(lststampa, periodo_lststampa)
        End If
    End Sub

    Private Sub Button7_Click(sender As System.Object, e As System.EventArgs) Handles Button7.Click
        'imposto il periodo di stampa
        Try
            Dim periodo_di_stampa As New view_periodo
            periodo_di_stampa.Location = New Point(Me.dtgrid.Width, Me.txtdal.Top + 150)

            If periodo_di_stampa.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Only the text boxes change here; the grid and the print period change on the
                ' next filter.
                Me.txtdal.Text = periodo_di_stampa.txtdal.Text
                Me.txtal.Text = periodo_di_stampa.txtal.Text
            End If
            periodo_di_stampa.Dispose()
            periodo_di_stampa = Nothing
        Catch ex As Exception

        End Try

    End Sub
End Class
