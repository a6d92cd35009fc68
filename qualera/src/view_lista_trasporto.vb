''' <summary>
''' Maintains a grid of transport records (id, description, default flag) stored through the manager
''' mng. Load sets the font size and fills the grid from elenco_record; the new button appends a row
''' with id 0, save inserts or updates the current row, and delete removes the current stored row
''' and reloads the grid. An id of 0 marks a row not yet stored. After an insert, the assigned id is
''' written back to column 0, so a later save on that row updates it instead of inserting again.
''' </summary>
Public Class view_lista_trasporto
    ''' <summary>
    ''' Every handler shares this manager, and it is set to Nothing on close, so no handler may use
    ''' it after FormClosed.
    ''' </summary>
    Private mng As New ixtelio.manager_tabella_trasporti(stringa_di_connesione)

    Private Sub btnsalva_Click(sender As Object, e As EventArgs)
        Dim numero_pred As Integer
        Dim tabella As ixtelio.tabella_trasporti
        Me.Validate()
        For i = 0 To dtgrid.RowCount - 1
            If dtgrid.Item(2, i).Value = True Then
                numero_pred = numero_pred + 1
            End If
        Next
        ' Nothing is written when more than one row is ticked; the user only sees the message.
        If numero_pred > 1 Then
            MsgBox("Attenzione non puoi predefinire più di un trasporto", vbExclamation + vbOKOnly, "Errore")
        Else
            tabella = New ixtelio.tabella_trasporti
            tabella.id_trasporto = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value
            tabella.descrizione_trasporto = dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value
            If tabella.id_trasporto = 0 Then
                tabella.id_trasporto = mng.contatore_record()
                If mng.inserimento_record(tabella) Then
                    dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value = tabella.id_trasporto
                End If
            Else
                mng.aggiornamento_record(tabella)
            End If
        End If
    End Sub

    Private Sub btnnuovo_Click(sender As Object, e As EventArgs)
        dtgrid.Rows.Add(0, "")
        dtgrid.Rows(dtgrid.Rows.Count - 1).Selected = True
        dtgrid.CurrentCell = dtgrid.Rows(dtgrid.Rows.Count - 1).Cells(1)
        dtgrid.Focus()
    End Sub

    Private Sub btnelimina_Click(sender As Object, e As EventArgs) Handles btnelimina.Click
        Dim tabella As ixtelio.tabella_trasporti
        tabella = New ixtelio.tabella_trasporti
        ' CurrentCell is Nothing when no cell is current, for example on an empty grid, and
        ' reading RowIndex would then fail.
        If dtgrid.CurrentCell Is Nothing Then Exit Sub
        tabella.id_trasporto = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value
        ' A row with id 0 exists only in the grid, so it is not sent to elimina_record and stays
        ' on screen.
        If tabella.id_trasporto > 0 Then
            If mng.elimina_record(tabella) = True Then
                carica_trasporti()
            End If
        End If
    End Sub

    Private Sub carica_trasporti()
        Dim lista As New List(Of ixtelio.tabella_trasporti)
        lista = mng.elenco_record()
        ' The grid is cleared before the null check, so a Nothing list leaves it empty.
        dtgrid.Rows.Clear()
        If IsNothing(lista) = False Then
            For i = 0 To lista.Count - 1
                ' Column order id, description, default matches indices 0, 1 and 2 read by the
                ' save and delete handlers.
                dtgrid.Rows.Add(lista(i).id_trasporto, lista(i).descrizione_trasporto, lista(i).predfinito)
            Next
        End If
    End Sub

    Private Sub view_lista_trasporto_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        mng = Nothing
        ' OK is returned on every close, whatever was changed.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub view_lista_trasporto_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Font = New Font(Me.Font.FontFamily, My.Settings.dimensione_font)
        carica_trasporti()
    End Sub

    Private Sub btnnuovo_Click_1(sender As Object, e As EventArgs) Handles btnnuovo.Click
        ' The new row gets a Boolean False default, and the current cell moves to its description
        ' so the next save picks this row.
        dtgrid.Rows.Add(0, "", False)
        dtgrid.Rows(dtgrid.Rows.Count - 1).Selected = True
        dtgrid.CurrentCell = dtgrid.Rows(dtgrid.Rows.Count - 1).Cells(1)
        dtgrid.Focus()
    End Sub

    ''' <summary>
    ''' Defaults are counted over every row, but only the current row is written, and of the other
    ''' rows only a default cleared in the grid. Other edits to other rows are not saved here.
    ''' </summary>
    Private Sub btnsalva_Click1(sender As Object, e As EventArgs) Handles btnsalva.Click
        Dim numero_pred As Integer
        Dim tabella As ixtelio.tabella_trasporti
        Me.Validate()
        For i = 0 To dtgrid.RowCount - 1
            ' Example: two ticked rows give a count of 2, so the message is shown and no row is
            ' saved.
            If dtgrid.Item(2, i).Value = True Then
                numero_pred = numero_pred + 1
            End If
        Next
        If numero_pred > 1 Then
            MsgBox("Attenzione non puoi predefinire più di un trasporto", vbExclamation + vbOKOnly, "Errore")
        Else
            tabella = New ixtelio.tabella_trasporti
            If dtgrid.CurrentCell Is Nothing Then Exit Sub
            tabella.id_trasporto = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value
            tabella.descrizione_trasporto = dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value
            tabella.predfinito = dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value
            ' Here contatore_record supplies the id before insert; if the insert fails, column 0
            ' stays 0 and the next save tries again.
            If tabella.id_trasporto = 0 Then
                tabella.id_trasporto = mng.contatore_record()
                If mng.inserimento_record(tabella) Then
                    dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value = tabella.id_trasporto
                End If
            Else
                mng.aggiornamento_record(tabella)
            End If
            ' A default cleared on another stored row is saved too, so only one default is left
            ' stored.
            For i = 0 To dtgrid.RowCount - 1
                ' The current row and rows with id 0 are skipped, and only rows unticked in the
                ' grid are checked.
                If i <> dtgrid.CurrentCell.RowIndex AndAlso dtgrid.Item(0, i).Value > 0 AndAlso dtgrid.Item(2, i).Value = False Then
                    Dim altro As New ixtelio.tabella_trasporti
                    altro.id_trasporto = dtgrid.Item(0, i).Value
                    ' The stored record is read, so only a record still stored as default is
                    ' rewritten, and with its stored description, not the grid text.
                    altro = mng.dettagli_record(altro)
                    If Not IsNothing(altro) AndAlso altro.predfinito = True Then
                        altro.predfinito = False
                        mng.aggiornamento_record(altro)
                    End If
                End If
            Next
        End If
    End Sub

    Private Sub dtgrid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub
End Class
