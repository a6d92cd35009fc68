' Maintains a grid of payment reasons, one row per record with id, code, description, sign and a
' check flag, all backed by the manager held in mng. Loading rebuilds every row through carica or
' its sign-filtered variants, and each row is tinted by its sign. Save and delete read the current
' grid row into a tabella_causali_pagamenti record and pass it to the manager. The id in column 0
' decides between insert and update. Double-click or Enter closes the form with OK.
Imports ixtelio
Public Class view_causali_pagamenti
    ''' <summary>
    ''' Built once per form from stringa_di_connesione, and every load, save and delete goes through
    ''' this instance.
    ''' </summary>
    Dim mng As New manager_causali_pagamento(stringa_di_connesione)
    Private Sub btnnuovo_Click(sender As Object, e As EventArgs) Handles btnnuovo.Click
        ' New rows carry id 0, which btnsalva_Click treats as not yet stored. The column order
        ' here matches the one read back on save.
        dtgrid.Rows.Add(0, "", "", "", False)
        dtgrid.Rows(dtgrid.Rows.Count - 1).Selected = True
        ' Puts the cursor on the code cell so the user can start typing at once.
        dtgrid.CurrentCell = dtgrid.Rows(dtgrid.Rows.Count - 1).Cells(1)
        dtgrid.Focus()
    End Sub

    Private Sub btnsalva_Click(sender As Object, e As EventArgs) Handles btnsalva.Click
        ' Validate commits any pending cell edit, so the values read below match what the user
        ' typed.
        Validate()
        If dtgrid.CurrentCell Is Nothing Then Exit Sub
        Dim rec_causalepagamento As New tabella_causali_pagamenti
        rec_causalepagamento.idcausale = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value
        rec_causalepagamento.codice_causale = dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value
        rec_causalepagamento.descrizione_causale = dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value
        rec_causalepagamento.segno = dtgrid.Item(3, dtgrid.CurrentCell.RowIndex).Value
        rec_causalepagamento.assegno = dtgrid.Item(4, dtgrid.CurrentCell.RowIndex).Value
        ' An id of 0 marks a row added by btnnuovo_Click. After an insert the grid is reloaded so
        ' it shows the stored record, while an update leaves the grid as it is.
        If rec_causalepagamento.idcausale = 0 Then
            mng.inserimento_record(rec_causalepagamento)
            carica()
        Else
            mng.aggiornamento_record(rec_causalepagamento)
        End If
    End Sub

    Private Sub btnelimina_Click(sender As Object, e As EventArgs) Handles btnelimina.Click
        Validate()
        If dtgrid.CurrentCell Is Nothing Then Exit Sub
        Dim rec_causalepagamento As New tabella_causali_pagamenti
        rec_causalepagamento.idcausale = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value
        ' A row with id 0 exists only in the grid, so nothing is sent to the manager. The grid is
        ' reloaded only when elimina_record returns True.
        If rec_causalepagamento.idcausale > 0 Then
            If mng.elimina_record(rec_causalepagamento) Then
                carica()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the grid from the list returned for a filter record with no sign set. If the
    ''' manager returns Nothing, the grid stays empty.
    ''' </summary>
    Private Sub carica()
        Dim lista_ As New List(Of tabella_causali_pagamenti)
        Dim causaliope As New tabella_causali_pagamenti
        lista_ = mng.elenco_record(causaliope)
        dtgrid.Rows.Clear()
        If Not IsNothing(lista_) Then
            For idx As Integer = 0 To lista_.Count - 1
                dtgrid.Rows.Add(lista_(idx).idcausale, lista_(idx).codice_causale, lista_(idx).descrizione_causale, lista_(idx).segno, lista_(idx).assegno)
                ' The grid was cleared just before, so row idx is the row added for list item idx.
                ' Rows with "+" turn light green, rows with "-" turn orange, and any other sign
                ' keeps the default colour.
                If lista_(idx).segno = "+" Then
                    dtgrid.Rows(idx).DefaultCellStyle.BackColor = Color.LightGreen
                End If
                If lista_(idx).segno = "-" Then
                    dtgrid.Rows(idx).DefaultCellStyle.BackColor = Color.Orange
                End If
            Next
        End If

    End Sub
    ''' <summary>
    ''' Works the same way as carica, except the filter record passed to elenco_record has segno set
    ''' to "+".
    ''' </summary>
    Private Sub carica_positivo()
        Dim lista_ As New List(Of tabella_causali_pagamenti)
        Dim causaliope As New tabella_causali_pagamenti
        causaliope.segno = "+"
        lista_ = mng.elenco_record(causaliope)
        dtgrid.Rows.Clear()
        If Not IsNothing(lista_) Then
            For idx As Integer = 0 To lista_.Count - 1
                dtgrid.Rows.Add(lista_(idx).idcausale, lista_(idx).codice_causale, lista_(idx).descrizione_causale, lista_(idx).segno, lista_(idx).assegno)
                If lista_(idx).segno = "+" Then
                    dtgrid.Rows(idx).DefaultCellStyle.BackColor = Color.LightGreen
                End If
                If lista_(idx).segno = "-" Then
                    dtgrid.Rows(idx).DefaultCellStyle.BackColor = Color.Orange
                End If
            Next
        End If

    End Sub
    ''' <summary>
    ''' Works the same way as carica, except the filter record passed to elenco_record has segno set
    ''' to "-".
    ''' </summary>
    Private Sub carica_negativo()
        Dim lista_ As New List(Of tabella_causali_pagamenti)
        Dim causaliope As New tabella_causali_pagamenti
        causaliope.segno = "-"
        lista_ = mng.elenco_record(causaliope)
        dtgrid.Rows.Clear()
        If Not IsNothing(lista_) Then
            For idx As Integer = 0 To lista_.Count - 1
                dtgrid.Rows.Add(lista_(idx).idcausale, lista_(idx).codice_causale, lista_(idx).descrizione_causale, lista_(idx).segno, lista_(idx).assegno)
                If lista_(idx).segno = "+" Then
                    dtgrid.Rows(idx).DefaultCellStyle.BackColor = Color.LightGreen
                End If
                If lista_(idx).segno = "-" Then
                    dtgrid.Rows(idx).DefaultCellStyle.BackColor = Color.Orange
                End If
            Next
        End If

    End Sub
    Private Sub view_causali_pagamenti_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        mng = Nothing
    End Sub

    Private Sub view_causali_pagamenti_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        carica()
    End Sub


    Private Sub dtgrid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub

    Private Sub dtgrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
        ' On a form shown with ShowDialog, setting DialogResult closes it with OK.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub dtgrid_KeyDown(sender As Object, e As KeyEventArgs) Handles dtgrid.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Marking the key handled stops the grid from moving to the next row before the form
            ' closes.
            e.Handled = True
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    ''' <summary>
    ''' Button1, Button2 and Button3 switch the grid between sign "+", sign "-" and the list loaded
    ''' by carica.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        carica_positivo()

    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        carica_negativo()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        carica()
    End Sub
End Class
