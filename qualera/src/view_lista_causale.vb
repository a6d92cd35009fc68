' Lists the records from manager_tabella_causali in the grid dtgrid and lets the user add, save
' and delete them. Column 0 holds id_causale, column 1 the description and column 2 the predfinito
' flag. Every handler reads these columns by index and goes through the shared mng. Load fills the
' grid first. A new row keeps id 0 until its first save inserts it.
Imports ixtelio
Public Class view_lista_causale
    ''' <summary>
    ''' Shared by every handler and released when the form closes.
    ''' </summary>
    Private mng As New manager_tabella_causali(Module1.stringa_di_connesione)

    Private Sub btnnuovo_Click(sender As Object, e As EventArgs) Handles btnnuovo.Click
        ' Id 0 marks the row as unsaved, so the next save inserts it instead of updating.
        Me.dtgrid.Rows.Add(0, "", False)
        dtgrid.Rows(dtgrid.Rows.Count - 1).Selected = True
        ' Starting in column 1 lets the user type the description right away.
        dtgrid.CurrentCell = dtgrid.Rows(dtgrid.Rows.Count - 1).Cells(1)
        dtgrid.Focus()
    End Sub

    Private Sub btnsalva_Click(sender As Object, e As EventArgs) Handles btnsalva.Click
        Validate()
        Dim cont As Integer
        ' Counts checked defaults across all rows; with two checked, the message shows and nothing
        ' is stored.
        For i = 0 To dtgrid.RowCount - 1
            If dtgrid.Item(2, i).Value = True Then cont += 1
        Next
        If cont > 1 Then
            MsgBox("Attenzione non puoi predefinire più di una causale", vbExclamation + vbOKOnly, "Errore")
        Else
            ' Only the current row is saved, and of the other rows only a default cleared in the
            ' grid.
            If dtgrid.CurrentCell Is Nothing Then Exit Sub
            Dim t As New tabella_causali
            t.id_causale = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value
            t.descrizione_causale = dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value
            t.predfinito = dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value
            ' The new id is written back to column 0 only if the insert succeeds, so a failed
            ' insert keeps 0 and the next save inserts again.
            If t.id_causale = 0 Then
                t.id_causale = mng.contatore_record
                If mng.inserimento_record(t) Then
                    dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value = t.id_causale
                End If
            Else
                mng.aggiornamento_record(t)
            End If
            ' A default cleared on another stored row is saved too, so only one default is left
            ' stored.
            For i = 0 To dtgrid.RowCount - 1
                ' Unsaved rows (id 0) are skipped. The stored record is reloaded so only one still
                ' marked default gets updated.
                If i <> dtgrid.CurrentCell.RowIndex AndAlso dtgrid.Item(0, i).Value > 0 AndAlso dtgrid.Item(2, i).Value = False Then
                    Dim altra As New tabella_causali
                    altra.id_causale = dtgrid.Item(0, i).Value
                    altra = mng.dettagli_record(altra)
                    If Not IsNothing(altra) AndAlso altra.predfinito = True Then
                        altra.predfinito = False
                        mng.aggiornamento_record(altra)
                    End If
                End If
            Next
        End If
    End Sub

    Private Sub btnelimina_Click(sender As Object, e As EventArgs) Handles btnelimina.Click
        If dtgrid.CurrentCell Is Nothing Then Exit Sub
        Dim t As New tabella_causali
        t.id_causale = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value
        ' Unsaved rows have nothing stored, so they are not deleted. A successful delete reloads
        ' the grid, which also drops unsaved rows.
        If t.id_causale > 0 Then
            If mng.elimina_record(t) = True Then
                carica_causali()
            End If
        End If
    End Sub

    Private Sub carica_causali()
        Dim ls As New List(Of tabella_causali)
        ls = mng.elenco_record
        ' Clearing before the null check leaves an empty grid when the list is Nothing.
        dtgrid.Rows.Clear()
        If Not IsNothing(ls) Then
            For i = 0 To ls.Count - 1
                Me.dtgrid.Rows.Add(ls(i).id_causale, ls(i).descrizione_causale, ls(i).predfinito)
            Next
        End If
    End Sub

    Private Sub view_lista_causale_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.mng = Nothing
        ' OK is returned however the form is closed.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub view_lista_causale_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Applies the font size from settings before filling the grid.
        Me.Font = New Font(Me.Font.FontFamily, My.Settings.dimensione_font)
        carica_causali()
    End Sub

    Private Sub dtgrid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub
End Class
