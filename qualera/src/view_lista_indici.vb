Imports ixtelio
''' <summary>
''' The record/document counters of the indici table (Tabelle ▸ Indici, administrators only). Only
''' the Numero column is editable; Salva writes back the rows whose number was changed, through
''' manager_tabella_indici.aggiornamento_record_da_tabella.
''' </summary>
Public Class view_lista_indici

    ''' <summary>
    ''' A single manager, created with the form, serves load, save and delete.
    ''' </summary>
    Dim mng As New manager_tabella_indici(stringa_di_connesione)

    ''' <summary>
    ''' Rows whose Numero cell was edited since the last load or save.
    ''' </summary>
    Dim modificati As New List(Of Integer)

    ''' <summary>
    ''' modificati is cleared along with the rows, because its row indexes refer to the grid being
    ''' replaced.
    ''' </summary>
    Private Sub carica()
        dtgrid.Rows.Clear()
        modificati.Clear()
        Dim lista As List(Of tabella_indici) = mng.elenco_record()
        If Not IsNothing(lista) Then
            For i As Integer = 0 To lista.Count - 1
                dtgrid.Rows.Add(lista(i).id, lista(i).tabella, lista(i).numero, lista(i).anno, lista(i).contatore_per_anno)
            Next
        End If
    End Sub

    Private Sub view_lista_indici_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Applies the font size from the user settings before the grid is filled.
        Me.Font = New Font(Me.Font.FontFamily, CSng((My.Settings.dimensione_font)))
        carica()
    End Sub

    Private Sub dtgrid_CellEndEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellEndEdit
        ' Only edits in column 2 (Numero) are tracked. Each row is recorded once, so it is saved
        ' once however often it is edited.
        If e.ColumnIndex = 2 And e.RowIndex >= 0 Then
            If Not modificati.Contains(e.RowIndex) Then modificati.Add(e.RowIndex)
        End If
    End Sub

    Private Sub tlssalva_Click(sender As System.Object, e As System.EventArgs) Handles tlssalva.Click
        Me.Validate()
        ' Every edited row is checked before anything is written. One non-numeric value stops the
        ' whole save, so none of the rows are updated.
        For Each r As Integer In modificati
            If IsNumeric(dtgrid.Item(2, r).Value) = False Then
                MsgBox("Il numero del contatore " & dtgrid.Item(1, r).Value & " non è valido", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub
            End If
        Next
        Dim aggiornati As Integer = 0
        For Each r As Integer In modificati
            Dim ind As New tabella_indici
            ind.id = dtgrid.Item(0, r).Value
            ' CInt rounds a fractional entry, for example 12.6 becomes 13.
            ind.numero = CInt(dtgrid.Item(2, r).Value)
            If mng.aggiornamento_record_da_tabella(ind) Then aggiornati += 1
        Next
        ' The list is cleared even when some updates fail, so those rows are not retried unless
        ' edited again.
        modificati.Clear()
        ' The success message appears only when at least one update reports success.
        If aggiornati > 0 Then MsgBox("Aggiornamento avvenuto con successo", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Messaggio")
    End Sub

    Private Sub tlselimina_Click(sender As System.Object, e As System.EventArgs) Handles tlselimina.Click
        If dtgrid.RowCount = 0 Or IsNothing(dtgrid.CurrentCell) Then Exit Sub
        Dim ind As New tabella_indici
        ind.id = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value
        If mng.elimina_record(ind) Then
            ' Reloading after a delete also clears modificati, so any unsaved Numero edits are
            ' discarded.
            carica()
        End If
    End Sub

    Private Sub tlsricarica_Click(sender As System.Object, e As System.EventArgs) Handles tlsricarica.Click
        carica()
    End Sub
End Class
