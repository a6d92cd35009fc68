Imports System.Data.OleDb
Imports ixtelio

''' <summary>
''' Counter sale on a touch screen. Lines come from the category/article buttons, the barcode
''' reader, the quick keys R1-R4 (the products' "Tasto rapido" F2-F5) or the product list; the
''' keypad gives a quantity (X), a price (€, or the price of a quick-key line), a discount (%) or a
''' new quantity (Qtà). "Stampa" stores the sale as a document of the chosen type (header, lines
''' and, when the type moves the warehouse, their stock movements, in one transaction through
''' manager_tabella_righe_documenti_righe_magazzino, as the document editor saves) and prints it.
''' Grid columns: 0 id, 1 article, 2 description, 3 qty, 4 price with VAT, 5 net price, 6 discount,
''' 7 total, 8 net total, 9 VAT id, 10 VAT %, 11 VAT code, 12 VAT description, 13 barcode,
''' 14 colour, 15 size, 16 unit, 17 line number.
''' </summary>
Partial Public Class view_vendita_al_banco

#Region "apertura"

    ''' <summary>
    ''' Sets up the paging sizes, the warehouse and price-list combos and the category table, then
    ''' shows the first category page and opens an empty sale. The combo items are anonymous objects
    ''' with a Value member, so later code reads the id through late binding as SelectedItem.Value.
    ''' If any query fails, a message is shown but paging and nuova_vendita still run with whatever
    ''' was loaded before the failure.
    ''' </summary>
    Private Sub view_vendita_al_banco_Load(sender As Object, e As EventArgs) Handles Me.Load
        btnarticoli = New List(Of Button)
        ' The design-time row and column counts of the two layout panels are the page sizes. A
        ' category page holds one button per row, and an article page holds rows times columns
        ' buttons.
        totale_righe_per_categoria = TableLayoutPanel1.RowCount
        totale_righe_per_articoli = TableLayoutPanel3.RowCount
        totale_colonne_per_articoli = TableLayoutPanel3.ColumnCount
        Try
            cmblistamagazzini.Items.Clear()
            cmblistamagazzini.DisplayMember = "denominazione"
            Dim manager_magazzini As New manager_tabella_magazzini(stringa_di_connesione)
            Dim magazzini As List(Of tabella_magazzini) = manager_magazzini.elenco_record()
            Dim predefinito As tabella_magazzini = manager_magazzini.record_predefinito()
            If Not IsNothing(magazzini) Then
                For i As Integer = 0 To magazzini.Count - 1
                    cmblistamagazzini.Items.Add(New With {.denominazione = magazzini(i).denominazione, .Value = magazzini(i).id_magazzino})
                    ' Only the warehouse flagged as default is preselected. If none matches, the
                    ' combo has no selection and registra_vendita leaves fk_magazzino of the
                    ' header unset.
                    If Not IsNothing(predefinito) AndAlso predefinito.id_magazzino = magazzini(i).id_magazzino Then cmblistamagazzini.SelectedIndex = i
                Next
            End If

            cmblistino.Items.Clear()
            cmblistino.DisplayMember = "descrizione_listino"
            Dim listini As List(Of tabella_listino_vendite) = New manager_tabella_listinovendite(stringa_di_connesione).elenco_record()
            If Not IsNothing(listini) Then
                For i As Integer = 0 To listini.Count - 1
                    cmblistino.Items.Add(New With {.descrizione_listino = listini(i).descrizione_listino, .Value = listini(i).id_listino})
                Next
                ' The first list is preselected so that aggiungi_articolo has an idlist to read
                ' from the very first line.
                If cmblistino.Items.Count > 0 Then cmblistino.SelectedIndex = 0
            End If

            ' Categories are read only here, once per opening. Paging works over this in-memory
            ' table, so categories added later appear only when the window is opened again.
            Dim adapter As New OleDbDataAdapter("SELECT id_categoria,descrizione_categoria FROM categorie ORDER BY descrizione_categoria", stringa_di_connesione)
            dttab_categorie.Clear()
            adapter.Fill(dttab_categorie)
            adapter = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        pagina_categoria = 1
        carica_bottoni_categorie()
        nuova_vendita()
    End Sub

    Private Sub view_vendita_al_banco_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Back on this window, the barcode reader writes into its box.
        txtbarcode.Focus()
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Once the window is shown, the barcode box takes the focus.
        Timer1.Enabled = False
        txtbarcode.Focus()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

#End Region

#Region "categorie e articoli"

    ''' <summary>
    ''' One button per category of the current page, down the single column of TableLayoutPanel1.
    ''' </summary>
    Private Sub carica_bottoni_categorie()
        TableLayoutPanel1.Controls.Clear()
        btncategorie.Clear()
        count_totale_ciclo_categoria = dttab_categorie.Rows.Count
        ' The page count is rounded up and is at least 1. For example, 23 categories on 10 rows
        ' give Ceiling(2.3) = 3 pages, and an empty table still gives 1 page, so page 1 is always
        ' valid and the forward button does nothing.
        totale_pagine_categoria = Math.Max(1, CInt(Math.Ceiling(count_totale_ciclo_categoria / totale_righe_per_categoria)))
        ' Page 3 with 10 rows starts at index 20. Rows 20 to 22 get buttons, then index 23 reaches
        ' the count and the loop stops, so the lower cells of the panel stay empty.
        posizione_partenza_ciclo_categoria = (pagina_categoria - 1) * totale_righe_per_categoria
        For r As Integer = 0 To totale_righe_per_categoria - 1
            Dim indice As Integer = posizione_partenza_ciclo_categoria + r
            If indice >= count_totale_ciclo_categoria Then Exit For
            Dim bottone As New Button
            bottone.Dock = DockStyle.Fill
            bottone.Text = dttab_categorie.Rows(indice)("descrizione_categoria").ToString
            ' The Tag keeps the category id, and categoria_Click reads it back with CInt to filter
            ' the articles.
            bottone.Tag = dttab_categorie.Rows(indice)("id_categoria")
            AddHandler bottone.Click, AddressOf categoria_Click
            TableLayoutPanel1.Controls.Add(bottone, 0, r)
            btncategorie.Add(bottone)
        Next
    End Sub

    Private Sub btnavanzacategoria_Click(sender As Object, e As EventArgs) Handles btnavanzacategoria.Click
        If pagina_categoria < totale_pagine_categoria Then
            pagina_categoria += 1
            carica_bottoni_categorie()
        End If
    End Sub

    Private Sub btndecrementacategoria_Click(sender As Object, e As EventArgs) Handles btndecrementacategoria.Click
        If pagina_categoria > 1 Then
            pagina_categoria -= 1
            carica_bottoni_categorie()
        End If
    End Sub

    ''' <summary>
    ''' A category shows its articles from the first page.
    ''' </summary>
    Private Sub categoria_Click(sender As Object, e As EventArgs)
        Try
            ' The connection is handed over closed. DataAdapter.Fill opens it and closes it again
            ' by itself. OleDb binds parameters by position, so the single placeholder just needs
            ' to match the single parameter added.
            Dim comando As New OleDbCommand("SELECT id_prodotto,descrizione FROM articoli WHERE fk_categoria=@fk_categoria ORDER BY descrizione", New OleDbConnection(stringa_di_connesione))
            comando.Parameters.AddWithValue("@fk_categoria", CInt(CType(sender, Button).Tag))
            Dim adapter As New OleDbDataAdapter(comando)
            ' The table is emptied before filling, so the buttons show only the clicked category
            ' and never articles of the one before.
            dttab_articoli.Clear()
            adapter.Fill(dttab_articoli)
            adapter = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        ' Every category starts from its first page of articles, whatever page the previous
        ' category was on.
        pagina_articoli = 1
        carica_bottoni_articoli()
    End Sub

    ''' <summary>
    ''' The articles of the current page fill TableLayoutPanel3 column by column.
    ''' </summary>
    Private Sub carica_bottoni_articoli()
        TableLayoutPanel3.Controls.Clear()
        btnarticoli.Clear()
        Dim per_pagina As Integer = totale_righe_per_articoli * totale_colonne_per_articoli
        count_totale_ciclo_articoli = dttab_articoli.Rows.Count
        ' With 4 rows and 3 columns a page holds 12 articles. 30 articles give Ceiling(2.5) = 3
        ' pages, and none gives 1.
        totale_pagine_articoli = Math.Max(1, CInt(Math.Ceiling(count_totale_ciclo_articoli / per_pagina)))
        posizione_partenza_ciclo_articoli = (pagina_articoli - 1) * per_pagina
        For colonna_articoli = 0 To totale_colonne_per_articoli - 1
            For riga As Integer = 0 To totale_righe_per_articoli - 1
                ' Articles fill column by column. With 4 rows, page 2 starts at 12, and column 1
                ' row 2 takes index 12 + 1*4 + 2 = 18.
                Dim indice As Integer = posizione_partenza_ciclo_articoli + colonna_articoli * totale_righe_per_articoli + riga
                ' Exit For leaves only the row loop. Every later column starts at a higher index,
                ' so it exits at once too and no more buttons are added.
                If indice >= count_totale_ciclo_articoli Then Exit For
                Dim bottone As New Button
                bottone.Dock = DockStyle.Fill
                bottone.Text = dttab_articoli.Rows(indice)("descrizione").ToString
                bottone.Tag = dttab_articoli.Rows(indice)("id_prodotto")
                AddHandler bottone.Click, AddressOf articolo_Click
                TableLayoutPanel3.Controls.Add(bottone, colonna_articoli, riga)
                btnarticoli.Add(bottone)
            Next
        Next
    End Sub

    Private Sub btnavanzaart_Click(sender As Object, e As EventArgs) Handles btnavanzaart.Click
        If pagina_articoli < totale_pagine_articoli Then
            pagina_articoli += 1
            carica_bottoni_articoli()
        End If
    End Sub

    Private Sub btndecrementaart_Click(sender As Object, e As EventArgs) Handles btndecrementaart.Click
        If pagina_articoli > 1 Then
            pagina_articoli -= 1
            carica_bottoni_articoli()
        End If
    End Sub

    Private Sub articolo_Click(sender As Object, e As EventArgs)
        ' Plain article buttons carry no colour, size or read code. With an empty code,
        ' aggiungi_articolo uses the article's own barcode.
        aggiungi_articolo(CInt(CType(sender, Button).Tag), "", "", "")
    End Sub

    ''' <summary>
    ''' Picks an article from the product list.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            Dim vista As New view_lista_prodotti_sian
            If vista.ShowDialog = DialogResult.OK Then
                ' Column 0 of the product list's current row is taken as the article id.
                aggiungi_articolo(vista.dtgrid.Item(0, vista.dtgrid.CurrentCell.RowIndex).Value, "", "", "")
            End If
            vista.Close()
            vista = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        ' The focus goes back to the barcode box whether or not an article was picked, so the
        ' reader can carry on.
        txtbarcode.Focus()
    End Sub

    ''' <summary>
    ''' Enter after a code read: with "Varianti" the code is a size/colour barcode, otherwise the
    ''' article's own barcode.
    ''' </summary>
    Private Sub txtbarcode_KeyDown(sender As Object, e As KeyEventArgs) Handles txtbarcode.KeyDown
        ' Only Enter with some text triggers a lookup. Other keys just let the reader keep typing.
        If e.KeyCode <> Keys.Enter Or txtbarcode.Text = "" Then Exit Sub
        Dim codice_letto As String = txtbarcode.Text
        ' The box is emptied before the lookup, so the next read starts clean even when this code
        ' is not found.
        txtbarcode.Text = ""
        If chkvarianti.Checked Then
            ' In variant mode the read code is looked up among size/colour barcodes. The line then
            ' takes that variant's article, colour, size and barcode.
            Dim variante As tabella_taglie_colori = New manager_tabella_taglie_colori(stringa_di_connesione).dettagli_record(codice_letto)
            If Not IsNothing(variante) Then
                aggiungi_articolo(variante.fk_articolo, variante.colore, variante.taglia, variante.barcode)
                Exit Sub
            End If
        Else
            Dim idarticolo As Object = Nothing
            ' ExecuteScalar gives Nothing when no row matches and DBNull when the column is null,
            ' so both cases are checked below before the id is used.
            Using connessione As New OleDbConnection(stringa_di_connesione)
                connessione.Open()
                Dim comando As New OleDbCommand("SELECT id_prodotto FROM articoli WHERE barcode=@barcode", connessione)
                comando.Parameters.AddWithValue("@barcode", codice_letto)
                idarticolo = comando.ExecuteScalar()
            End Using
            If Not IsNothing(idarticolo) AndAlso Not IsDBNull(idarticolo) Then
                aggiungi_articolo(CInt(idarticolo), "", "", codice_letto)
                Exit Sub
            End If
        End If
        ' Reached when either lookup finds nothing. The successful paths leave the sub before this
        ' message.
        MsgBox("Plu non trovato", MsgBoxStyle.Critical, "DrateZo")
    End Sub

    ''' <summary>
    ''' Adds a line for the article, at the price of the chosen list (prezzo1..9 of the list's id,
    ''' with or without VAT as the article says) or at the price typed on the keypad (prz), for the
    ''' quantity set with X (negative while "Reso" is on).
    ''' </summary>
    Private Sub aggiungi_articolo(ByVal idarticolo As Integer, ByVal colore As String, ByVal taglia As String, ByVal codice_letto As String)
        Try
            Dim articolo As New tabella_articoli
            articolo.id_prodotto = idarticolo
            articolo = New manager_tabella_articoli(stringa_di_connesione).dettagli_record(articolo)
            If IsNothing(articolo) Then
                MsgBox("Plu non trovato", MsgBoxStyle.Critical, "DrateZo")
                Exit Sub
            End If
            ' With no list selected, idlist keeps whatever value it already had.
            If Not IsNothing(cmblistino.SelectedItem) Then idlist = cmblistino.SelectedItem.Value
            Dim lordo, netto As Double
            ' A price typed on the keypad wins over any list and is taken as VAT included. For
            ' example, 12.20 at 22% VAT gives a net of 12.20 / 1.22 = 10.00.
            If prz <> 0 Then
                lordo = prz
                netto = Math.Round(lordo / (1 + articolo.iva / 100), 2, MidpointRounding.AwayFromZero)
            ElseIf idlist >= 1 And idlist <= 9 Then
                ' CallByName reads the property named prezzo plus the list id, so list 3 reads
                ' prezzo3, and its ivato_3 flag tells whether that price already includes VAT. A
                ' list id outside 1 to 9 falls to the article's net selling price.
                Dim prezzo_listino As Double = CallByName(articolo, "prezzo" & idlist, CallType.Get)
                If CallByName(articolo, "ivato_" & idlist, CallType.Get) = True Then
                    lordo = prezzo_listino
                    netto = Math.Round(lordo / (1 + articolo.iva / 100), 2, MidpointRounding.AwayFromZero)
                Else
                    netto = prezzo_listino
                    ' A net list price gets VAT added and is rounded half away from zero. For
                    ' example, 10.00 at 22% gives 12.20.
                    lordo = Math.Round(netto * (1 + articolo.iva / 100), 2, MidpointRounding.AwayFromZero)
                End If
            Else
                netto = articolo.prezzo_vendita_netto
                lordo = Math.Round(netto * (1 + articolo.iva / 100), 2, MidpointRounding.AwayFromZero)
            End If
            Dim descrizione As String = articolo.descrizione
            ' Colour and size go on a second line of the description, in the same form
            ' VariantiToolStripMenuItem writes.
            If colore <> "" Then descrizione = descrizione & vbNewLine & colore & " - " & taglia
            If codice_letto = "" Then codice_letto = articolo.barcode
            ' Return mode only changes the sign. For example, X 2 with Reso on adds a line of -2.
            Dim quantita As Double = If(reso, -qta1, qta1)
            ' The values follow the grid's column order. Discount and totals start at 0 and are
            ' computed by ricalcola_riga. The line number is evaluated before the row is added.
            Dim r As Integer = dtgrid.Rows.Add(0, articolo.id_prodotto, descrizione, quantita, lordo, netto, 0, 0, 0, articolo.fk_idiva, articolo.iva, articolo.cod_iva, articolo.descrizione_iva, codice_letto, colore, taglia, articolo.descrizione_um, dtgrid.RowCount + 1)
            ricalcola_riga(r)
            ' Making the new line current turns it into the target of Qtà, €, %, Varianti and the
            ' delete key.
            dtgrid.CurrentCell = dtgrid.Item(2, r)
            lbldesc.Text = articolo.descrizione & "  " & quantita & " x " & lordo.ToString("N2")
            ' The quantity, the typed price and the keypad text are spent on this one line. The
            ' next line starts again at quantity 1 and the list price. Return mode stays on.
            qta1 = 1
            prz = 0
            strtastiera = ""
            lblper.Text = ""
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        txtbarcode.Focus()
    End Sub

    ''' <summary>
    ''' Colour and size of the chosen line, from the article's grid of barcodes.
    ''' </summary>
    Private Sub VariantiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VariantiToolStripMenuItem.Click
        If IsNothing(dtgrid.CurrentRow) Then Exit Sub
        Try
            Dim r As Integer = dtgrid.CurrentRow.Index
            Dim articolo As New tabella_articoli
            ' Column 1 holds the article id of the line.
            articolo.id_prodotto = dtgrid.Item(1, r).Value
            articolo = New manager_tabella_articoli(stringa_di_connesione).dettagli_record(articolo)
            If IsNothing(articolo) Then Exit Sub
            Dim varianti As New view_barcode_taglie_colori(articolo.id_prodotto, articolo.colore, articolo.scalarino)
            varianti.attivadoppoclick = True
            If varianti.ShowDialog = DialogResult.OK AndAlso Not IsNothing(varianti.dtgri1.CurrentCell) Then
                Dim cella As DataGridViewCell = varianti.dtgri1.CurrentCell
                ' Column 0 of the chosen row of the variant grid is the colour, and the name of
                ' the chosen column is the size.
                dtgrid.Item(14, r).Value = varianti.dtgri1.Item(0, cella.RowIndex).Value
                dtgrid.Item(15, r).Value = varianti.dtgri1.Columns(cella.ColumnIndex).Name
                ' A barcode is taken only from a size column. Column 0 holds the colour itself, so
                ' choosing it leaves the line's barcode as it was.
                If cella.ColumnIndex > 0 Then dtgrid.Item(13, r).Value = cella.Value
                ' The description is rebuilt from the article's own text, so an earlier
                ' colour-size line is replaced and not stacked.
                dtgrid.Item(2, r).Value = articolo.descrizione & vbNewLine & dtgrid.Item(14, r).Value & " - " & dtgrid.Item(15, r).Value
            End If
            varianti.Close()
            varianti = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

#End Region

#Region "tastiera"

    ''' <summary>
    ''' Each key appends its own caption to the pending text. A second comma is ignored, so the text
    ''' stays one number, such as 1,5.
    ''' </summary>
    Private Sub tasto_numerico_Click(sender As Object, e As EventArgs) Handles btn0.Click, btn1.Click, btn2.Click, btn3.Click, btn4.Click, btn5.Click, btn6.Click, btn7.Click, btn8.Click, Button5.Click, btnvirg.Click
        Dim tasto As String = CType(sender, Button).Text
        If tasto = "," And strtastiera.Contains(",") Then Exit Sub
        strtastiera &= tasto
        lbldesc.Text = strtastiera
    End Sub

    ''' <summary>
    ''' The number typed, or Nothing (with a message) when none is typed.
    ''' </summary>
    Private Function valore_digitato() As Object
        ' The text is read with CDbl, which follows the current culture's decimal separator.
        If strtastiera = "" OrElse Not IsNumeric(strtastiera) Then
            MsgBox("Digitare prima il valore", MsgBoxStyle.Exclamation, "DrateZo")
            Return Nothing
        End If
        Dim valore As Double = CDbl(strtastiera)
        ' The keypad text is spent only when a number is returned. On failure it stays, so the
        ' user can finish typing. The result is an Object so that Nothing can mean no value, and
        ' callers compare it through late binding.
        strtastiera = ""
        Return valore
    End Function

    ''' <summary>
    ''' CL drops the pending entry, the next-line quantity and the typed price. The lines and return
    ''' mode are untouched.
    ''' </summary>
    Private Sub btncl_Click(sender As Object, e As EventArgs) Handles btncl.Click
        strtastiera = ""
        qta1 = 1
        prz = 0
        lbldesc.Text = ""
        lblper.Text = ""
    End Sub

    ''' <summary>
    ''' X: the typed number is the quantity of the next line.
    ''' </summary>
    Private Sub btnper_Click(sender As Object, e As EventArgs) Handles btnper.Click
        Dim valore As Object = valore_digitato()
        ' The quantity must be positive, because return mode alone supplies the minus sign.
        If IsNothing(valore) OrElse valore <= 0 Then Exit Sub
        qta1 = valore
        lblper.Text = qta1 & " X"
    End Sub

    Private Sub btnqta_Click(sender As Object, e As EventArgs) Handles btnqta.Click
        If IsNothing(dtgrid.CurrentRow) Then Exit Sub
        Dim valore As Object = valore_digitato()
        If IsNothing(valore) OrElse valore = 0 Then Exit Sub
        Dim r As Integer = dtgrid.CurrentRow.Index
        ' A returned line stays a return.
        dtgrid.Item(3, r).Value = If(dtgrid.Item(3, r).Value < 0, -Math.Abs(valore), Math.Abs(valore))
        ricalcola_riga(r)
    End Sub

    ''' <summary>
    ''' €: the typed number is the new price (VAT included) of the chosen line.
    ''' </summary>
    Private Sub btneuro_Click(sender As Object, e As EventArgs) Handles btneuro.Click
        If IsNothing(dtgrid.CurrentRow) Then Exit Sub
        Dim valore As Object = valore_digitato()
        If IsNothing(valore) Then Exit Sub
        Dim r As Integer = dtgrid.CurrentRow.Index
        dtgrid.Item(4, r).Value = valore
        ' The net price is derived from the line's VAT percent in column 10. For example, 6.10 at
        ' 22% gives 5.00, and the totals are then recomputed.
        dtgrid.Item(5, r).Value = Math.Round(valore / (1 + dtgrid.Item(10, r).Value / 100), 2, MidpointRounding.AwayFromZero)
        ricalcola_riga(r)
    End Sub

    Private Sub btnperc_Click(sender As Object, e As EventArgs) Handles btnperc.Click
        If IsNothing(dtgrid.CurrentRow) Then Exit Sub
        Dim valore As Object = valore_digitato()
        ' Only 0 to 100 is accepted. A discount of 100 brings both line totals to 0.
        If IsNothing(valore) OrElse valore < 0 OrElse valore > 100 Then Exit Sub
        dtgrid.Item(6, dtgrid.CurrentRow.Index).Value = valore
        ricalcola_riga(dtgrid.CurrentRow.Index)
    End Sub

    Private Sub btnelim_Click(sender As Object, e As EventArgs) Handles btnelim.Click
        If IsNothing(dtgrid.CurrentRow) Then Exit Sub
        ' After removal the line numbers in column 17 are rewritten from 1, so they have no gaps.
        ' The totals are summed again without the removed line.
        dtgrid.Rows.Remove(dtgrid.CurrentRow)
        For r As Integer = 0 To dtgrid.RowCount - 1
            dtgrid.Item(17, r).Value = r + 1
        Next
        ricalcola_totali()
    End Sub

    ''' <summary>
    ''' Reso: the next lines are returns (negative quantities), until pressed again.
    ''' </summary>
    Private Sub btnreso_Click(sender As Object, e As EventArgs) Handles btnreso.Click
        ' Return mode lasts until pressed again or until nuova_vendita turns it off. Orange shows
        ' it is on, and it affects only lines added after the change.
        reso = Not reso
        btnreso.BackColor = If(reso, Color.Orange, SystemColors.Control)
    End Sub

    ''' <summary>
    ''' R1-R4: the products given the quick keys F2-F5, at the typed price when one is typed.
    ''' </summary>
    Private Sub btnreparto_Click(sender As Object, e As EventArgs) Handles btnr1.Click, btnr2.Click, btnr3.Click, btnr4.Click
        Dim tasto As Byte
        ' Select Case True runs the first branch whose condition is true. R1 to R3 map to keys 2
        ' to 4, and any other sender, R4, maps to 5.
        Select Case True
            Case sender Is btnr1 : tasto = 2
            Case sender Is btnr2 : tasto = 3
            Case sender Is btnr3 : tasto = 4
            Case Else : tasto = 5
        End Select
        ' A result of 0 means no article has that quick key.
        Dim idarticolo As Integer = New manager_tabella_articoli(stringa_di_connesione).dettagli_record_tasto_rapido(tasto)
        If idarticolo = 0 Then
            MsgBox("Nessun articolo associato al tasto", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
        ' A typed number becomes the price of this line. aggiungi_articolo then clears both the
        ' price and the keypad text. Text that is not a number leaves the list price in use.
        If strtastiera <> "" AndAlso IsNumeric(strtastiera) Then prz = CDbl(strtastiera)
        aggiungi_articolo(idarticolo, "", "", "")
    End Sub

    Private Sub ricalcola_riga(ByVal r As Integer)
        ' A discount cell that does not hold a number counts as no discount.
        Dim sconto As Double = If(IsNumeric(dtgrid.Item(6, r).Value), CDbl(dtgrid.Item(6, r).Value), 0)
        ' Both totals apply the discount and are rounded half away from zero. For example, 3 at
        ' 12.20 with 10% gives 3 * 12.20 * 90 / 100 = 32.94, and the net at 10.00 gives 27.00.
        dtgrid.Item(7, r).Value = Math.Round(dtgrid.Item(3, r).Value * dtgrid.Item(4, r).Value * (100 - sconto) / 100, 2, MidpointRounding.AwayFromZero)
        dtgrid.Item(8, r).Value = Math.Round(dtgrid.Item(3, r).Value * dtgrid.Item(5, r).Value * (100 - sconto) / 100, 2, MidpointRounding.AwayFromZero)
        ricalcola_totali()
    End Sub

    ''' <summary>
    ''' The totals are the sums of the line totals, and VAT is their difference, not a sum per rate.
    ''' registra_vendita reads these text boxes back as the header totals.
    ''' </summary>
    Private Sub ricalcola_totali()
        Dim totale, imponibile As Double
        For r As Integer = 0 To dtgrid.RowCount - 1
            ' Grid values are summed through late binding, so every line must hold numbers in
            ' columns 7 and 8.
            totale += dtgrid.Item(7, r).Value
            imponibile += dtgrid.Item(8, r).Value
        Next
        txttotale.Text = totale.ToString("N2")
        txttotimponibile.Text = imponibile.ToString("N2")
        txttotale_iva.Text = (totale - imponibile).ToString("N2")
        lbltotcomplessivo.Text = "€ " & totale.ToString("N2")
    End Sub

#End Region

#Region "soggetto, tipo documento, vendita"

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Try
            Dim vista As New view_lista_anagrafica
            ' The customer id is column 0 of the list's current row. Its details are copied into
            ' the header of the current sale only.
            If vista.ShowDialog = DialogResult.OK Then
                Dim anagrafica As New tabella_anagrafica
                anagrafica.id_anagrafica = vista.dtgrid.Item(0, vista.dtgrid.CurrentCell.RowIndex).Value
                anagrafica = New manager_tabella_anagrafica(stringa_di_connesione).dettagli_record(anagrafica)
                ' If the record is not found, the header keeps its previous customer.
                If Not IsNothing(anagrafica) Then
                    With info_testata
                        .fk_anagrafica = anagrafica.id_anagrafica
                        .codice = anagrafica.codice
                        .denominazione = anagrafica.denominazione
                        .indirizzo = anagrafica.indirizzo
                        .cap = anagrafica.cap
                        .citta = anagrafica.citta
                        .prov = anagrafica.prov
                        .partita_iva = anagrafica.partita_iva
                        .codice_fiscale = anagrafica.codice_fiscale
                    End With
                    Label6.Text = anagrafica.denominazione & vbNewLine & anagrafica.indirizzo & vbNewLine & anagrafica.cap & " " & anagrafica.citta & " " & anagrafica.prov
                End If
            End If
            vista.Close()
            vista = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        With info_testata
            ' Id 0 and empty fields leave the sale without a customer. The movements then get
            ' fk_anagrafica 0.
            .fk_anagrafica = 0
            .codice = ""
            .denominazione = ""
            .indirizzo = ""
            .cap = ""
            .citta = ""
            .prov = ""
            .partita_iva = ""
            .codice_fiscale = ""
        End With
        Label6.Text = ""
    End Sub

    ''' <summary>
    ''' The document type the sales of this window are stored as.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        scegli_tipo_documento()
    End Sub

    Private Sub scegli_tipo_documento()
        Try
            Dim lista As New view_lista_tipodoc
            If lista.ShowDialog() = DialogResult.OK Then
                info_tipodoc = New tabella_tipo_documenti
                ' Column 0 of the chosen row of the type list is the type id.
                info_tipodoc.id_tipodocumento = lista.dtgrid.Item(0, lista.dtgrid.CurrentCell.RowIndex).Value
                info_tipodoc = New manager_tabella_tipo_documenti(stringa_di_connesione).dettagli_record(info_tipodoc)
                ' A type not found becomes an empty type with id 0, which registra_vendita
                ' rejects.
                If IsNothing(info_tipodoc) Then info_tipodoc = New tabella_tipo_documenti
                ' The number shown is refreshed for the new type.
                numero_vendita()
            End If
            lista.Close()
            lista = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    ''' <summary>
    ''' Shows the number and letter the next sale gets: the type's counter plus one, or the
    ''' counter of the type it shares numbering with.
    ''' </summary>
    Private Sub numero_vendita()
        ' Both boxes are emptied first. With no type, a counter record not found or numbering
        ' turned off, they stay empty.
        txtvenditan.Text = ""
        txtlettera.Text = ""
        If info_tipodoc.id_tipodocumento = 0 Then Exit Sub
        ' By default the type numbers its own documents. A positive contatore_documento_numero
        ' points to the type whose counter and letter are used. The value is only a preview: a
        ' stored counter of 41 shows 42, and the number is actually taken in registra_vendita.
        Dim contatore As tabella_tipo_documenti = info_tipodoc
        If info_tipodoc.contatore_documento_numero > 0 Then
            contatore = New tabella_tipo_documenti
            contatore.id_tipodocumento = info_tipodoc.contatore_documento_numero
            contatore = New manager_tabella_tipo_documenti(stringa_di_connesione).dettagli_record(contatore)
        End If
        If Not IsNothing(contatore) AndAlso contatore.disattiva_numerazione = False Then
            txtvenditan.Text = contatore.numero_documento + 1
            txtlettera.Text = contatore.lettera
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Confirmation is asked only when there are lines to lose.
        If dtgrid.RowCount > 0 Then
            If MsgBox("Vuoi annullare la vendita?", MsgBoxStyle.YesNo, "DrateZo") = MsgBoxResult.No Then Exit Sub
        End If
        nuova_vendita()
    End Sub

    ''' <summary>
    ''' Stampa: the sale is stored and its document printed; the screen is then ready for the next.
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        ' Printing and reset happen only after a successful store. On failure the lines stay on
        ' screen so the sale can be tried again.
        If registra_vendita() = True Then
            avvia_stampa_documento(info_testata.id_testata, info_testata.anno, False)
            nuova_vendita()
        End If
    End Sub

    Private Sub nuova_vendita()
        dtgrid.Rows.Clear()
        ' A fresh header drops the customer and any ids of the previous sale. The document type
        ' and the chosen list and warehouse are kept for the next sale.
        info_testata = New tabella_testata_documenti
        Label6.Text = ""
        reso = False
        btnreso.BackColor = SystemColors.Control
        qta1 = 1
        prz = 0
        strtastiera = ""
        lbldesc.Text = ""
        lblper.Text = ""
        ' anomalie is cleared so that each sale's transaction starts without an earlier failure.
        anomalie = False
        ricalcola_totali()
        numero_vendita()
        txtbarcode.Focus()
    End Sub

    ''' <summary>
    ''' Writes the sale: the header numbered as view_testata_documento numbers a new document, one
    ''' document line per grid line and, when the type moves the warehouse, one stock movement per
    ''' article line (loaded or unloaded as the type says, reversed for negative types), all in one
    ''' transaction; then the type's counter. Ids are taken before the transaction opens.
    ''' </summary>
    Private Function registra_vendita() As Boolean
        If dtgrid.RowCount = 0 Then
            MsgBox("Nessun articolo da vendere", MsgBoxStyle.Exclamation, "DrateZo")
            Return False
        End If
        ' With no type yet, the list is offered once. Cancelling it leaves id 0 and the message
        ' below.
        If info_tipodoc.id_tipodocumento = 0 Then scegli_tipo_documento()
        If info_tipodoc.id_tipodocumento = 0 Then
            MsgBox("Specificare il tipo di documento", MsgBoxStyle.Exclamation, "DrateZo")
            Return False
        End If
        Dim mng_testata As New manager_tabella_testata_documenti(stringa_di_connesione)
        ' In demo mode the store is refused once the count returned by conta_documenti is above
        ' 10.
        If demo_licenza = "SI" AndAlso mng_testata.conta_documenti > 10 Then
            MsgBox("Attenzione sei in modalità demo non puoi eseguire più di dieci ooperazioni", MsgBoxStyle.Exclamation, "DrateZo")
            Return False
        End If
        Dim anno As Integer = My.Settings.anno_esercizio_incorso
        Dim mng_tipo As New manager_tabella_tipo_documenti(stringa_di_connesione)
        ' The type is read again, so the counter and flags are the current stored values and not
        ' those from when the type was chosen.
        info_tipodoc = mng_tipo.dettagli_record(info_tipodoc)
        If IsNothing(info_tipodoc) Then
            info_tipodoc = New tabella_tipo_documenti
            MsgBox("Specificare il tipo di documento", MsgBoxStyle.Exclamation, "DrateZo")
            Return False
        End If
        Dim azienda As New tabella_azienda
        azienda.id_azienda = 1
        ' Company record 1 supplies the stock-check setting for the movements. It is checked for
        ' Nothing where it is used.
        azienda = New manager_tabella_azienda(stringa_di_connesione).dettagli_record(azienda)

        With info_testata
            ' The header id is taken from the yearly counter before the transaction opens.
            .id_testata = mng_testata.contatore_record(anno)
            .anno = anno
            .fk_tipodoc = info_tipodoc.id_tipodocumento
            ' The type's warehouse causale becomes the header register. It is also the causale of
            ' every line and every movement.
            .fk_registro = info_tipodoc.fknomeclatoremag
            .fk_listino = idlist
            ' Without a selected warehouse, the header keeps its default fk_magazzino.
            If Not IsNothing(cmblistamagazzini.SelectedItem) Then .fk_magazzino = cmblistamagazzini.SelectedItem.Value
            .data_documento = Date.Today
            .data_operazione = Date.Now
            .annotazione_documento = info_tipodoc.annotazione_documento
            .tipo_fatturato = info_tipodoc.tipo_doc_fattura_elettronica
            ' Totals are parsed back from the formatted text boxes, so the header carries exactly
            ' the rounded values shown.
            .totale = CDbl(txttotale.Text)
            .totale_documento = .totale
            .totale_imponibile = CDbl(txttotimponibile.Text)
            .totale_iva = CDbl(txttotale_iva.Text)
        End With
        ' Numbering as for a new document: its own counter, or the one of the type it shares.
        Dim contatore As tabella_tipo_documenti = Nothing
        ' With numbering off on the type itself, contatore stays Nothing and the header keeps its
        ' default number. Nothing is written back to any counter afterwards.
        If info_tipodoc.disattiva_numerazione = False Then
            contatore = info_tipodoc
            If info_tipodoc.contatore_documento_numero > 0 Then
                contatore = New tabella_tipo_documenti
                contatore.id_tipodocumento = info_tipodoc.contatore_documento_numero
                contatore = mng_tipo.dettagli_record(contatore)
            End If
            If contatore.disattiva_numerazione = False Then
                ' The counter is raised only in memory here. For example, a stored 41 gives
                ' document 42, and the record is written back only after the commit.
                contatore.numero_documento += 1
                info_testata.numero_documento = contatore.numero_documento
                info_testata.lettera = contatore.lettera
            Else
                ' A shared counter with numbering off is dropped, so no number is assigned and no
                ' counter is updated.
                contatore = Nothing
            End If
        End If
        Dim numero_doc As String = info_testata.numero_documento
        ' The letter is appended after a slash, so 42 with letter B becomes 42/B. With no letter
        ' it stays 42.
        If info_testata.lettera <> "" Then numero_doc = numero_doc & "/" & info_testata.lettera

        Dim righe As New List(Of tabella_righe_documenti)
        Dim movimenti As New List(Of tabella_movimenti_magazzino)
        Dim mng_righe As New manager_tabella_righe_documenti(stringa_di_connesione)
        Dim mng_mov As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
        Dim numero_operazione As Integer = 0
        For r As Integer = 0 To dtgrid.RowCount - 1
            Dim riga As New tabella_righe_documenti
            With riga
                ' Each document line takes its own id from the yearly counter before any insert.
                .id_riga = mng_righe.contatore_record(anno)
                .fk_testata = info_testata.id_testata
                .anno = anno
                .fk_articolo = dtgrid.Item(1, r).Value
                .descrizione_articolo = dtgrid.Item(2, r).Value
                .qta = dtgrid.Item(3, r).Value
                ' The net weight of a line equals its quantity.
                .peso_netto = .qta
                .prezzo_ivato = dtgrid.Item(4, r).Value
                .prezzo_netto = dtgrid.Item(5, r).Value
                .sconto = dtgrid.Item(6, r).Value
                .importo_ivato = dtgrid.Item(7, r).Value
                .importo_netto = dtgrid.Item(8, r).Value
                ' The tax of a line is the difference between its VAT-included and net totals.
                .imposta = .importo_ivato - .importo_netto
                .fk_iva = dtgrid.Item(9, r).Value
                .iva = dtgrid.Item(10, r).Value
                .codice_iva = dtgrid.Item(11, r).Value
                .descrizione_iva = dtgrid.Item(12, r).Value
                .barcode = dtgrid.Item(13, r).Value
                .colore = dtgrid.Item(14, r).Value
                .taglie = dtgrid.Item(15, r).Value
                .um = dtgrid.Item(16, r).Value
                .codice_nomeclatore = info_testata.fk_registro
            End With
            righe.Add(riga)
            ' Movements are built only when the type moves the warehouse, and only for lines with
            ' an article id above 0.
            If info_tipodoc.magazzino = True And riga.fk_articolo > 0 Then
                Dim movimento As New tabella_movimenti_magazzino
                With movimento
                    .id_magazzino = mng_mov.contatore_record(anno)
                    ' The first movement takes its operation number from the yearly counter, and
                    ' each next one adds 1. For example, 57 gives 57, 58, 59 for three lines.
                    If numero_operazione = 0 Then
                        numero_operazione = mng_mov.contatore_numero_operazione(anno)
                    Else
                        numero_operazione += 1
                    End If
                    .numero_operazione = numero_operazione
                    .anno = anno
                    .data_documento = info_testata.data_documento
                    .data_operazione = info_testata.data_operazione
                    .fk_rigo_documento = riga.id_riga
                    .fk_testata_documento = info_testata.id_testata
                    .fk_tipodocumento = info_testata.fk_tipodoc
                    .fk_anagrafica = info_testata.fk_anagrafica
                    .numero_documento = numero_doc
                    .fk_articolo = riga.fk_articolo
                    .um = riga.um
                    ' The type's flags decide whether the line quantity goes to carico, to scarico
                    ' or to both.
                    If info_tipodoc.carico = True Then .carico = riga.qta
                    If info_tipodoc.scarico = True Then .scarico = riga.qta
                    ' For type id 8 or a type marked negative, both quantities change sign. A
                    ' returned line, already negative, then comes out positive.
                    If info_tipodoc.id_tipodocumento = 8 Or info_tipodoc.negativo = True Then
                        .carico = -.carico
                        .scarico = -.scarico
                    End If
                    .prezzo_netto = riga.prezzo_netto
                    .iva = riga.iva
                    .fk_iva = riga.fk_iva
                    ' The causale text joins the type description, the document number and the
                    ' date, for example "<description> N.° 42/B del <date>".
                    .causale_documento = info_tipodoc.descrizione_documento & " N.° " & numero_doc & " del " & info_testata.data_documento
                    .fk_listino = info_testata.fk_listino
                    .fk_magazzino = info_testata.fk_magazzino
                    .fk_nomeclatore = info_testata.fk_registro
                    .colore = riga.colore
                    .taglia = riga.taglie
                    .barcode = riga.barcode
                    If Not IsNothing(azienda) Then .disattiva_controllo_giacenza_articoli = azienda.disattiva_controllo_giacenze
                End With
                movimenti.Add(movimento)
            End If
        Next

        Dim manager As New manager_tabella_righe_documenti_righe_magazzino(stringa_di_connesione)
        ' If the connection cannot be opened, nothing is written and the function returns False
        ' without a message.
        If manager.apri_connessione = False Then Return False
        ' The header goes first, then every line, then every movement, all in one transaction. The
        ' first failure skips everything after it.
        anomalie = Not manager.esegui_transazione_inserisci_testata_documento(info_testata)
        For i As Integer = 0 To righe.Count - 1
            If anomalie Then Exit For
            anomalie = Not manager.esegui_transazione_inserisci_rigo(righe(i))
        Next
        For i As Integer = 0 To movimenti.Count - 1
            If anomalie Then Exit For
            anomalie = Not manager.esegui_transazione_inserisci_magazzino(movimenti(i))
        Next
        If anomalie Then
            ' On any failure the whole transaction is rolled back, so no header, line or movement
            ' is left and the counter is not written.
            manager.annulla_transazione()
            manager.chiudi_connessione()
            MsgBox("Attenzione la vendita non è stata registrata", MsgBoxStyle.Critical, "DrateZo")
            Return False
        End If
        manager.conferma_transazione()
        manager.chiudi_connessione()
        ' The counter is written only after the commit, so a rolled-back sale never uses up a
        ' number.
        If Not IsNothing(contatore) Then mng_tipo.aggiornamento_record(contatore)
        Return True
    End Function

#End Region

End Class
