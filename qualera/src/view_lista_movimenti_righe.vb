Imports ixtelio
''' <summary>
''' Document line statistics (Contabilità ▸ Statistiche): the lines of the documents dated in a
''' period, filtered by subject, document type, article, agent and active/passive documents, with
''' the running balances of amount and quantity, from
''' manager_tabella_righe_documenti.elenco_righe_movimenti. "Stampa" hands the list shown to
''' stampa_righe_statistiche (rptstatistiche.rdlc) with the total.
''' </summary>
Public Class view_lista_movimenti_righe

    ''' <summary>
    ''' Shared filter: the lookup buttons set or clear its subject, document type, article and agent
    ''' keys, and those stay set across searches. filtra rewrites the checkbox flags into it before
    ''' every query.
    ''' </summary>
    Dim filtro As New tabella_righe_documenti
    ''' <summary>
    ''' Holds the list from the last search so the print shows the same rows as the grid. It is
    ''' empty before the first search.
    ''' </summary>
    Dim lststampa As New List(Of tabella_righe_documenti)
    ''' <summary>
    ''' Sum of importo_ivato over the rows shown. It is reset at the start of each search.
    ''' </summary>
    Dim totale As Double

    Private Sub view_lista_movimenti_righe_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Font = New Font(Me.Font.FontFamily, My.Settings.dimensione_font)
        ' The default period runs from the first day of the current year through today.
        txtdal.Value = New Date(Date.Today.Year, 1, 1)
        txtal.Value = Date.Today
        ' Only active documents are selected at first. Passive documents must be ticked by hand.
        chkattive.Checked = True
    End Sub

    Private Sub filtra()
        Me.Cursor = Cursors.WaitCursor
        ' Grid, print list and total are cleared before the query, so a Nothing result leaves an
        ' empty grid, an empty print list and a zero total.
        dtgrid.Rows.Clear()
        lststampa = New List(Of tabella_righe_documenti)
        totale = 0
        filtro.attive = chkattive.Checked
        filtro.passive = chkpassive.Checked
        filtro.attivasoloarticolo = chksoloarticolo.Checked
        filtro.riporto_saldo_euro = chksaldoeuro.Checked
        filtro.riporto_saldo_qta = chksaldoqta.Checked
        filtro.attiva_ricerca_saldo_prodotto = chksaldoprodotto.Checked
        Dim man As New manager_tabella_righe_documenti(stringa_di_connesione)
        ' .Date drops the time part of both pickers, so each bound is a bare date.
        Dim lista As List(Of tabella_righe_documenti) = man.elenco_righe_movimenti(txtdal.Value.Date, txtal.Value.Date, filtro)
        If Not IsNothing(lista) Then
            ' The print list is the same list object filled into the grid, so the print follows
            ' the grid's order.
            lststampa = lista
            For i As Integer = 0 To lista.Count - 1
                With lista(i)
                    ' Values must follow the grid's column order. saldo and saldoqta are copied
                    ' from each returned row and are not computed here.
                    dtgrid.Rows.Add(CDate(.data).ToString("dd/MM/yyyy"), .tipo_documento, .numero, .lettera, .descrizione_anagrafica, .descrizione_articolo, .colli, .peso_lordo, .peso_netto, .prezzo_netto, .sconto, .importo_netto, .descrizione_iva, .um, .importo_ivato, .saldo, .saldoqta)
                    ' For example, rows of 100.00 and 22.50 give a total of 122.50.
                    totale += .importo_ivato
                End With
            Next
        End If
        lbltotale.Text = "Totale ivato: " & FormatNumber(totale, 2) & "   "
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub tlsfiltra_Click(sender As Object, e As EventArgs) Handles tlsfiltra.Click
        filtra()
    End Sub

    Private Sub tlsstampa_Click(sender As Object, e As EventArgs) Handles tlsstampa.Click
        ' The total is passed as text that is already formatted. Before any search this is an
        ' empty list and zero with two decimals.
        stampa_righe_statistiche(lststampa, FormatNumber(totale, 2))
    End Sub

    Private Sub btnsoggetto_Click(sender As Object, e As EventArgs) Handles btnsoggetto.Click
        Dim lista As New view_lista_anagrafica
        If lista.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim anag As New tabella_anagrafica
            ' The id comes from column 0 of the picker's current row, and the record is reloaded
            ' to get denominazione. If the reload returns Nothing, the filter and the text box
            ' keep their previous values.
            anag.id_anagrafica = lista.dtgrid.Item(0, lista.dtgrid.CurrentCell.RowIndex).Value
            Dim m_anag As New manager_tabella_anagrafica(stringa_di_connesione)
            anag = m_anag.dettagli_record(anag)
            If Not IsNothing(anag) Then
                filtro.fk_anagrafica = anag.id_anagrafica
                txtsoggetto.Text = anag.denominazione
            End If
        End If
        ' Closes the dialog whichever result it returned.
        lista.Close()
    End Sub

    Private Sub btnnosoggetto_Click(sender As Object, e As EventArgs) Handles btnnosoggetto.Click
        ' 0 is the value used to take the subject out of the filter.
        filtro.fk_anagrafica = 0
        txtsoggetto.Text = ""
    End Sub

    Private Sub btntipodoc_Click(sender As Object, e As EventArgs) Handles btntipodoc.Click
        Dim lista As New view_lista_tipodoc
        If lista.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Id and name are read straight from picker columns 0 and 1, with no database lookup.
            ' Appending "" turns a null cell into an empty string.
            filtro.fk_tipodoc = lista.dtgrid.Item(0, lista.dtgrid.CurrentCell.RowIndex).Value
            txttipodoc.Text = lista.dtgrid.Item(1, lista.dtgrid.CurrentCell.RowIndex).Value & ""
        End If
        lista.Close()
    End Sub

    Private Sub btnnotipodoc_Click(sender As Object, e As EventArgs) Handles btnnotipodoc.Click
        filtro.fk_tipodoc = 0
        txttipodoc.Text = ""
    End Sub

    Private Sub btnarticolo_Click(sender As Object, e As EventArgs) Handles btnarticolo.Click
        Dim lista As New view_lista_prodotti_sian
        If lista.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim art As New tabella_articoli
            ' view_lista_prodotti_sian leaves the chosen product id in column 0.
            art.id_prodotto = lista.dtgrid.Item(0, lista.dtgrid.CurrentCell.RowIndex).Value
            Dim artc As New manager_tabella_articoli(stringa_di_connesione)
            art = artc.dettagli_record(art)
            If Not IsNothing(art) Then
                filtro.fk_articolo = art.id_prodotto
                txtarticolo.Text = art.descrizione
            End If
        End If
        lista.Close()
    End Sub

    Private Sub btnnoarticolo_Click(sender As Object, e As EventArgs) Handles btnnoarticolo.Click
        filtro.fk_articolo = 0
        txtarticolo.Text = ""
    End Sub

    Private Sub btnagente_Click(sender As Object, e As EventArgs) Handles btnagente.Click
        Dim lista As New view_lista_agente
        If lista.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Same pattern as the document type: id from column 0, name from column 1.
            filtro.fk_agente = lista.dtgrid.Item(0, lista.dtgrid.CurrentCell.RowIndex).Value
            txtagente.Text = lista.dtgrid.Item(1, lista.dtgrid.CurrentCell.RowIndex).Value & ""
        End If
        lista.Close()
    End Sub

    Private Sub btnnoagente_Click(sender As Object, e As EventArgs) Handles btnnoagente.Click
        filtro.fk_agente = 0
        txtagente.Text = ""
    End Sub
End Class
