' Lets the user list, add, save and delete tabella_targhe rows tied to one fksg value, shown in a
' three-column grid of id, fksoggetto and targa. The constructor sets fksg and the manager before
' Load fills the grid through carica_targhe. Each button works on the row holding the grid's
' current cell, and a double-click or Enter closes the dialog with OK.
Imports ixtelio

Public Class view_targhe
    Private fksg As Integer
    Private mng As manager_tabella_targa
    Private Sub btnnuovo_Click(sender As Object, e As EventArgs) Handles btnnuovo.Click
        ' Column 0 is set to 0 so that btnsalva treats the row as new, and focus moves to the
        ' targa cell so typing can begin at once.
        dtgrid.Rows.Add(0, fksg, "")
        dtgrid.Rows(dtgrid.Rows.Count - 1).Selected = True
        dtgrid.CurrentCell = dtgrid.Rows(dtgrid.Rows.Count - 1).Cells(2)
        dtgrid.Focus()
    End Sub

    Private Sub btnsalva_Click(sender As Object, e As EventArgs) Handles btnsalva.Click
        ' Commits any cell still being edited, so the values read below are the ones shown.
        Me.Validate()
        If dtgrid.CurrentCell Is Nothing Then Exit Sub

        Dim item As New tabella_targhe
        item.id_targa = CInt(dtgrid(0, dtgrid.CurrentCell.RowIndex).Value)
        item.fksoggetto = CInt(dtgrid(1, dtgrid.CurrentCell.RowIndex).Value)
        item.targa = CStr(dtgrid(2, dtgrid.CurrentCell.RowIndex).Value)

        ' An id of 0 marks a row added by Nuovo and never saved. The new id is written back to the
        ' grid once the insert succeeds, so saving the same row again updates it instead of inserting it
        ' twice.
        If item.id_targa = 0 Then
            item.id_targa = mng.contatore_record()
            If mng.inserimento_record(item) Then
                dtgrid(0, dtgrid.CurrentCell.RowIndex).Value = item.id_targa
            End If
        Else
            mng.aggiornamento_record(item)
        End If
    End Sub


    Private Sub btnelimina_Click(sender As Object, e As EventArgs) Handles btnelimina.Click
        If dtgrid.CurrentCell Is Nothing Then Exit Sub
        Dim item As New tabella_targhe
        item.id_targa = CInt(dtgrid(0, dtgrid.CurrentCell.RowIndex).Value)


        ' Rows with id 0 were never saved, so they are not sent to the manager. A successful
        ' delete reloads the grid, which also drops any other unsaved rows.
        If item.id_targa > 0 Then
            If mng.elimina_record(item) = True Then
                carica_targhe()
            End If


        End If
    End Sub
    Private Sub carica_targhe()
        Dim _List_record As New List(Of tabella_targhe)
        _List_record = mng.elenco_record(fksg)

        ' The grid is cleared before the result is checked, so a Nothing list leaves it empty.
        dtgrid.Rows.Clear()
        If Not IsNothing(_List_record) Then

            For cont = 0 To _List_record.Count - 1
                dtgrid.Rows.Add(_List_record(cont).id_targa, _List_record(cont).fksoggetto, _List_record(cont).targa)
            Next
        End If
    End Sub

    Private Sub view_targhe_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        carica_targhe()
    End Sub

    Private Sub dtgrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Public Sub New(idsg As Integer)
        mng = New manager_tabella_targa(stringa_di_connesione)
        fksg = idsg

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
    End Sub

    Private Sub dtgrid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub

    Private Sub dtgrid_KeyDown(sender As Object, e As KeyEventArgs) Handles dtgrid.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Marking the key handled stops the grid from also moving to the next row on Enter.
            e.Handled = True

            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If

    End Sub
End Class
