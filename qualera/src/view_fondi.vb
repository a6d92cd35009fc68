' Shows the tabella_fondi records of one subject for the configured year in a grid, and lets the
' user add, save and delete them. For each of three product groups (acqua, dop, bio) the user can
' pick a product and enter a plafon. Grid columns are read by position: 0 is the record id and 1
' the subject id. The acqua group uses columns 4–8, dop uses 9–13 and bio uses 14–18, each as
' product id, description, picker button, plafon and disp. Load fills the grid through
' carica_fondi, then caches the three default products that new rows copy. totali re-sums the
' plafon columns after each change.
Imports ixtelio
Public Class view_fondi
    Dim idsog As Integer
    Dim mng As New manager_tabella_fondi(stringa_di_connesione)

    Private Sub btnnuovo_Click(sender As System.Object, e As System.EventArgs) Handles btnnuovo.Click
        ' Id 0 marks the row as unsaved, so btnsalva inserts it. Only 16 values are supplied, so
        ' columns 16–18 stay empty. The plafon cells get "", which btnsalva stores as 0. The
        ' default product fields are 0 and "" when Load found no default.
        dtgrid.Rows.Add(0, idsog, "", "", idacqua, dsacqua, "", "", "", iddop, dsdop, "", "", "", idbio, dsbio)
        dtgrid.Rows(dtgrid.Rows.Count - 1).Selected = True
        ' Moving the current cell to the description column puts the cursor where typing starts,
        ' and makes later CurrentCell-based actions such as save and delete target this new row.
        dtgrid.CurrentCell = dtgrid.Rows(dtgrid.Rows.Count - 1).Cells(2)
        dtgrid.Focus()
        totali()
    End Sub
    ''' <summary>
    ''' The subject id is stored before InitializeComponent, and it is used both as the filter in
    ''' carica_fondi and as column 1 of every new row.
    ''' </summary>
    Sub New(ByVal id_soggetto As Integer) 'New è il COSTRUTTORE della classe 
        idsog = id_soggetto

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().

    End Sub

    Private Sub btnsalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsalva.Click
        ' Validation commits any pending cell edit, so the values read below and the totals
        ' include what the user just typed.
        Me.Validate()
        totali()
        ' Only the row holding the current cell is saved, and with no current cell nothing
        ' happens.
        If dtgrid.CurrentCell Is Nothing Then Exit Sub
        Dim aFondo As New tabella_fondi
        aFondo.id_terreno = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value
        aFondo.fkanagrafica = dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value
        aFondo.descrizione_fondo = dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value
        aFondo.particella = dtgrid.Item(3, dtgrid.CurrentCell.RowIndex).Value
        ' An empty or non-numeric id or plafon cell becomes 0, so a new row with no product stores
        ' 0 for both fields. The disp columns 8, 13 and 18 are never read here.
        If IsNumeric(dtgrid.Item(4, dtgrid.CurrentCell.RowIndex).Value) Then
            aFondo.fkacqua = dtgrid.Item(4, dtgrid.CurrentCell.RowIndex).Value
        Else
            aFondo.fkacqua = 0
        End If
        If IsNumeric(dtgrid.Item(7, dtgrid.CurrentCell.RowIndex).Value) Then
            aFondo.plafon_acqua = dtgrid.Item(7, dtgrid.CurrentCell.RowIndex).Value
        Else
            aFondo.plafon_acqua = 0
        End If
        If IsNumeric(dtgrid.Item(9, dtgrid.CurrentCell.RowIndex).Value) Then
            aFondo.fkdop = dtgrid.Item(9, dtgrid.CurrentCell.RowIndex).Value
        Else
            aFondo.fkdop = 0
        End If
        If IsNumeric(dtgrid.Item(12, dtgrid.CurrentCell.RowIndex).Value) Then
            aFondo.plafon_dop = dtgrid.Item(12, dtgrid.CurrentCell.RowIndex).Value
        Else
            aFondo.plafon_dop = 0
        End If
        If IsNumeric(dtgrid.Item(14, dtgrid.CurrentCell.RowIndex).Value) Then
            aFondo.fkbio = dtgrid.Item(14, dtgrid.CurrentCell.RowIndex).Value
        Else
            aFondo.fkbio = 0
        End If
        If IsNumeric(dtgrid.Item(17, dtgrid.CurrentCell.RowIndex).Value) Then
            aFondo.plafon_bio = dtgrid.Item(17, dtgrid.CurrentCell.RowIndex).Value
        Else
            aFondo.plafon_bio = 0
        End If
        ' A new row's id comes from mng.contatore_record and is written into column 0 before
        ' inserting. That way a second save on the same row takes the update branch instead of
        ' inserting again.
        If aFondo.id_terreno = 0 Then
            aFondo.id_terreno = mng.contatore_record
            dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value = aFondo.id_terreno
            If mng.inserimento_record(aFondo) Then
                MsgBox("Inserimento avvenuto con successo", vbInformation, "Messaggio")
            Else
                ' When the insert reports failure the id is put back to 0, so the next save on
                ' this row tries an insert again.
                dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value = 0
            End If
        Else
            mng.aggiornamento_record(aFondo)
        End If

    End Sub


    ''' <summary>
    ''' Deletes the record of the current row by its id alone.
    ''' </summary>
    Private Sub btnelimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnelimina.Click
        If dtgrid.CurrentCell Is Nothing Then Exit Sub
        Dim aFondo As New tabella_fondi
        aFondo.id_terreno = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value
        ' Rows with id 0 have never been saved, so nothing is sent to the manager for them, and
        ' they stay in the grid.
        If aFondo.id_terreno > 0 Then
            If mng.elimina_record(aFondo) Then
                ' On a successful delete the whole grid is reloaded from the manager, which also
                ' drops any unsaved rows.
                carica_fondi()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Sums the plafon columns 7, 12 and 17 over all rows into the three total boxes, skipping
    ''' cells that are not numeric. Example: acqua plafon cells 10, 5 and "" give 15. Any exception
    ''' is swallowed and leaves the boxes showing their previous totals.
    ''' </summary>
    Private Sub totali()
        Dim tot_prod As Double
        Dim tot_prod1 As Double
        Dim tot_prod2 As Double

        Try
            For i As Integer = 0 To dtgrid.RowCount - 1

                If IsNumeric(dtgrid.Item(7, i).Value) Then
                    tot_prod += dtgrid.Item(7, i).Value
                End If

                If IsNumeric(dtgrid.Item(12, i).Value) Then
                    tot_prod1 += dtgrid.Item(12, i).Value
                End If

                If IsNumeric(dtgrid.Item(17, i).Value) Then
                    tot_prod2 += dtgrid.Item(17, i).Value
                End If
            Next
            txttotacqua.Text = tot_prod
            txttotdop.Text = tot_prod1
            txttotbio.Text = tot_prod2
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Fills the grid with the records for subject idsog and the year in
    ''' My.Settings.anno_esercizio_incorso.
    ''' </summary>
    Private Sub carica_fondi()
        Dim aFondi As New List(Of tabella_fondi)
        Dim aFondo As New tabella_fondi
        aFondo.fkanagrafica = idsog
        aFondo.anno = My.Settings.anno_esercizio_incorso
        aFondi = mng.elenco_record(aFondo)


        ' The grid is cleared before the result is checked, so a Nothing result leaves it empty
        ' rather than showing stale rows.
        dtgrid.Rows.Clear()
        If Not IsNothing(aFondi) Then
            For i As Integer = 0 To aFondi.Count - 1
                ' Values are added in column order, and "..." is the caption of the picker button
                ' columns 6, 11 and 16. Unlike new rows, loaded rows also carry the disp values in
                ' 8, 13 and 18.
                dtgrid.Rows.Add(aFondi(i).id_terreno, aFondi(i).fkanagrafica, aFondi(i).descrizione_fondo, aFondi(i).particella, aFondi(i).fkacqua, aFondi(i).dsacqua, "...", aFondi(i).plafon_acqua, aFondi(i).disp_acqua, aFondi(i).fkdop, aFondi(i).dsdop, "...", aFondi(i).plafon_dop, aFondi(i).disp_dop, aFondi(i).fkbio, aFondi(i).dsbio, "...", aFondi(i).plafon_bio, aFondi(i).disp_bio)
            Next
        End If
        ' Recomputed after every reload so the totals match the fresh rows.
        totali()
    End Sub


    ''' <summary>
    ''' These fields hold the default product id and description of each group, read once at Load
    ''' and copied into new rows by btnnuovo. They stay 0 and "" when no default is returned.
    ''' </summary>
    Dim idacqua As Integer
    Dim dsacqua As String
    Dim iddop As Integer
    Dim dsdop As String
    Dim idbio As Integer
    Dim dsbio As String
    Private Sub view_fondi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form font keeps its family but takes its size from the settings.
        Me.Font = New Font(Me.Font.FontFamily, My.Settings.dimensione_font)
        ' carica_fondi does not use the default product fields, so loading the grid before reading
        ' them does no harm.
        carica_fondi()
        Dim aArticolo As New tabella_articoli
        Dim mngart As New manager_tabella_articoli(stringa_di_connesione)
        ' Each default lookup starts from a fresh tabella_articoli and replaces it with the
        ' manager's result, which may be Nothing.
        aArticolo = mngart.dettagli_record_acqua(aArticolo)
        If Not IsNothing(aArticolo) Then
            idacqua = aArticolo.id_prodotto
            dsacqua = aArticolo.descrizione
        Else
            idacqua = 0
            dsacqua = ""
        End If
        aArticolo = Nothing
        aArticolo = New tabella_articoli
        aArticolo = mngart.dettagli_record_dop(aArticolo)
        If Not IsNothing(aArticolo) Then
            iddop = aArticolo.id_prodotto
            dsdop = aArticolo.descrizione
        Else
            iddop = 0
            dsdop = ""
        End If
        aArticolo = Nothing
        aArticolo = New tabella_articoli
        aArticolo = mngart.dettagli_record_bio(aArticolo)
        If Not IsNothing(aArticolo) Then
            idbio = aArticolo.id_prodotto
            dsbio = aArticolo.descrizione
        Else
            idbio = 0
            dsbio = ""
        End If
        aArticolo = Nothing
    End Sub
    ''' <summary>
    ''' Clicking a picker button opens the product list as a dialog. On OK the product id is taken
    ''' from column 0 of the list's current row and looked up with dettagli_record. Its description
    ''' is written into the group's description column and its id into the id column.
    ''' </summary>
    Private Sub dtgrid_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellContentClick
        ' Column 6 is the acqua button, which fills columns 5 and 4.
        If e.ColumnIndex = 6 Then
            Try
                Dim view As New view_lista_prodotti_sian
                If view.ShowDialog = DialogResult.OK Then 'la form è OK
                    Dim mngart As New manager_tabella_articoli(stringa_di_connesione)
                    Dim aArticolo As New tabella_articoli
                    aArticolo.id_prodotto = view.dtgrid.Item(0, view.dtgrid.CurrentCell.RowIndex).Value
                    aArticolo = mngart.dettagli_record(aArticolo)
                    mngart = Nothing
                    Dim descrizione_prodotto As String = aArticolo.descrizione
                    ' A non-empty cultivar is added on a new line. Example: description "A" with
                    ' cultivar "B" becomes "A", line break, "B".
                    If aArticolo.descrizione_cultivar <> "" Then
                        descrizione_prodotto = descrizione_prodotto + vbCrLf + aArticolo.descrizione_cultivar
                    End If
                    dtgrid.Item(5, dtgrid.CurrentCell.RowIndex).Value = descrizione_prodotto
                    dtgrid.Item(4, dtgrid.CurrentCell.RowIndex).Value = aArticolo.id_prodotto
                    aArticolo = Nothing
                    view.Close()
                End If
                ' The picker is disposed whether or not the user confirmed.
                view.Dispose()
                view = Nothing
            Catch ex As Exception
                ' Any failure in picking or looking up a product is only shown in a message box,
                ' and the row is left unchanged.
                MsgBox(ex.Message, vbExclamation, "Messaggio")
            End Try
        End If

        ' Column 11 is the dop button, which fills columns 10 and 9.
        If e.ColumnIndex = 11 Then
            Try
                Dim view As New view_lista_prodotti_sian
                If view.ShowDialog = DialogResult.OK Then
                    Dim mngart As New manager_tabella_articoli(stringa_di_connesione)
                    Dim aArticolo As New tabella_articoli
                    aArticolo.id_prodotto = view.dtgrid.Item(0, view.dtgrid.CurrentCell.RowIndex).Value
                    aArticolo = mngart.dettagli_record(aArticolo)
                    mngart = Nothing
                    Dim descrizione_prodotto As String = aArticolo.descrizione
                    If aArticolo.descrizione_cultivar <> "" Then
                        descrizione_prodotto = descrizione_prodotto + vbCrLf + aArticolo.descrizione_cultivar
                    End If
                    dtgrid.Item(10, dtgrid.CurrentCell.RowIndex).Value = descrizione_prodotto
                    dtgrid.Item(9, dtgrid.CurrentCell.RowIndex).Value = aArticolo.id_prodotto
                    aArticolo = Nothing
                    view.Close()
                End If
                view.Dispose()
                view = Nothing
            Catch ex As Exception
                MsgBox(ex.Message, vbExclamation, "Messaggio")
            End Try
        End If
        ' Column 16 is the bio button, which fills columns 15 and 14.
        If e.ColumnIndex = 16 Then
            Try
                Dim view As New view_lista_prodotti_sian
                If view.ShowDialog = DialogResult.OK Then
                    Dim mngart As New manager_tabella_articoli(stringa_di_connesione)
                    Dim aArticolo As New tabella_articoli
                    aArticolo.id_prodotto = view.dtgrid.Item(0, view.dtgrid.CurrentCell.RowIndex).Value
                    aArticolo = mngart.dettagli_record(aArticolo)
                    mngart = Nothing
                    Dim descrizione_prodotto As String = aArticolo.descrizione
                    If aArticolo.descrizione_cultivar <> "" Then
                        descrizione_prodotto = descrizione_prodotto + vbCrLf + aArticolo.descrizione_cultivar
                    End If
                    dtgrid.Item(15, dtgrid.CurrentCell.RowIndex).Value = descrizione_prodotto
                    dtgrid.Item(14, dtgrid.CurrentCell.RowIndex).Value = aArticolo.id_prodotto
                    aArticolo = Nothing
                    view.Close()
                End If
                view.Dispose()
                view = Nothing
            Catch ex As Exception
                MsgBox(ex.Message, vbExclamation, "Messaggio")
            End Try
        End If

    End Sub

    Private Sub dtgrid_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
        ' Setting DialogResult closes the form when it is shown modally, returning OK to the
        ' caller.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub dtgrid_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellEndEdit
        totali()
    End Sub

    ''' <summary>
    ''' The editing control can be reused between cells, so the handler is removed first. This stops
    ''' it stacking up, and keeps it off columns other than the plafon columns 7, 12 and 17.
    ''' </summary>
    Private Sub dtgrid_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles dtgrid.EditingControlShowing

        RemoveHandler e.Control.KeyPress, AddressOf quota_KeyPress
        If dtgrid.CurrentCellAddress.X = 7 OrElse dtgrid.CurrentCellAddress.X = 12 OrElse dtgrid.CurrentCellAddress.X = 17 Then
            AddHandler e.Control.KeyPress, AddressOf quota_KeyPress
        End If

    End Sub

    Private Sub quota_KeyPress(ByVal s As Object, ByVal ke As KeyPressEventArgs)
        ' A typed '.' is turned into ',', so decimals in plafon cells are entered with a comma.
        If ke.KeyChar = "."c Then ke.KeyChar = ","c
    End Sub

    ''' <summary>
    ''' Enter confirms the form like a double click. Handled stops the grid from also acting on the
    ''' key.
    ''' </summary>
    Private Sub dtgrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtgrid.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            Me.DialogResult = DialogResult.OK
        End If
    End Sub

    ''' <summary>
    ''' Does the same as the acqua picker button, filling columns 5 and 4 of the current row.
    ''' </summary>
    Private Sub prod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles prod.Click
        Try
            Dim view As New view_lista_prodotti_sian
            If view.ShowDialog = DialogResult.OK Then 'la form è OK
                Dim mngart As New manager_tabella_articoli(stringa_di_connesione)
                Dim aArticolo As New tabella_articoli
                aArticolo.id_prodotto = view.dtgrid.Item(0, view.dtgrid.CurrentCell.RowIndex).Value
                aArticolo = mngart.dettagli_record(aArticolo)
                mngart = Nothing
                Dim descrizione_prodotto As String = aArticolo.descrizione
                If aArticolo.descrizione_cultivar <> "" Then
                    descrizione_prodotto = descrizione_prodotto + vbCrLf + aArticolo.descrizione_cultivar
                End If
                dtgrid.Item(5, dtgrid.CurrentCell.RowIndex).Value = descrizione_prodotto
                dtgrid.Item(4, dtgrid.CurrentCell.RowIndex).Value = aArticolo.id_prodotto
                aArticolo = Nothing
                view.Close()
            End If
            view.Dispose()
            view = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation, "Messaggio")
        End Try
    End Sub
    ''' <summary>
    ''' Does the same as the dop picker button, filling columns 10 and 9.
    ''' </summary>
    Private Sub prod1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles prod1.Click
        Try
            Dim view As New view_lista_prodotti_sian
            If view.ShowDialog = DialogResult.OK Then
                Dim mngart As New manager_tabella_articoli(stringa_di_connesione)
                Dim aArticolo As New tabella_articoli
                aArticolo.id_prodotto = view.dtgrid.Item(0, view.dtgrid.CurrentCell.RowIndex).Value
                aArticolo = mngart.dettagli_record(aArticolo)
                mngart = Nothing
                Dim descrizione_prodotto As String = aArticolo.descrizione
                If aArticolo.descrizione_cultivar <> "" Then
                    descrizione_prodotto = descrizione_prodotto + vbCrLf + aArticolo.descrizione_cultivar
                End If
                dtgrid.Item(10, dtgrid.CurrentCell.RowIndex).Value = descrizione_prodotto
                dtgrid.Item(9, dtgrid.CurrentCell.RowIndex).Value = aArticolo.id_prodotto
                aArticolo = Nothing
                view.Close()
            End If
            view.Dispose()
            view = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation, "Messaggio")
        End Try
    End Sub
    ''' <summary>
    ''' Does the same as the bio picker button, filling columns 15 and 14.
    ''' </summary>
    Private Sub prod2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles prod2.Click
        Try
            Dim view As New view_lista_prodotti_sian
            If view.ShowDialog = DialogResult.OK Then
                Dim mngart As New manager_tabella_articoli(stringa_di_connesione)
                Dim aArticolo As New tabella_articoli
                aArticolo.id_prodotto = view.dtgrid.Item(0, view.dtgrid.CurrentCell.RowIndex).Value
                aArticolo = mngart.dettagli_record(aArticolo)
                mngart = Nothing
                Dim descrizione_prodotto As String = aArticolo.descrizione
                If aArticolo.descrizione_cultivar <> "" Then
                    descrizione_prodotto = descrizione_prodotto + vbCrLf + aArticolo.descrizione_cultivar
                End If
                dtgrid.Item(15, dtgrid.CurrentCell.RowIndex).Value = descrizione_prodotto
                dtgrid.Item(14, dtgrid.CurrentCell.RowIndex).Value = aArticolo.id_prodotto
                aArticolo = Nothing
                view.Close()
            End If
            view.Dispose()
            view = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation, "Messaggio")
        End Try
    End Sub


    ''' <summary>
    ''' After confirmation, clears the acqua group of the current row: empty description, product id
    ''' 0, and plafon and disp set to 0. The change reaches the database only on the next save.
    ''' Errors, such as having no current cell, are ignored.
    ''' </summary>
    Private Sub annullaprod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles annullaprod.Click
        Try
            Dim result As Integer = MsgBox("Sei sicuro di voler eseguire questa operazione?", MsgBoxStyle.YesNo, "DrateZo")
            If result = DialogResult.Yes Then
                dtgrid.Item(5, dtgrid.CurrentCell.RowIndex).Value = ""
                dtgrid.Item(4, dtgrid.CurrentCell.RowIndex).Value = 0
                dtgrid.Item(7, dtgrid.CurrentCell.RowIndex).Value = 0
                dtgrid.Item(8, dtgrid.CurrentCell.RowIndex).Value = 0
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Clears the dop group (columns 9, 10, 12 and 13) in the same way.
    ''' </summary>
    Private Sub annullaprod1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles annullaprod1.Click
        Try
            Dim result As Integer = MsgBox("Sei sicuro di voler eseguire questa operazione?", MsgBoxStyle.YesNo, "DrateZo")
            If result = DialogResult.Yes Then
                dtgrid.Item(10, dtgrid.CurrentCell.RowIndex).Value = ""
                dtgrid.Item(9, dtgrid.CurrentCell.RowIndex).Value = 0
                dtgrid.Item(12, dtgrid.CurrentCell.RowIndex).Value = 0
                dtgrid.Item(13, dtgrid.CurrentCell.RowIndex).Value = 0
            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Clears the bio group (columns 14, 15, 17 and 18) in the same way.
    ''' </summary>
    Private Sub annullaprod2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles annullaprod2.Click
        Try
            Dim result As Integer = MsgBox("Sei sicuro di voler eseguire questa operazione?", MsgBoxStyle.YesNo, "DrateZo")
            If result = DialogResult.Yes Then
                dtgrid.Item(15, dtgrid.CurrentCell.RowIndex).Value = ""
                dtgrid.Item(14, dtgrid.CurrentCell.RowIndex).Value = 0
                dtgrid.Item(17, dtgrid.CurrentCell.RowIndex).Value = 0
                dtgrid.Item(18, dtgrid.CurrentCell.RowIndex).Value = 0
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub NuovoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuovoToolStripMenuItem.Click
        ' Unlike btnnuovo, only id, subject and the two text columns are filled. The product
        ' columns start empty, so saving stores 0 for every product id and plafon.
        dtgrid.Rows.Add(0, idsog, "", "")
        dtgrid.Rows(dtgrid.Rows.Count - 1).Selected = True
        dtgrid.CurrentCell = dtgrid.Rows(dtgrid.Rows.Count - 1).Cells(2)
        dtgrid.Focus()
        totali()
    End Sub
End Class
