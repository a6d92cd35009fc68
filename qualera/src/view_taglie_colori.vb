' Edits one article's colours, size scale, per-variant barcodes and per-warehouse stock on a
' tabbed form. The constructor stores the article id, and Load fills the combos and the colour
' grid from the saved article. Saving the first tab writes the scale and the "@"-joined colours
' back to the article. The barcode and stock grids are then rebuilt on each tab change from that
' saved record, with its scale split on "," into columns and its colours split on "@" into rows.
' Stored values are placed into the cells whose colour row and size column both match, so they
' appear only after the article has been saved.
Imports ixtelio
Public Class view_taglie_colori
    ''' <summary>
    ''' Fills the scale combo with anonymous items whose scalarino text is shown and whose value
    ''' carries the record id.
    ''' </summary>
    Private Sub carica_scalarino()
        Try
            cmbscalarino.Items.Clear()
            Dim gestione_scalarino As New manager_tabella_scalarino(stringa_di_connesione)
            Dim elenco_scalarino As New List(Of tabella_scalarino)
            elenco_scalarino = gestione_scalarino.elenco_record()
            If Not IsNothing(elenco_scalarino) Then
                cmbscalarino.DisplayMember = "scalarino"
                ' A blank first entry with value 0 lets the combo show no scale.
                cmbscalarino.Items.Add(New With {.scalarino = "", .value = 0})
                For i As Integer = 0 To elenco_scalarino.Count - 1
                    cmbscalarino.Items.Add(New With {.scalarino = elenco_scalarino(i).scalarino, .value = elenco_scalarino(i).id})
                Next
            End If
        Catch ex As Exception
            ' On any load error the combo is left empty rather than half filled.
            cmbscalarino.Items.Clear()
        End Try
    End Sub
    Private Sub carica_magazzini()
        Try
            cmblistamagazzini.Items.Clear()
            Dim gestione_magazzino As New manager_tabella_magazzini(stringa_di_connesione)
            Dim elenco_magazzini As New List(Of tabella_magazzini)
            elenco_magazzini = gestione_magazzino.elenco_record()
            If Not IsNothing(elenco_magazzini) Then

                cmblistamagazzini.DisplayMember = "denominazione"
                ' Blank entry with Value 0; a committed choice of it sets idmagazzino to 0.
                cmblistamagazzini.Items.Add(New With {.denominazione = "", .Value = 0})
                For i As Integer = 0 To elenco_magazzini.Count - 1
                    cmblistamagazzini.Items.Add(New With {.denominazione = elenco_magazzini(i).denominazione, .Value = elenco_magazzini(i).id_magazzino})

                Next
            Else
                ' With no warehouse list, stock is later queried for warehouse 0.
                idmagazzino = 0
            End If
        Catch ex As Exception
            cmblistamagazzini.Items.Clear()
            idmagazzino = 0
        End Try
    End Sub
    ''' <summary>
    ''' Must run after carica_magazzini so the default name set as Text sits among the loaded items;
    ''' it also seeds idmagazzino for the stock tab.
    ''' </summary>
    Private Sub carica_magazzino_predefinito()

        Dim magazzino_standard As New tabella_magazzini
        Dim gestione_magazzino As New manager_tabella_magazzini(stringa_di_connesione)
        magazzino_standard = gestione_magazzino.record_predefinito()
        If Not IsNothing(magazzino_standard) Then
            cmblistamagazzini.Text = magazzino_standard.denominazione
            idmagazzino = magazzino_standard.id_magazzino
        Else
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Dim lista As New view_lista_scalarino
            ' After the scale list dialog closes with OK, the combo is reloaded so new or edited
            ' scales show, and the selection is blanked.
            If lista.ShowDialog() = Windows.Forms.DialogResult.OK Then
                carica_scalarino()
                cmbscalarino.Text = ""
            End If
        Catch ex As Exception
            carica_scalarino()
        End Try
    End Sub
    ''' <summary>
    ''' Article being edited, set only by the constructor before InitializeComponent.
    ''' </summary>
    Private idarticolo As Integer
    ''' <summary>
    ''' Warehouse whose stock the third tab shows; set from the default warehouse on load and from
    ''' the combo on a committed choice.
    ''' </summary>
    Private idmagazzino As Integer
    Private Sub view_taglie_colori_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        carica_magazzini()
        ' Order matters: the default warehouse can be selected only once the list holds its name.
        carica_magazzino_predefinito()
        carica_scalarino()
        Dim a As New tabella_articoli
        Dim gestione_articolo As New manager_tabella_articoli(stringa_di_connesione)
        ' Only the id is filled in; dettagli_record returns the full record, or Nothing if it is
        ' not found.
        a.id_prodotto = idarticolo
        a = gestione_articolo.dettagli_record(a)
        gestione_articolo = Nothing
        If Not IsNothing(a) Then
            cmbscalarino.Text = a.scalarino
            ' An empty colour string splits into one empty element, so the grid gets one blank
            ' row.
            Dim varianti_colorite() As String = Split(a.colore, "@")
            For i As Integer = 0 To varianti_colorite.Count - 1
                dtgrid.Rows.Add(varianti_colorite(i))
            Next
        End If


    End Sub
    ''' <summary>
    ''' Builds the barcode grid: a read-only "Colore" column followed by one editable column per
    ''' size. For example, scale "S,M,L" and colours "Red@Blue" give four columns and two rows.
    ''' </summary>
    Private Sub splitta_varianti()
        dtgri1.Columns.Clear()

        Dim a As New tabella_articoli
        Dim gestione_articolo As New manager_tabella_articoli(stringa_di_connesione)
        a.id_prodotto = idarticolo
        a = gestione_articolo.dettagli_record(a)
        gestione_articolo = Nothing
        If Not IsNothing(a) Then
            Dim varianti_colorite() As String = Split(a.colore, "@")
            ' Size names become column Names too, which is how carica_barcode and salva_varianti
            ' match sizes.
            Dim varianti_taglie() As String = Split(a.scalarino, ",")
            Dim colonna As New DataGridViewTextBoxColumn
            colonna.HeaderText = "Colore"
            colonna.Name = "Colore"
            ' FillWeight 40 against 30 per size makes the colour column a bit wider than each size
            ' column.
            colonna.FillWeight = 40
            colonna.ReadOnly = True
            colonna.DefaultCellStyle.BackColor = Color.Beige
            dtgri1.Columns.Add(colonna)

            'Valori
            For i As Integer = 0 To varianti_taglie.Count - 1
                Dim colonna2 As New DataGridViewTextBoxColumn
                colonna2.HeaderText = varianti_taglie(i)
                colonna2.Name = varianti_taglie(i)
                colonna2.FillWeight = 30
                dtgri1.Columns.Add(colonna2)
                colonna2 = Nothing
            Next

            ' Each row is created with only its first cell set, the colour; size cells start
            ' empty.
            For j As Integer = 0 To varianti_colorite.Count - 1
                dtgri1.Rows.Add(varianti_colorite(j))
            Next

        End If
    End Sub
    ''' <summary>
    ''' The article id is stored before the form loads, since Load reads it.
    ''' </summary>
    Sub New(ByVal idart As Integer)
        idarticolo = idart
        InitializeComponent()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim a As New tabella_articoli
        a.id_prodotto = idarticolo
        Dim gestione_articolo As New manager_tabella_articoli(stringa_di_connesione)
        a = gestione_articolo.dettagli_record(a)
        ' The article is reread first so only the scale and colour fields change; the rest is
        ' written back as stored.
        a.scalarino = cmbscalarino.Text
        ' The last row is the grid's new-row placeholder, so it is skipped. If only that row
        ' exists, the loop never runs and a.colore is saved empty.
        ' Colours are joined with "@", the same separator that Load and the split routines use.
        a.colore = ""
        ' For example, rows "Red" and "Blue" plus the placeholder give RowCount 3, i runs 0 to 1,
        ' and colore becomes "Red@Blue".
        For i As Integer = 0 To dtgrid.RowCount - 2
            If i = 0 Then
                a.colore = dtgrid.Item(0, i).Value
            Else
                a.colore = a.colore & "@" & dtgrid.Item(0, i).Value
            End If
        Next

        ' The barcode grid is rebuilt only when the update succeeds, so it reflects the saved
        ' colours and scale.
        If gestione_articolo.aggiornamento_record(a) Then
            splitta_varianti()
        End If

        gestione_articolo = Nothing
        a = Nothing
    End Sub

    Private Sub TabControl1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Each change of tab rebuilds the grid from the saved article and reloads its values from
        ' the database. Barcodes that were typed but not saved are lost, and colour edits not yet
        ' saved on the first tab are not reflected.
        If TabControl1.SelectedIndex = 1 Then
            splitta_varianti()
            carica_barcode()
        End If
        ' Index 2 is the stock tab, driven by the warehouse in idmagazzino.
        If TabControl1.SelectedIndex = 2 Then
            splitta_varianti_giacenze()
            carica_giacenza()

        End If
    End Sub

    ''' <summary>
    ''' Same layout as splitta_varianti, but for the stock grid, and its rows are also cleared.
    ''' </summary>
    Private Sub splitta_varianti_giacenze()
        dtgrid2.Columns.Clear()
        dtgrid2.Rows.Clear()

        Dim a As New tabella_articoli
        Dim gestione_articolo As New manager_tabella_articoli(stringa_di_connesione)
        a.id_prodotto = idarticolo
        a = gestione_articolo.dettagli_record(a)
        gestione_articolo = Nothing
        If Not IsNothing(a) Then
            Dim varianti_colorite() As String = Split(a.colore, "@")
            Dim varianti_taglie() As String = Split(a.scalarino, ",")
            Dim colonna As New DataGridViewTextBoxColumn
            colonna.HeaderText = "Colore"
            colonna.Name = "Colore"
            colonna.FillWeight = 40
            colonna.ReadOnly = True
            colonna.DefaultCellStyle.BackColor = Color.Beige
            dtgrid2.Columns.Add(colonna)

            'Valori
            For i As Integer = 0 To varianti_taglie.Count - 1
                Dim colonna2 As New DataGridViewTextBoxColumn
                colonna2.HeaderText = varianti_taglie(i)
                colonna2.Name = varianti_taglie(i)
                colonna2.FillWeight = 30
                ' Stock cells are read-only and right-aligned, since they are only displayed.
                colonna2.ReadOnly = True
                colonna2.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                dtgrid2.Columns.Add(colonna2)
                colonna2 = Nothing
            Next

            For j As Integer = 0 To varianti_colorite.Count - 1
                dtgrid2.Rows.Add(varianti_colorite(j))
            Next

        End If
    End Sub

    ''' <summary>
    ''' For each stored record, finds the row whose colour equals the record's colour and the column
    ''' whose Name equals its size, and writes the barcode there. With the grid above, a record
    ''' colour "Blue", size "M" lands in row 1, column 2.
    ''' </summary>
    Private Sub carica_barcode()
        Try


            Dim elenco_taglie_colori As New List(Of tabella_taglie_colori)
            Dim gestione_taglie_colori As New manager_tabella_taglie_colori(stringa_di_connesione)
            ' Records whose colour or size is no longer in the saved article match no cell and are
            ' not shown.
            elenco_taglie_colori = gestione_taglie_colori.elenco_record(idarticolo)
            gestione_taglie_colori = Nothing
            If Not IsNothing(elenco_taglie_colori) Then
                For i As Integer = 0 To elenco_taglie_colori.Count - 1
                    Dim colore_tmp As String
                    colore_tmp = elenco_taglie_colori(i).colore
                    Dim taglia_tmp As String = elenco_taglie_colori(i).taglia
                    Dim barcode_tmp As String = elenco_taglie_colori(i).barcode
                    For j As Integer = 0 To dtgri1.Rows.Count - 1
                        If colore_tmp = dtgri1.Item(0, j).Value Then
                            'Individuiamo se esiste una colonna con quella taglia
                            For z As Integer = 0 To dtgri1.Columns.Count - 1
                                ' Column 0 is named "Colore", so a record whose size is "Colore"
                                ' would overwrite the colour cell.
                                If taglia_tmp = dtgri1.Columns(z).Name Then
                                    dtgri1.Item(z, j).Value = barcode_tmp
                                End If

                            Next
                        End If
                    Next
                Next

                elenco_taglie_colori = Nothing
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same matching as carica_barcode, but filling stock quantities for idmagazzino into the stock
    ''' grid.
    ''' </summary>
    Private Sub carica_giacenza()
        Try


            Dim gestione_taglie_colori As New manager_tabella_taglie_colori(stringa_di_connesione)
            Dim elenco_taglie_colori As New List(Of tabella_taglie_colori)
            ' Runs after splitta_varianti_giacenze has rebuilt the grid, so cells left empty mean
            ' no stock record.
            elenco_taglie_colori = gestione_taglie_colori.elenco_record_giacenza(idarticolo, idmagazzino)
            gestione_taglie_colori = Nothing
            If Not IsNothing(elenco_taglie_colori) Then
                For i As Integer = 0 To elenco_taglie_colori.Count - 1
                    Dim colore_tmp As String
                    colore_tmp = elenco_taglie_colori(i).colore
                    Dim taglia_tmp As String = elenco_taglie_colori(i).taglia
                    Dim giacenza_tmp As String = elenco_taglie_colori(i).giacenza
                    For j As Integer = 0 To dtgrid2.Rows.Count - 1
                        If colore_tmp = dtgrid2.Item(0, j).Value Then
                            'Individuiamo se esiste una colonna con quella taglia
                            For z As Integer = 0 To dtgrid2.Columns.Count - 1
                                If taglia_tmp = dtgrid2.Columns(z).Name Then
                                    dtgrid2.Item(z, j).Value = giacenza_tmp
                                End If

                            Next
                        End If
                    Next
                Next

                elenco_taglie_colori = Nothing
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Checks every barcode cell against all the others before saving; any repeat blocks the save.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click


        ' Validate commits the cell still being edited so its value is included in the check.
        Me.Validate()
        Dim conta_doppione As Integer
        Dim ho_doppioni As Boolean = False

        For riga As Integer = 0 To dtgri1.Rows.Count - 1

            ' Column 0 holds the colour, so only size columns are compared.
            For colonna As Integer = 1 To dtgri1.ColumnCount - 1
                Dim valore_di_controllo As String = dtgri1.Item(colonna, riga).Value
                conta_doppione = 0
                For j As Integer = 0 To dtgri1.Rows.Count - 1
                    For z As Integer = 1 To dtgri1.ColumnCount - 1
                        ' Empty cells are never counted, so blank barcodes do not count as
                        ' duplicates.
                        If valore_di_controllo <> "" Then
                            If valore_di_controllo = dtgri1.Item(z, j).Value Then
                                conta_doppione = conta_doppione + 1
                            End If
                        End If
                    Next

                Next
                ' The cell matches itself once, so a count above 1 means the same barcode is in
                ' another cell; "123" in two cells gives 2.
                If conta_doppione > 1 Then
                    ho_doppioni = True
                End If

            Next

        Next


        If ho_doppioni = False Then
            salva_varianti()
        Else
            MsgBox("Attenzione ci sono dei barcode già inseriti", MsgBoxStyle.Exclamation, "DrateZo")
        End If


    End Sub

    ''' <summary>
    ''' Turns each non-empty barcode cell into a record of article, size (column Name), colour
    ''' (row's first cell) and barcode, then saves the whole list for the article at once.
    ''' </summary>
    Private Sub salva_varianti()
        Me.Validate()
        Dim elenco_taglie_colori As New List(Of tabella_taglie_colori)
        Dim gestione_taglie_colori As New manager_tabella_taglie_colori(stringa_di_connesione)

        For riga As Integer = 0 To dtgri1.Rows.Count - 1

            For colonna As Integer = 0 To dtgri1.ColumnCount - 1
                ' Column 0 is the colour, not a barcode.
                If colonna > 0 Then
                    Dim varianti As New tabella_taglie_colori
                    varianti.fk_articolo = idarticolo
                    varianti.taglia = dtgri1.Columns(colonna).Name
                    varianti.colore = dtgri1.Item(0, riga).Value
                    varianti.barcode = dtgri1.Item(colonna, riga).Value
                    If varianti.barcode <> "" Then
                        elenco_taglie_colori.Add(varianti)

                    End If
                    varianti = Nothing
                End If
            Next

        Next


        ' When no cell holds a barcode, the empty list removes the article's stored barcodes.
        If gestione_taglie_colori.inserimento_record(elenco_taglie_colori, idarticolo) Then
            MsgBox("Salvataggio avvenuto con successo", MsgBoxStyle.Information, "DrateZo")
        End If
    End Sub

    ''' <summary>
    ''' Column 1 of the colour grid acts as a delete action for the clicked row, after a Yes/No
    ''' confirmation.
    ''' </summary>
    Private Sub dtgrid_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellContentClick
        If e.ColumnIndex = 1 Then

            Dim a As Integer
            a = MsgBox("Sei sucuro di voler eliminare il record selezionato", MsgBoxStyle.YesNo, "DrateZo")
            If a = vbYes Then

                ' The new-row placeholder cannot be removed, so it is skipped.
                If Not dtgrid.CurrentRow.IsNewRow Then
                    dtgrid.Rows.Remove(dtgrid.CurrentRow)
                End If


            End If
        End If


    End Sub

    Private Sub cmblistamagazzini_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmblistamagazzini.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Reacts only to a user-committed choice, not to the Text set in code at load.
    ''' </summary>
    Private Sub cmblistamagazzini_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmblistamagazzini.SelectionChangeCommitted
        ' SelectedItem is an anonymous object, so value is read through late binding; the blank
        ' entry gives 0.
        idmagazzino = cmblistamagazzini.SelectedItem.value
        splitta_varianti_giacenze()
        carica_giacenza()
    End Sub

    Private Sub dtgri1_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgri1.CellContentClick

    End Sub

    ''' <summary>
    ''' Checks a typed barcode against the database as soon as its cell edit ends.
    ''' </summary>
    Private Sub dtgri1_CellEndEdit(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgri1.CellEndEdit
        If dtgri1.Item(e.ColumnIndex, e.RowIndex).Value <> "" Then


            Dim gestione_taglie_colori As New manager_tabella_taglie_colori(stringa_di_connesione)
            ' Counts stored records with this barcode; any left after subtracting this article's
            ' own matches belong elsewhere.
            Dim conta_riscontri As Integer = gestione_taglie_colori.conta_barcode(dtgri1.Item(e.ColumnIndex, e.RowIndex).Value)
            ' Records already stored for this article are not counted as matches.
            Dim elenco_articolo As List(Of tabella_taglie_colori) = gestione_taglie_colori.elenco_record(idarticolo)
            If Not IsNothing(elenco_articolo) Then
                For Each registrato As tabella_taglie_colori In elenco_articolo
                    If registrato.barcode = dtgri1.Item(e.ColumnIndex, e.RowIndex).Value Then
                        conta_riscontri = conta_riscontri - 1
                    End If
                Next
            End If
            gestione_taglie_colori = Nothing
            ' For example, a count of 2 with one own match leaves 1, so the barcode is rejected.
            If conta_riscontri > 0 Then
                MsgBox("Barcode già inserito", MsgBoxStyle.Critical, "DrateZo")
                ' The cell is blanked, so the rejected barcode is neither checked again by Button3
                ' nor saved.
                dtgri1.Item(e.ColumnIndex, e.RowIndex).Value = ""
            End If
        End If
    End Sub

    Private Sub cmbscalarino_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbscalarino.SelectedIndexChanged

    End Sub
End Class
