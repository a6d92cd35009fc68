''' <summary>
''' Shows and edits the detail rows of one opportunity header, picked by the header id and year
''' given to the constructor, in a grid whose columns map by index to the row record: 0 row id, 1
''' header id, 2 year, 3 article id, 4 description, 5 barcode, 6 colour, 7 size, 8 article list
''' opener, 9 sale price, 10 ivato, 11 purchase price, 12 euro margin, 13 percent margin, 14 article
''' code. Load fills the grid through the shared row manager. The article list and the variants menu
''' fill a row's article fields. Save, or the end of an edit in a price column, writes the current
''' row back: a row with id 0 is unsaved and gets a new id and an insert, while a row with an id is
''' updated. Price edits keep the sale price, the purchase price and both margins in step before
''' saving.
''' </summary>
Public Class view_dettagli_opportunita
    ''' <summary>
    ''' Header id from the constructor, written into column 1 of new rows and used with the year to
    ''' filter the rows on load.
    ''' </summary>
    Dim idtestata As Integer
    ''' <summary>
    ''' Header year from the constructor, written into column 2 of new rows and paired with the
    ''' header id on load.
    ''' </summary>
    Dim annotest As Integer
    ''' <summary>
    ''' Row manager used by load, save, delete and the price edits; the article list and variants
    ''' handlers create their own managers of other types instead.
    ''' </summary>
    Dim mng As New ixtelio.manager_tabella_righe_opportunita(stringa_di_connesione)

    ''' <summary>
    ''' Adds an unsaved row with id 0, this header and year, and article 0, which save rejects until
    ''' an article is picked. The RosyBrown back colour marks the row as not stored, and a
    ''' successful insert sets it back to white. The new row's description cell becomes current, so
    ''' handlers that read CurrentCell.RowIndex act on this row.
    ''' </summary>
    Private Sub btnnuovo_Click(sender As Object, e As EventArgs) Handles btnnuovo.Click
        dtgrid.Rows.Add(0, idtestata, annotest, 0)
        dtgrid.Rows(dtgrid.Rows.Count - 1).Selected = True
        dtgrid.CurrentCell = dtgrid.Rows(dtgrid.Rows.Count - 1).Cells(4)
        dtgrid.Rows(dtgrid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.RosyBrown
        dtgrid.Focus()
    End Sub

    ''' <summary>
    ''' Both values are only stored here; the grid is filled later, in the Load handler.
    ''' </summary>
    Public Sub New(ByVal id As Integer, ByVal an1 As Integer)
        InitializeComponent()
        idtestata = id
        annotest = an1
    End Sub

    Private Sub btnsalva_Click(sender As Object, e As EventArgs) Handles btnsalva.Click
        ' Validate commits a value still open in a cell editor, so the row read below includes the
        ' last typed change.
        Me.Validate()
        If dtgrid.CurrentCell Is Nothing Then Exit Sub
        ' Column 3 holds the article id, which is 0 on a row from the new button until an article
        ' is picked.
        If dtgrid.Item(3, dtgrid.CurrentCell.RowIndex).Value = 0 Then

            MsgBox("Specificare un articolo", MsgBoxStyle.Critical, "MellaDex")

        Else
            ' A blank or non-numeric sale price is stored as 0 so that the CDbl below can convert
            ' it.
            If IsNumeric(dtgrid.Item(9, dtgrid.CurrentCell.RowIndex).Value) = False Then dtgrid.Item(9, dtgrid.CurrentCell.RowIndex).Value = 0
            ' The record is built from the cells by column index; columns 4, 8, 12, 13 and 14 are
            ' display only and are not copied.
            Dim row_scelt As New ixtelio.tabella_righe_opportunita
            row_scelt.idrigo = CInt(dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value)
            row_scelt.annorg = CInt(dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value)
            row_scelt.fktestata_opportunita = CInt(dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value)
            row_scelt.fkarticolo = CInt(dtgrid.Item(3, dtgrid.CurrentCell.RowIndex).Value)
            row_scelt.barcode = CStr(dtgrid.Item(5, dtgrid.CurrentCell.RowIndex).Value)
            row_scelt.colore = CStr(dtgrid.Item(6, dtgrid.CurrentCell.RowIndex).Value)
            row_scelt.taglia = CStr(dtgrid.Item(7, dtgrid.CurrentCell.RowIndex).Value)
            row_scelt.prezzo = CDbl(dtgrid.Item(9, dtgrid.CurrentCell.RowIndex).Value)
            row_scelt.ivato = CBool(dtgrid.Item(10, dtgrid.CurrentCell.RowIndex).Value)
            row_scelt.prezzo_acquisto = CDbl(dtgrid.Item(11, dtgrid.CurrentCell.RowIndex).Value)

            If row_scelt.idrigo = 0 Then
                ' The new id comes from contatore_record before the insert, not from the insert
                ' itself.
                row_scelt.idrigo = mng.contatore_record
                ' The id is written into the row before the insert and cleared again if the insert
                ' fails, so only a stored row goes to aggiornamento_record on the next save.
                dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value = row_scelt.idrigo
                If mng.inserimento_record(row_scelt) = True Then
                    dtgrid.Rows(dtgrid.CurrentCell.RowIndex).DefaultCellStyle.BackColor = Color.White
                Else
                    dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value = 0
                End If
            Else
                ' A row that already has an id is updated in place; the result of
                ' aggiornamento_record is not read, so the row's look stays the same either way.
                mng.aggiornamento_record(row_scelt)
            End If
        End If
    End Sub

    Private Sub btnelimina_Click(sender As Object, e As EventArgs) Handles btnelimina.Click
        If dtgrid.CurrentCell Is Nothing Then Exit Sub
        Dim row_scelt As New ixtelio.tabella_righe_opportunita
        ' Only the id and the year are filled, and that is all the delete call receives.
        row_scelt.idrigo = CInt(dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value)
        row_scelt.annorg = CInt(dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value)
        ' Only stored rows, with id above 0, go to the database. After a successful delete the
        ' row is removed from the grid.
        If row_scelt.idrigo > 0 Then


            ' If elimina_record returns False, the row stays in the grid.
            If mng.elimina_record(row_scelt) = True Then dtgrid.Rows.Remove(dtgrid.CurrentRow)


        Else
            ' An unsaved row exists only in the grid, so removing it from the grid is enough.
            dtgrid.Rows.Remove(dtgrid.CurrentRow)
        End If
    End Sub

    ''' <summary>
    ''' Replaces the grid contents with the rows of this header and year returned by elenco_record;
    ''' a Nothing result leaves the grid empty.
    ''' </summary>
    Private Sub carica_righe_opportunita()
        Dim lista_righe_scelt As New List(Of ixtelio.tabella_righe_opportunita)
        Dim row_scelt As New ixtelio.tabella_righe_opportunita
        row_scelt.fktestata_opportunita = idtestata
        row_scelt.annorg = annotest
        lista_righe_scelt = mng.elenco_record(row_scelt)
        dtgrid.Rows.Clear()
        If Not IsNothing(lista_righe_scelt) Then
            For i As Integer = 0 To lista_righe_scelt.Count - 1

                ' The percent margin is profit over purchase price. Example: sale 15 and purchase
                ' 10 give (15 - 10) / 10 = 0.5, times 100 = 50, and a euro margin of 5. With a
                ' purchase price of 0 the Double division does not throw; it gives infinity, or
                ' NaN when the sale price is also 0.
                Dim utilep As Double = (lista_righe_scelt(i).prezzo - lista_righe_scelt(i).prezzo_acquisto) / lista_righe_scelt(i).prezzo_acquisto '(pzvend - pzacq) / pzacq
                utilep = utilep * 100
                Dim utileeu As Double = lista_righe_scelt(i).prezzo - lista_righe_scelt(i).prezzo_acquisto '(pzvend - pzacq)
                ' Values go in column order 0 to 14. Column 8 gets an empty string, since it only
                ' opens the article list.
                dtgrid.Rows.Add(lista_righe_scelt(i).idrigo, lista_righe_scelt(i).fktestata_opportunita, lista_righe_scelt(i).annorg, lista_righe_scelt(i).fkarticolo, lista_righe_scelt(i).descrizione_articolo, lista_righe_scelt(i).barcode, lista_righe_scelt(i).colore, lista_righe_scelt(i).taglia, "", lista_righe_scelt(i).prezzo, lista_righe_scelt(i).ivato, lista_righe_scelt(i).prezzo_acquisto, utileeu, utilep, lista_righe_scelt(i).codice_articolo)
            Next
        End If
    End Sub

    Private Sub view_dettagli_opportunita_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' Validate commits a value still being edited before the form is disposed.
        Me.Validate()
        Me.Dispose()

    End Sub

    Private Sub view_dettagli_opportunita_Load(sender As Object, e As EventArgs) Handles Me.Load
        carica_righe_opportunita()
        ' Users who are not administrators cannot see the purchase price or either margin, and
        ' cannot edit the sale or purchase price. Columns 12 and 13 are hidden but not made
        ' read-only.
        If info_account.amministratore = False Then
            dtgrid.Columns(12).Visible = False
            dtgrid.Columns(13).Visible = False
            dtgrid.Columns(11).Visible = False
            dtgrid.Columns(9).ReadOnly = True
            dtgrid.Columns(11).ReadOnly = True


        End If
    End Sub

    Private Sub dtgrid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellContentClick
        ' Column 8 opens the article list as a modal dialog. The article id is read from column 0
        ' of the row selected there, and the full record comes from a local articles manager,
        ' which hides the field mng inside this method.
        If e.ColumnIndex = 8 Then
            Dim fdr As New view_lista_prodotti_sian
            If fdr.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim row_scelta As New ixtelio.tabella_articoli
                Dim mng As New ixtelio.manager_tabella_articoli(stringa_di_connesione)
                row_scelta.id_prodotto = CInt(fdr.dtgrid.Item(0, fdr.dtgrid.CurrentCell.RowIndex).Value)
                row_scelta = mng.dettagli_record(row_scelta)
                If Not IsNothing(row_scelta) Then
                    dtgrid.Item(3, dtgrid.CurrentCell.RowIndex).Value = row_scelta.id_prodotto
                    ' The description has the form code-description, with the cultivar on a second
                    ' line when it is not empty.
                    Dim cdescrizione As String = row_scelta.codice & "-" & row_scelta.descrizione
                    If row_scelta.descrizione_cultivar <> "" Then
                        cdescrizione = cdescrizione & vbCrLf & row_scelta.descrizione_cultivar
                    End If

                    dtgrid.Item(4, dtgrid.CurrentCell.RowIndex).Value = cdescrizione
                    dtgrid.Item(5, dtgrid.CurrentCell.RowIndex).Value = row_scelta.barcode
                    ' Colour and size are cleared because they belong to the previous article. The
                    ' purchase price is taken from the net purchase price. The sale price and the
                    ' margins are not recalculated here, and the row is not saved.
                    dtgrid.Item(6, dtgrid.CurrentCell.RowIndex).Value = ""
                    dtgrid.Item(7, dtgrid.CurrentCell.RowIndex).Value = ""
                    dtgrid.Item(11, dtgrid.CurrentCell.RowIndex).Value = row_scelta.prezzo_acquistonetto
                    row_scelta = Nothing
                End If
                mng = Nothing
                fdr.Close()
            End If
            ' The dialog is disposed whatever its result.
            fdr.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Each editable price column derives the other two values of the row and then saves the row. A
    ''' non-numeric purchase price counts as 0. Any exception ends the step and shows its message.
    ''' </summary>
    Private Sub dtgrid_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellEndEdit
        ' Percent margin edited: sale = purchase + purchase × percent / 100. Example: purchase 10
        ' and 50 give 10 × 50 / 100 = 5, so the sale price is 15 and the euro margin is 5. A
        ' non-numeric percent counts as 0, which makes the sale price equal to the purchase price.
        If e.ColumnIndex = 13 Then
            Try
                Dim pzvend, pzacq As Double
                If IsNumeric(dtgrid.Item(11, e.RowIndex).Value) Then pzacq = CDbl(dtgrid.Item(11, e.RowIndex).Value)
                Dim prc As Double
                If IsNumeric(dtgrid.Item(13, e.RowIndex).Value) Then prc = CDbl(dtgrid.Item(13, e.RowIndex).Value)

                Dim prcv As Double = (pzacq * prc) / 100
                pzvend = pzacq + prcv
                dtgrid.Item(9, e.RowIndex).Value = pzvend
                ' Setting Value in code does not open an editor, so these writes do not raise
                ' CellEndEdit again.
                dtgrid.Item(12, e.RowIndex).Value = pzvend - dtgrid.Item(11, e.RowIndex).Value
                Me.Validate()

                ' From here to the end of the branch the save steps of btnsalva_Click repeat,
                ' reading the current cell's row rather than e.RowIndex.
                If dtgrid.Item(3, dtgrid.CurrentCell.RowIndex).Value = 0 Then

                    MsgBox("Specificare un articolo", MsgBoxStyle.Critical, "MellaDex")
                    Exit Sub
                End If

                If IsNumeric(dtgrid.Item(9, dtgrid.CurrentCell.RowIndex).Value) = False Then dtgrid.Item(9, dtgrid.CurrentCell.RowIndex).Value = 0
                Dim row_scelt As New ixtelio.tabella_righe_opportunita
                row_scelt.idrigo = CInt(dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value)
                row_scelt.annorg = CInt(dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value)
                row_scelt.fktestata_opportunita = CInt(dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value)
                row_scelt.fkarticolo = CInt(dtgrid.Item(3, dtgrid.CurrentCell.RowIndex).Value)
                row_scelt.barcode = CStr(dtgrid.Item(5, dtgrid.CurrentCell.RowIndex).Value)
                row_scelt.colore = CStr(dtgrid.Item(6, dtgrid.CurrentCell.RowIndex).Value)
                row_scelt.taglia = CStr(dtgrid.Item(7, dtgrid.CurrentCell.RowIndex).Value)
                row_scelt.prezzo = CDbl(dtgrid.Item(9, dtgrid.CurrentCell.RowIndex).Value)
                row_scelt.ivato = CBool(dtgrid.Item(10, dtgrid.CurrentCell.RowIndex).Value)
                row_scelt.prezzo_acquisto = CDbl(dtgrid.Item(11, dtgrid.CurrentCell.RowIndex).Value)

                If row_scelt.idrigo = 0 Then
                    row_scelt.idrigo = mng.contatore_record
                    dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value = row_scelt.idrigo
                    If mng.inserimento_record(row_scelt) = True Then
                        dtgrid.Rows(dtgrid.CurrentCell.RowIndex).DefaultCellStyle.BackColor = Color.White
                    Else
                        dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value = 0
                    End If
                Else
                    mng.aggiornamento_record(row_scelt)
                End If
            Catch EX As Exception
                MsgBox(EX.Message, MsgBoxStyle.Critical, "MellaDex")
            End Try
        End If
        ' Euro margin edited: sale = purchase + margin, then percent = margin over purchase.
        ' Example: purchase 10 and margin 4 give a sale price of 14 and (14 - 10) / 10 × 100 = 40.
        ' Non-numeric text in the margin cell makes the late-bound addition throw, which ends in
        ' the Catch.
        If e.ColumnIndex = 12 Then
            Try

                Dim pzacq As Double
                If IsNumeric(dtgrid.Item(11, e.RowIndex).Value) Then pzacq = CDbl(dtgrid.Item(11, e.RowIndex).Value)
                Dim pzven As Double = pzacq + dtgrid.Item(12, e.RowIndex).Value
                dtgrid.Item(9, e.RowIndex).Value = pzven
                Dim perc As Double
                perc = ((pzven - pzacq) / pzacq) * 100
                dtgrid.Item(13, e.RowIndex).Value = perc
                Me.Validate()

                If dtgrid.Item(3, dtgrid.CurrentCell.RowIndex).Value = 0 Then

                    MsgBox("Specificare un articolo", MsgBoxStyle.Critical, "MellaDex")
                    Exit Sub
                End If

                If IsNumeric(dtgrid.Item(9, dtgrid.CurrentCell.RowIndex).Value) = False Then dtgrid.Item(9, dtgrid.CurrentCell.RowIndex).Value = 0
                Dim row_scelt As New ixtelio.tabella_righe_opportunita
                row_scelt.idrigo = CInt(dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value)
                row_scelt.annorg = CInt(dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value)
                row_scelt.fktestata_opportunita = CInt(dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value)
                row_scelt.fkarticolo = CInt(dtgrid.Item(3, dtgrid.CurrentCell.RowIndex).Value)
                row_scelt.barcode = CStr(dtgrid.Item(5, dtgrid.CurrentCell.RowIndex).Value)
                row_scelt.colore = CStr(dtgrid.Item(6, dtgrid.CurrentCell.RowIndex).Value)
                row_scelt.taglia = CStr(dtgrid.Item(7, dtgrid.CurrentCell.RowIndex).Value)
                row_scelt.prezzo = CDbl(dtgrid.Item(9, dtgrid.CurrentCell.RowIndex).Value)
                row_scelt.ivato = CBool(dtgrid.Item(10, dtgrid.CurrentCell.RowIndex).Value)
                row_scelt.prezzo_acquisto = CDbl(dtgrid.Item(11, dtgrid.CurrentCell.RowIndex).Value)

                If row_scelt.idrigo = 0 Then
                    row_scelt.idrigo = mng.contatore_record
                    dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value = row_scelt.idrigo
                    If mng.inserimento_record(row_scelt) = True Then
                        dtgrid.Rows(dtgrid.CurrentCell.RowIndex).DefaultCellStyle.BackColor = Color.White
                    Else
                        dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value = 0
                    End If
                Else
                    mng.aggiornamento_record(row_scelt)
                End If
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "MellaDex")
            End Try



        End If

        ' Purchase price edited: the sale price stays and both margins follow from it. Example:
        ' sale 15 and purchase 12 give 3 and 3 / 12 × 100 = 25. A non-numeric purchase price is
        ' replaced by 0 in the cell. A zero purchase price gives an infinite or NaN percent from
        ' the Double division, not an exception.
        If e.ColumnIndex = 11 Then
            Try

                Dim pzvend As Double
                If IsNumeric(dtgrid.Item(9, e.RowIndex).Value) Then pzvend = CDbl(dtgrid.Item(9, e.RowIndex).Value)
                Dim pzacq As Double
                If IsNumeric(dtgrid.Item(11, e.RowIndex).Value) Then pzacq = CDbl(dtgrid.Item(11, e.RowIndex).Value) Else dtgrid.Item(11, e.RowIndex).Value = 0
                Dim eur As Double
                eur = (pzvend - pzacq)
                dtgrid.Item(12, e.RowIndex).Value = eur
                Dim perc As Double
                perc = ((pzvend - pzacq) / pzacq)
                perc = perc * 100
                dtgrid.Item(13, e.RowIndex).Value = perc
                Me.Validate()

                If dtgrid.Item(3, dtgrid.CurrentCell.RowIndex).Value = 0 Then

                    MsgBox("Specificare un articolo", MsgBoxStyle.Critical, "MellaDex")
                    Exit Sub
                End If

                If IsNumeric(dtgrid.Item(9, dtgrid.CurrentCell.RowIndex).Value) = False Then dtgrid.Item(9, dtgrid.CurrentCell.RowIndex).Value = 0
                Dim row_scelt As New ixtelio.tabella_righe_opportunita
                row_scelt.idrigo = CInt(dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value)
                row_scelt.annorg = CInt(dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value)
                row_scelt.fktestata_opportunita = CInt(dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value)
                row_scelt.fkarticolo = CInt(dtgrid.Item(3, dtgrid.CurrentCell.RowIndex).Value)
                row_scelt.barcode = CStr(dtgrid.Item(5, dtgrid.CurrentCell.RowIndex).Value)
                row_scelt.colore = CStr(dtgrid.Item(6, dtgrid.CurrentCell.RowIndex).Value)
                row_scelt.taglia = CStr(dtgrid.Item(7, dtgrid.CurrentCell.RowIndex).Value)
                row_scelt.prezzo = CDbl(dtgrid.Item(9, dtgrid.CurrentCell.RowIndex).Value)
                row_scelt.ivato = CBool(dtgrid.Item(10, dtgrid.CurrentCell.RowIndex).Value)
                row_scelt.prezzo_acquisto = CDbl(dtgrid.Item(11, dtgrid.CurrentCell.RowIndex).Value)

                If row_scelt.idrigo = 0 Then
                    row_scelt.idrigo = mng.contatore_record
                    dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value = row_scelt.idrigo
                    If mng.inserimento_record(row_scelt) = True Then
                        dtgrid.Rows(dtgrid.CurrentCell.RowIndex).DefaultCellStyle.BackColor = Color.White
                    Else
                        dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value = 0
                    End If
                Else
                    mng.aggiornamento_record(row_scelt)
                End If
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "MellaDex")
            End Try


        End If

        ' Sale price edited: the purchase price stays and both margins follow from it. Example:
        ' sale 20 and purchase 16 give 4 and 4 / 16 × 100 = 25. The euro and percent lines read
        ' the raw cells, so non-numeric text in column 9, or in column 11 for the percent, throws
        ' and ends in the Catch.
        If e.ColumnIndex = 9 Then
            Try
                Dim pzacq As Double
                If IsNumeric(dtgrid.Item(11, e.RowIndex).Value) Then pzacq = CDbl(dtgrid.Item(11, e.RowIndex).Value)
                Dim eur As Double
                eur = dtgrid.Item(9, e.RowIndex).Value - pzacq
                dtgrid.Item(12, e.RowIndex).Value = eur
                Dim perc As Double
                perc = ((dtgrid.Item(9, e.RowIndex).Value - dtgrid.Item(11, e.RowIndex).Value) / (dtgrid.Item(11, e.RowIndex).Value))
                perc = perc * 100
                dtgrid.Item(13, e.RowIndex).Value = perc
                Me.Validate()

                If dtgrid.Item(3, dtgrid.CurrentCell.RowIndex).Value = 0 Then

                    MsgBox("Specificare un articolo", MsgBoxStyle.Critical, "MellaDex")
                    Exit Sub
                End If

                If IsNumeric(dtgrid.Item(9, dtgrid.CurrentCell.RowIndex).Value) = False Then dtgrid.Item(9, dtgrid.CurrentCell.RowIndex).Value = 0
                Dim row_scelt As New ixtelio.tabella_righe_opportunita
                row_scelt.idrigo = CInt(dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value)
                row_scelt.annorg = CInt(dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value)
                row_scelt.fktestata_opportunita = CInt(dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value)
                row_scelt.fkarticolo = CInt(dtgrid.Item(3, dtgrid.CurrentCell.RowIndex).Value)
                row_scelt.barcode = CStr(dtgrid.Item(5, dtgrid.CurrentCell.RowIndex).Value)
                row_scelt.colore = CStr(dtgrid.Item(6, dtgrid.CurrentCell.RowIndex).Value)
                row_scelt.taglia = CStr(dtgrid.Item(7, dtgrid.CurrentCell.RowIndex).Value)
                row_scelt.prezzo = CDbl(dtgrid.Item(9, dtgrid.CurrentCell.RowIndex).Value)
                row_scelt.ivato = CBool(dtgrid.Item(10, dtgrid.CurrentCell.RowIndex).Value)
                row_scelt.prezzo_acquisto = CDbl(dtgrid.Item(11, dtgrid.CurrentCell.RowIndex).Value)

                If row_scelt.idrigo = 0 Then
                    row_scelt.idrigo = mng.contatore_record
                    dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value = row_scelt.idrigo
                    If mng.inserimento_record(row_scelt) = True Then
                        dtgrid.Rows(dtgrid.CurrentCell.RowIndex).DefaultCellStyle.BackColor = Color.White
                    Else
                        dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value = 0
                    End If
                Else
                    mng.aggiornamento_record(row_scelt)
                End If
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "MellaDex")
            End Try


        End If
    End Sub

    Private Sub dtgrid_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles dtgrid.EditingControlShowing
        ' The handler is attached only while the sale price column shows its editor. It is detached
        ' first, since the editing control is reused by other columns.
        RemoveHandler e.Control.KeyPress, AddressOf bb
        ' CurrentCellAddress.X is the column index of the cell whose editor is being shown.
        If dtgrid.CurrentCellAddress.X = 9 Then

            AddHandler e.Control.KeyPress, AddressOf bb

        End If
    End Sub

    ' Converts the decimal point to a comma.
    Private Shared Sub bb(s As Object, a As KeyPressEventArgs)
        ' Only typed characters pass through KeyPress, so text pasted into the cell keeps its
        ' points.
        If a.KeyChar = "."c Then a.KeyChar = ","c
    End Sub

    Private Sub VariantiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VariantiToolStripMenuItem.Click
        ' The article id in column 3 must be numeric. A row from the new button holds 0, which
        ' passes, so the variants list then opens for article 0.
        If Not IsNumeric(dtgrid.Item(3, dtgrid.CurrentCell.RowIndex).Value) Then
            MsgBox("Specificare prima l'articolo", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
        Dim fdr As New view_lista_varianti(CInt(dtgrid.Item(3, dtgrid.CurrentCell.RowIndex).Value))
        If fdr.ShowDialog() = Windows.Forms.DialogResult.OK Then
            fdr.Validate()
            Dim lista_varianti_selezionate As New List(Of ixtelio.tabella_taglie_colori)
            Dim mng As New ixtelio.manager_tabella_taglie_colori(stringa_di_connesione)
            Dim lista_taglie_colori As New List(Of ixtelio.tabella_taglie_colori)
            ' Stored size and colour records of the article, read once and used below only to look
            ' up barcodes.
            lista_taglie_colori = mng.elenco_record(CInt(dtgrid.Item(3, dtgrid.CurrentCell.RowIndex).Value))
            mng = Nothing
            ' The dialog grid is read as a matrix: column 0 of each row is the colour, the Name of
            ' every other column is a size, and the cell holds the quantity for that pair.
            For ix As Integer = 0 To fdr.dtgri1.Rows.Count - 1

                For iy As Integer = 0 To fdr.dtgri1.ColumnCount - 1
                    If iy > 0 Then
                        Dim row_scelta As New ixtelio.tabella_taglie_colori

                        row_scelta.fk_articolo = CInt(dtgrid.Item(3, dtgrid.CurrentCell.RowIndex).Value)
                        row_scelta.taglia = fdr.dtgri1.Columns(iy).Name
                        row_scelta.colore = CStr(fdr.dtgri1.Item(0, ix).Value)
                        ' A blank or non-numeric quantity counts as 0, so that pair is dropped
                        ' below.
                        If IsNumeric(fdr.dtgri1.Item(iy, ix).Value) Then
                            row_scelta.qta = CDbl(fdr.dtgri1.Item(iy, ix).Value)
                        Else
                            row_scelta.qta = 0
                        End If

                        If Not IsNothing(lista_taglie_colori) Then
                            For kx As Integer = 0 To lista_taglie_colori.Count - 1
                                ' The first stored record with the same colour and size supplies
                                ' the barcode; with no match, no barcode is assigned.
                                If lista_taglie_colori(kx).colore = row_scelta.colore And lista_taglie_colori(kx).taglia = row_scelta.taglia Then
                                    row_scelta.barcode = lista_taglie_colori(kx).barcode
                                    Exit For
                                End If

                            Next

                        End If

                        ' Only pairs with a quantity above 0 are kept.
                        If row_scelta.qta > 0 Then lista_varianti_selezionate.Add(row_scelta)
                        row_scelta = Nothing
                    End If
                Next

            Next
            If lista_varianti_selezionate.Count > 0 Then
                For i As Integer = 0 To lista_varianti_selezionate.Count - 1
                    ' Only the first kept pair is written to the current row. "colour - size" is
                    ' appended to the description on a new line, and the barcode, colour and size
                    ' are set. Each run adds another line to the description, and the row is
                    ' stored only by a later save or price edit.
                    If i = 0 Then
                        dtgrid.Item(4, dtgrid.CurrentCell.RowIndex).Value = dtgrid.Item(4, dtgrid.CurrentCell.RowIndex).Value & vbCrLf & lista_varianti_selezionate(0).colore & Chr(32) & "-" & Chr(32) & lista_varianti_selezionate(0).taglia
                        dtgrid.Item(5, dtgrid.CurrentCell.RowIndex).Value = lista_varianti_selezionate(0).barcode
                        dtgrid.Item(6, dtgrid.CurrentCell.RowIndex).Value = lista_varianti_selezionate(0).colore
                        dtgrid.Item(7, dtgrid.CurrentCell.RowIndex).Value = lista_varianti_selezionate(0).taglia
                    End If
                Next
            End If
        End If
        ' The dialog is disposed whether it was confirmed or not.
        fdr.Dispose()
    End Sub

    Private Sub TextBox2_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox2.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' On Enter, the selection in the description column is cleared first, so only the
            ' matches from this search stay selected.
            For ix As Integer = 0 To dtgrid.RowCount - 1
                dtgrid.Item(4, ix).Selected = False
            Next
            For Each rw As DataGridViewRow In dtgrid.Rows
                If Not String.IsNullOrEmpty(rw.Cells(14).Value) Then
                    Dim valore As String = rw.Cells(14).Value.ToString()
                    ' A row matches when its article code in column 14 starts with the typed text:
                    ' AB matches AB12 but not XAB1. IndexOf of an empty string returns 0, so Enter
                    ' on an empty box selects every row that has a code. Rows with an empty code
                    ' are skipped, and the box is emptied after the search.
                    If valore.IndexOf(TextBox2.Text) = 0 Then
                        dtgrid.Item(4, rw.Index).Selected = True
                    End If
                End If
            Next
            TextBox2.Text = ""
        End If
    End Sub

    Private Sub TextBox2_TextChanged(sender As Object, e As EventArgs) Handles TextBox2.TextChanged
    End Sub
End Class
