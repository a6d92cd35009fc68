' Edits production lines in a grid whose 19 columns (0 to 18) hold, for each line, an id, a
' description, the fkolive, fk_olio, fksansa and fkacqua keys with their descriptions and picker
' cells, three yields, a plafon value and a default flag. carica_linee fills the grid from mng.
' The save and delete buttons send only the current row back through mng, and the picker cells
' fill a key/description pair from a product lookup. The default checkbox is written to the
' database as soon as it is clicked, and closing is refused unless the database then holds exactly
' one default line. Clicking column 19 closes this form and opens the milling form chosen by the
' three public flags.
Imports ixtelio
Public Class view_linea_lavorazione
    ''' <summary>
    ''' Shared manager used by load, save and delete. FormClosing and the column 18 handler create
    ''' their own managers instead. It is released in FormClosed.
    ''' </summary>
    Dim mng As New manager_tabella_linea_lavorazione(stringa_di_connesione)
    ''' <summary>
    ''' Set by the opener before the form is shown and read only when column 19 is clicked. Each one
    ''' that is True opens its own view_molitura_olive dialog, in the order formmolituracaq,
    ''' formmoliturct, formmolituractpc.
    ''' </summary>
    Public formmolituracaq As Boolean
    Public formmoliturct As Boolean
    Public formmolituractpc As Boolean
    ''' <summary>
    ''' Appends an empty row in the same 19-column layout that carica_linee produces, with id 0 so
    ''' that a later save inserts it rather than updating.
    ''' </summary>
    Private Sub btnnuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnnuovo.Click
        dtgrid.Rows.Add(0, "", 0, "", "...", 0, "", "...", 0, 0, "", "...", 0, 0, "", "...", 0, 0, False)

        ' Selecting the new row and making its column 1 cell current matters because save and
        ' delete act on the row of CurrentCell, not on the selection.
        dtgrid.Rows(dtgrid.Rows.Count - 1).Selected = True
        dtgrid.CurrentCell = dtgrid.Rows(dtgrid.Rows.Count - 1).Cells(1)
        dtgrid.Focus()
    End Sub

    ''' <summary>
    ''' Saves only the row holding the current cell. Other edited rows stay unsaved until each one
    ''' is made current and saved.
    ''' </summary>
    Private Sub btnsalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsalva.Click
        Dim i As Integer
        Dim x As Integer = 0
        Validate()
        ' Counts ticked default boxes across every grid row, not just the one being saved. With
        ' rows 2 and 5 ticked, x becomes 2 and nothing is saved.
        For i = 0 To dtgrid.RowCount - 1
            If dtgrid.Item(18, i).Value = True Then
                x += 1
            End If
        Next

        If x > 1 Then
            MsgBox("Attenzione non puoi predefinire più di una linea", MsgBoxStyle.Exclamation, "Errore")
        Else


            Dim mnglin As New tabella_linea_lavorazione

            If dtgrid.CurrentCell Is Nothing Then Exit Sub
            mnglin.id_linea = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value
            mnglin.descrizione = dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value

            ' Each numeric column falls back to 0 when the cell is empty or not a number, so a
            ' blank yield saves as 0 instead of failing the assignment.
            If IsNumeric(dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value) Then
                mnglin.fkolive = dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value
            Else
                mnglin.fkolive = 0
            End If
            If IsNumeric(dtgrid.Item(5, dtgrid.CurrentCell.RowIndex).Value) Then
                mnglin.fk_olio = dtgrid.Item(5, dtgrid.CurrentCell.RowIndex).Value
            Else
                mnglin.fk_olio = 0
            End If
            ' fk_olio is the only key that must be set; fkolive, fksansa and fkacqua may stay 0. A
            ' row whose column 5 is blank or 0 stops here and nothing reaches the database.
            If mnglin.fk_olio = 0 Then
                MsgBox("Attenzione non è possibile inserire una linea di lavorazione senza olio", MsgBoxStyle.Exclamation, "Errore")
            Else
                If IsNumeric(dtgrid.Item(8, dtgrid.CurrentCell.RowIndex).Value) Then
                    mnglin.resa_olio = dtgrid.Item(8, dtgrid.CurrentCell.RowIndex).Value
                Else
                    mnglin.resa_olio = 0
                End If
                If IsNumeric(dtgrid.Item(9, dtgrid.CurrentCell.RowIndex).Value) Then
                    mnglin.fksansa = dtgrid.Item(9, dtgrid.CurrentCell.RowIndex).Value
                Else
                    mnglin.fksansa = 0
                End If
                If IsNumeric(dtgrid.Item(12, dtgrid.CurrentCell.RowIndex).Value) Then
                    mnglin.resa_sansa = dtgrid.Item(12, dtgrid.CurrentCell.RowIndex).Value
                Else
                    mnglin.resa_sansa = 0
                End If
                If IsNumeric(dtgrid.Item(13, dtgrid.CurrentCell.RowIndex).Value) Then
                    mnglin.fkacqua = dtgrid.Item(13, dtgrid.CurrentCell.RowIndex).Value
                Else
                    mnglin.fkacqua = 0
                End If
                If IsNumeric(dtgrid.Item(16, dtgrid.CurrentCell.RowIndex).Value) Then
                    mnglin.resa_acqua = dtgrid.Item(16, dtgrid.CurrentCell.RowIndex).Value
                Else
                    mnglin.resa_acqua = 0
                End If
                If IsNumeric(dtgrid.Item(17, dtgrid.CurrentCell.RowIndex).Value) Then
                    mnglin.plafon_lavorazione = dtgrid.Item(17, dtgrid.CurrentCell.RowIndex).Value
                Else
                    mnglin.plafon_lavorazione = 0
                End If


                ' Column 18 is read without a numeric check. New rows start at False and loaded
                ' rows carry the stored value.
                mnglin.predefinito = dtgrid.Item(18, dtgrid.CurrentCell.RowIndex).Value
                ' A zero id marks a row not yet in the database. The new id is written back into
                ' column 0 once the insert succeeds, so saving the same row again updates it instead of
                ' inserting a second copy.
                If mnglin.id_linea = 0 Then
                    ' The id comes from mng.contatore_record before the insert. If
                    ' inserimento_record returns False, column 0 stays 0, so the next save
                    ' attempts an insert again.
                    mnglin.id_linea = mng.contatore_record
                    If mng.inserimento_record(mnglin) Then
                        dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value = mnglin.id_linea
                    End If
                Else
                    mng.aggiornamento_record(mnglin)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes the current row's line from the database and then reloads the whole grid. Rows with
    ''' id 0 were never saved, so nothing happens for them and they stay in the grid.
    ''' </summary>
    Private Sub btnelimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnelimina.Click
        Dim mnglin As New tabella_linea_lavorazione

        If dtgrid.CurrentCell Is Nothing Then Exit Sub
        mnglin.id_linea = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value

        If mnglin.id_linea > 0 Then
            If mng.elimina_record(mnglin) Then
                ' Reloading rather than removing one row also discards any unsaved new rows and
                ' unsaved edits in other rows.
                carica_linee()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the grid from mng.elenco_record. The values passed to Rows.Add must stay in the
    ''' column order that btnnuovo_Click and the index reads in btnsalva_Click rely on.
    ''' </summary>
    Private Sub carica_linee()
        Dim elenco_linee As New List(Of tabella_linea_lavorazione)
        Dim descrizione_prodotto_linea As String

        elenco_linee = mng.elenco_record
        ' Rows are cleared before the Nothing check, so a Nothing list leaves an empty grid.
        dtgrid.Rows.Clear()

        If Not IsNothing(elenco_linee) Then
            For i = 0 To elenco_linee.Count - 1
                ' When fk_tipologia is above 0, the column 6 text gets descrizione_tipologia on a
                ' second line under descrizione_olio. Otherwise it shows only descrizione_olio.
                If elenco_linee(i).fk_tipologia > 0 Then
                    descrizione_prodotto_linea = elenco_linee(i).descrizione_olio + vbNewLine + elenco_linee(i).descrizione_tipologia
                Else
                    descrizione_prodotto_linea = elenco_linee(i).descrizione_olio
                End If
                ' Each "..." fills a picker cell (columns 4, 7, 11 and 15) handled in
                ' dtgrid_CellContentClick.
                dtgrid.Rows.Add(elenco_linee(i).id_linea, _
                                elenco_linee(i).descrizione, _
                                elenco_linee(i).fkolive, _
                                elenco_linee(i).descrizione_olive, _
                                "...", _
                                elenco_linee(i).fk_olio, _
                                descrizione_prodotto_linea, _
                                "...", _
                                elenco_linee(i).resa_olio, _
                                elenco_linee(i).fksansa, _
                                elenco_linee(i).descrizione_sansa, _
                                "...", _
                                elenco_linee(i).resa_sansa, _
                                elenco_linee(i).fkacqua, _
                                elenco_linee(i).descrizione_acqua, _
                                "...", _
                                elenco_linee(i).resa_acqua, _
                                elenco_linee(i).plafon_lavorazione, _
                                elenco_linee(i).predefinito)
            Next
        End If
    End Sub
    Private Sub view_linea_lavorazione_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        mng = Nothing
    End Sub
    ''' <summary>
    ''' Checks the database count, not the grid. A default ticked in column 18 counts because that
    ''' click already wrote it through aggiornamento_record_predefinito.
    ''' </summary>
    Private Sub view_linea_lavorazione_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' With an empty grid the form closes without any check.
        If dtgrid.Rows.Count > 0 Then
            Dim mngpdf As New manager_tabella_linea_lavorazione(stringa_di_connesione)
            Dim record_selezionato As Integer
            record_selezionato = mngpdf.conta_record_predefinito_inserito
            mngpdf = Nothing
            ' Closing is cancelled for a count of 0 and for a count above 1, so the form closes
            ' only when the count is exactly 1. For example, a count of 2 shows the second message
            ' and keeps the form open.
            If record_selezionato = 0 Then
                MsgBox("Attenzione non è stata predefinita una line di lavorazione", MsgBoxStyle.Exclamation, "DrateZo")
                e.Cancel = True
            End If
            If record_selezionato > 1 Then
                MsgBox("Attenzione sono state predefinite più di una line di lavorazione", MsgBoxStyle.Exclamation, "DrateZo")
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Escape closes through Me.Close, so the FormClosing default check still applies.
    ''' </summary>
    Private Sub view_linea_lavorazione_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub view_linea_lavorazione_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The font size comes from My.Settings.dimensione_font and is set before the grid is
        ' filled, keeping the family of the current font.
        Me.Font = New System.Drawing.Font(Me.Font.FontFamily, My.Settings.dimensione_font)
        carica_linee()
    End Sub

    ''' <summary>
    ''' Dispatches by column: 18 stores the default flag, 19 opens milling, and 4, 7, 11 and 15 open
    ''' the product picker for the key/description pair to their left.
    ''' </summary>
    Private Sub dtgrid_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellContentClick
        Validate()
        If e.ColumnIndex = 18 Then
            ' The update runs as soon as the box is clicked, independently of btnsalva. Only
            ' id_linea and predefinito are sent, via aggiornamento_record_predefinito.
            If IsNumeric(dtgrid.Item(0, e.RowIndex).Value) Then
                Dim mnglin As New manager_tabella_linea_lavorazione(stringa_di_connesione)
                Dim tbllin As New tabella_linea_lavorazione
                tbllin.id_linea = dtgrid.Item(0, e.RowIndex).Value
                tbllin.predefinito = dtgrid.Item(18, e.RowIndex).Value
                mnglin.aggiornamento_record_predefinito(tbllin)
                mnglin = Nothing
            End If
        End If
        If e.ColumnIndex = 19 Then
            ' Opening a milling form needs this row ticked as default and no second ticked row in
            ' the grid. Either failure shows a message and returns before this form is disposed.
            If dtgrid.Item(18, e.RowIndex).Value = False Then
                MsgBox("Predefinire prima la linea", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub
            End If
            Dim i As Integer
            Dim x As Integer

            For i = 0 To dtgrid.RowCount - 1
                If dtgrid.Item(18, i).Value = True Then
                    x = x + 1
                End If
            Next

            If x > 1 Then
                MsgBox("Attenzione sono state predefinite due linee", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub
            End If

            ' After Me.Dispose, the dialogs below run modally one after another. With
            ' formmolituracaq and formmolituractpc both True, two view_molitura_olive forms open
            ' in turn.
            Me.Dispose()
            If formmolituracaq Then
                Dim view_molitura_olivecaq As New view_molitura_olive
                view_molitura_olivecaq.Label27.Visible = False
                view_molitura_olivecaq.txtcostomolitura.Visible = False
                ' Each dialog gets its own fixed idnomeclatore and lblcaus caption. The C/Acquisto
                ' one also hides Label27 and txtcostomolitura, and the restituzione immediata one
                ' disables Button6.
                view_molitura_olivecaq.idnomeclatore = -8
                view_molitura_olivecaq.lblcaus.Text = "Molitura C/Acquisto"
                view_molitura_olivecaq.ShowDialog()
                view_molitura_olivecaq.Dispose()
            End If
            If formmoliturct Then
                Dim view_molitura_oliveresaimm As New view_molitura_olive
                view_molitura_oliveresaimm.Button6.Enabled = False
                view_molitura_oliveresaimm.idnomeclatore = -30
                view_molitura_oliveresaimm.lblcaus.Text = "Molitura C/Terzi con restituzione immediata"
                view_molitura_oliveresaimm.ShowDialog()
                view_molitura_oliveresaimm.Dispose()
            End If
            If formmolituractpc Then
                Dim view_molitura_olivectpc As New view_molitura_olive
                view_molitura_olivectpc.idnomeclatore = -31
                view_molitura_olivectpc.lblcaus.Text = "Molitura C/Terzi con presa in carico"
                view_molitura_olivectpc.ShowDialog()
                view_molitura_olivectpc.Dispose()
            End If
        End If
        ' The picker returns its choice through its own grid. On OK, the id is read from column 0
        ' of its current row and passed to dettagli_record to load descrizione and
        ' descrizione_cultivar.
        If e.ColumnIndex = 4 Then
            Try
                Dim view_lista_prodotti_sian As New view_lista_prodotti_sian
                If view_lista_prodotti_sian.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Dim mngart As New manager_tabella_articoli(stringa_di_connesione)
                    Dim tblart As New tabella_articoli
                    tblart.id_prodotto = view_lista_prodotti_sian.dtgrid.Item(0, view_lista_prodotti_sian.dtgrid.CurrentCell.RowIndex).Value
                    tblart = mngart.dettagli_record(tblart)
                    mngart = Nothing
                    Dim desc_prd As String = tblart.descrizione
                    ' The cultivar is appended on a new line only when it is non-empty, giving a
                    ' two-line description cell. Otherwise the cell shows just descrizione.
                    If Not tblart.descrizione_cultivar = "" Then
                        desc_prd = desc_prd & vbNewLine & tblart.descrizione_cultivar
                    End If
                    ' Writes go to the row of dtgrid.CurrentCell: the description into column 3
                    ' and the id into column 2, which btnsalva_Click later reads as fkolive.
                    dtgrid.Item(3, dtgrid.CurrentCell.RowIndex).Value = desc_prd
                    dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value = tblart.id_prodotto
                    tblart = Nothing
                    view_lista_prodotti_sian.Close()
                End If
                view_lista_prodotti_sian.Dispose()
                view_lista_prodotti_sian = Nothing
            Catch ex As Exception

            End Try
        End If
        ' Same lookup as for column 4, but it fills columns 6 and 5, the fk_olio that
        ' btnsalva_Click requires to be non-zero.
        If e.ColumnIndex = 7 Then
            Try
                Dim view_lista_prodotti_sian As New view_lista_prodotti_sian
                If view_lista_prodotti_sian.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Dim mngart As New manager_tabella_articoli(stringa_di_connesione)
                    Dim tblart As New tabella_articoli
                    tblart.id_prodotto = view_lista_prodotti_sian.dtgrid.Item(0, view_lista_prodotti_sian.dtgrid.CurrentCell.RowIndex).Value
                    tblart = mngart.dettagli_record(tblart)
                    mngart = Nothing
                    Dim desc_prd As String = tblart.descrizione
                    If Not tblart.descrizione_cultivar = "" Then
                        desc_prd = desc_prd & vbNewLine & tblart.descrizione_cultivar
                    End If
                    dtgrid.Item(6, dtgrid.CurrentCell.RowIndex).Value = desc_prd
                    dtgrid.Item(5, dtgrid.CurrentCell.RowIndex).Value = tblart.id_prodotto
                    tblart = Nothing
                    view_lista_prodotti_sian.Close()
                End If
                view_lista_prodotti_sian.Dispose()
                view_lista_prodotti_sian = Nothing
            Catch ex As Exception

            End Try
        End If
        ' Same lookup for columns 10 and 9, which btnsalva_Click saves as fksansa.
        If e.ColumnIndex = 11 Then
            Try
                Dim view_lista_prodotti_sian As New view_lista_prodotti_sian
                If view_lista_prodotti_sian.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Dim mngart As New manager_tabella_articoli(stringa_di_connesione)
                    Dim tblart As New tabella_articoli
                    tblart.id_prodotto = view_lista_prodotti_sian.dtgrid.Item(0, view_lista_prodotti_sian.dtgrid.CurrentCell.RowIndex).Value
                    tblart = mngart.dettagli_record(tblart)
                    mngart = Nothing
                    Dim desc_prd As String = tblart.descrizione
                    If Not tblart.descrizione_cultivar = "" Then
                        desc_prd = desc_prd & vbNewLine & tblart.descrizione_cultivar
                    End If
                    dtgrid.Item(10, dtgrid.CurrentCell.RowIndex).Value = desc_prd
                    dtgrid.Item(9, dtgrid.CurrentCell.RowIndex).Value = tblart.id_prodotto
                    tblart = Nothing
                    view_lista_prodotti_sian.Close()
                End If
                view_lista_prodotti_sian.Dispose()
                view_lista_prodotti_sian = Nothing
            Catch ex As Exception

            End Try
        End If
        ' Same lookup for columns 14 and 13, which btnsalva_Click saves as fkacqua.
        If e.ColumnIndex = 15 Then
            Try
                Dim view_lista_prodotti_sian As New view_lista_prodotti_sian
                If view_lista_prodotti_sian.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Dim mngart As New manager_tabella_articoli(stringa_di_connesione)
                    Dim tblart As New tabella_articoli
                    tblart.id_prodotto = view_lista_prodotti_sian.dtgrid.Item(0, view_lista_prodotti_sian.dtgrid.CurrentCell.RowIndex).Value
                    tblart = mngart.dettagli_record(tblart)
                    mngart = Nothing
                    Dim desc_prd As String = tblart.descrizione
                    If Not tblart.descrizione_cultivar = "" Then
                        desc_prd = desc_prd & vbNewLine & tblart.descrizione_cultivar
                    End If
                    dtgrid.Item(14, dtgrid.CurrentCell.RowIndex).Value = desc_prd
                    dtgrid.Item(13, dtgrid.CurrentCell.RowIndex).Value = tblart.id_prodotto
                    tblart = Nothing
                    view_lista_prodotti_sian.Close()
                End If
                view_lista_prodotti_sian.Dispose()
                view_lista_prodotti_sian = Nothing
            Catch ex As Exception

            End Try
        End If

    End Sub

End Class
