' Loads warehouse movements for a date range and filter object into an editable grid, lets the
' user renumber operation numbers or causal codes from the selected row down, then writes the
' edited numbering back. Grid column positions are shared by the constructor, the save handler and
' both renumber buttons, so any change to the column layout must be made in all of them together.
Imports ixtelio
Public Class view_lista_movimenti_update

    Sub New(ByVal obj As tabella_movimenti_magazzino, ByVal dal As Date, ByVal al As Date)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Dim _lista As New List(Of tabella_movimenti_magazzino)
        Dim mng As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
        _lista = mng.elenco_record(dal, al, obj, manager_tabella_movimenti_magazzino.stato.tutti, False)
        mng = Nothing
        dtgrid.Rows.Clear()
        If IsNothing(_lista) = False Then


            ' ap marks a row chained to the row just before it, and idop holds the id of that
            ' previous row.
            Dim ap As Boolean = False
            Dim app As String
            Dim idop As Integer
            For i As Integer = 0 To _lista.Count - 1
                If _lista(i).id_magazzino > 0 Then
                    app = _lista(i).descrizione_nomeclatore & ControlChars.NewLine & _lista(i).denominazione_anagrafica
                    If _lista(i).id_operazione_precedente > 0 Then
                        ' A row whose previous-operation id equals the id of the row just
                        ' processed is not shown. For example, if row 5 follows row 4 and has
                        ' id_operazione_precedente = id of row 4, only row 4 appears.
                        If idop = _lista(i).id_operazione_precedente Then
                            ap = True
                        End If
                    End If
                    If ap Then

                    Else
                        ' Fills cells 0 to 13 with fixed positions. Cell 3 repeats the date and
                        ' cell 9 holds the description text; the save handler reads neither of
                        ' them.
                        dtgrid.Rows.Add(_lista(i).id_magazzino, _lista(i).anno, _lista(i).data_operazione, _lista(i).data_operazione, _
                                        _lista(i).numero_operazione, _lista(i).numero_operazioni_sian, _lista(i).cod_operazione_causale, _lista(i).bilancia, _
                                        _lista(i).numero_bilancia, app, _lista(i).autofattura, _lista(i).emette_ricevuta, _lista(i).fattura, _lista(i).id_operazione_precedente)
                        app = ""
                    End If

                    If ap Then ap = False
                    ' idop is updated for skipped rows as well, so a chain of linked rows keeps
                    ' being hidden.
                    idop = _lista(i).id_magazzino
                End If
            Next
            Me.Cursor = System.Windows.Forms.Cursors.Default
            _lista = Nothing
        End If
    End Sub


    Private Sub tlssalva_Click(sender As System.Object, e As System.EventArgs) Handles tlssalva.Click
        Me.Validate()


        ' Checks every row's date in column 2 first, so nothing is saved while any date is
        ' invalid, and focuses the first bad cell.
        For i As Integer = 0 To dtgrid.RowCount - 1
            If IsDate(dtgrid.Item(2, i).Value) = False Then
                MsgBox("Attenzione è stata inserita una data non corretta", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
                dtgrid.Rows(i).Selected = True
                dtgrid.CurrentCell = dtgrid.Rows(i).Cells(2)
                Exit Sub
            End If
        Next



        Dim _listo As New List(Of tabella_movimenti_magazzino)
        Dim obj As tabella_movimenti_magazzino
        For i As Integer = 0 To dtgrid.Rows.Count - 1
            ' Only rows whose column 14 cell is False are sent for update.
            If dtgrid.Item(14, i).Value = False Then

                obj = New tabella_movimenti_magazzino
                obj.id_magazzino = dtgrid.Item(0, i).Value
                obj.anno = dtgrid.Item(1, i).Value
                obj.data_operazione = dtgrid.Item(2, i).Value
                obj.numero_operazione = dtgrid.Item(4, i).Value
                obj.numero_operazioni_sian = dtgrid.Item(5, i).Value
                obj.cod_operazione_causale = dtgrid.Item(6, i).Value
                obj.bilancia = dtgrid.Item(7, i).Value
                obj.numero_bilancia = dtgrid.Item(8, i).Value



                obj.autofattura = dtgrid.Item(10, i).Value
                obj.emette_ricevuta = dtgrid.Item(11, i).Value
                obj.fattura = dtgrid.Item(12, i).Value

                obj.id_operazione_precedente = dtgrid.Item(13, i).Value
                _listo.Add(obj)
                obj = Nothing
            End If
        Next
        If _listo.Count > 0 Then
            Dim mng As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
            ' The form closes only when the manager reports success. On failure, or when no row
            ' qualifies, it stays open with the edits intact.
            If mng.aggiornamento_magazzino_solo_numerzioni(_listo) Then
                Me.Dispose()
            End If

        End If



    End Sub

    Private Sub ToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton1.Click
        Me.Validate()
        Try


            Dim cod_causale As Integer

            ' Any exception, such as no current cell or a non-numeric value, is shown in a message
            ' box and leaves the grid unchanged from that point.
            Dim ind As Integer = dtgrid.CurrentCell.RowIndex

            ' Renumbers column 6 from the selected row down, counting on from the row above. For
            ' example, if the selection is at row 3 and row 2 holds 10, rows 3, 4 and onward get
            ' 11, 12 and so on. On row 0, the sequence counts on from row 0's own value, so that
            ' row is incremented too.
            If ind > 0 Then
                cod_causale = dtgrid.Item(6, dtgrid.CurrentCell.RowIndex - 1).Value
            Else
                cod_causale = dtgrid.Item(6, dtgrid.CurrentCell.RowIndex).Value
            End If

            For i As Integer = ind To dtgrid.RowCount - 1
                cod_causale = cod_causale + 1
                dtgrid.Item(6, i).Value = cod_causale
            Next


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
        End Try
    End Sub

    Private Sub ToolStripButton2_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton2.Click
        Me.Validate()
        Try


            Dim cod_causale As Integer

            Dim ind As Integer = dtgrid.CurrentCell.RowIndex

            ' Same renumbering as the other button, applied to column 4, the operation number.
            If ind > 0 Then
                cod_causale = dtgrid.Item(4, dtgrid.CurrentCell.RowIndex - 1).Value
            Else
                cod_causale = dtgrid.Item(4, dtgrid.CurrentCell.RowIndex).Value
            End If

            For i As Integer = ind To dtgrid.RowCount - 1
                cod_causale = cod_causale + 1
                dtgrid.Item(4, i).Value = cod_causale
            Next


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
        End Try
    End Sub


    Private Sub view_lista_movimenti_update_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
