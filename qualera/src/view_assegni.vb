' Manages cheque-number records through manager_tabella_assegni, building a new manager from
' stringa_di_connesione for each database call. On load the grid lists stored records, each with
' "Elimina" and "Aggiorna" cells that CellClick turns into a confirmed delete or update of that
' row. Button1 instead fills the grid with a generated run of new records, and Button2 sends every
' grid row to inserimento_record, closing the form when that succeeds.
Imports ixtelio

Public Class view_assegni

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try


            dtgrid.Rows.Clear()
            ' Generated rows have not been saved yet, so the delete and update columns are hidden
            ' for them.
            dtgrid.Columns(2).Visible = False
            dtgrid.Columns(3).Visible = False

            Dim manager_assegni As New manager_tabella_assegni(stringa_di_connesione)

            Dim ultimo_assegno As Integer = manager_assegni.idultimo_assegno()
            ' A result of -1 ends generation with the grid left empty.
            If ultimo_assegno = -1 Then Exit Sub
            Dim val As Integer
            ' TextBox2 holds how many rows to make and TextBox1 the first number. For example,
            ' 1000 and 3 with a last id of 50 give rows (50,1000), (51,1001) and (52,1002). A
            ' count of 0 adds nothing, and non-numeric text throws into the handler below.
            For i As Integer = 0 To TextBox2.Text - 1
                val = Convert.ToInt32(TextBox1.Text) + i

                dtgrid.Rows.Add(ultimo_assegno, val)

                ultimo_assegno = ultimo_assegno + 1
            Next

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")

        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click


        Dim lista_assegni As New List(Of ixtelio.tabella_numero_assegni)

        ' Every row in the grid is sent, whatever its source.
        For i = 0 To dtgrid.RowCount - 1
            Dim assegno As New ixtelio.tabella_numero_assegni()

            assegno.id_assegno = CType(dtgrid.Item(0, i).Value, Integer)
            assegno.numero_assegno = CType(dtgrid.Item(1, i).Value, String)

            lista_assegni.Add(assegno)
            assegno = Nothing
        Next
        ' With no rows, no insert is attempted and the form stays open.
        If lista_assegni.Count > 0 Then
            Dim manager_assegni As New manager_tabella_assegni(stringa_di_connesione)
            If manager_assegni.inserimento_record(lista_assegni) Then
                Dispose()
            End If
        End If


    End Sub
    Private Sub carica_assegni()
        Try


            dtgrid.Rows.Clear()

            Dim manager_assegni As New manager_tabella_assegni(stringa_di_connesione)
            Dim resultado As New List(Of ixtelio.tabella_numero_assegni)

            resultado = manager_assegni.elenco_record()
            If Not IsNothing(resultado) Then


                For i = 0 To resultado.Count - 1

                    ' These texts label the button columns 2 and 3 that dtgrid_CellClick reacts
                    ' to.
                    dtgrid.Rows.Add(resultado(i).id_assegno, resultado(i).numero_assegno, "Elimina", "Aggiorna")
                Next
                resultado = Nothing
            End If
            manager_assegni = Nothing

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")

        End Try
    End Sub

    Private Sub view_assegni_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        carica_assegni()
    End Sub

    Private Sub dtgrid_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellClick

        ' Header clicks report a row index of -1.
        If e.RowIndex < 0 Then Exit Sub

        If e.ColumnIndex = 2 Then
            ' Validating first commits any cell edit in progress, so the values read below are
            ' current.
            Me.Validate()

            Dim risposta As Integer = MsgBox("Sei sicuro di voler eliminare l'assegno?", MsgBoxStyle.YesNo, "DrateZo")
            If risposta = vbNo Then Exit Sub
            Dim assegno As New tabella_numero_assegni()
            assegno.id_assegno = dtgrid.Item(0, e.RowIndex).Value

            Dim manager_assegno As New manager_tabella_assegni(stringa_di_connesione)
            If manager_assegno.elimina_record(assegno) Then
                ' The grid is reloaded only when the delete succeeds.
                carica_assegni()
            End If
            assegno = Nothing
            manager_assegno = Nothing
        End If

        If e.ColumnIndex = 3 Then
            Me.Validate()

            Dim risposta As Integer = MsgBox("Sei sicuro di voler aggiornare il numero assegno?", MsgBoxStyle.YesNo, "DrateZo")
            If risposta = vbNo Then Exit Sub

            Dim assegno As New tabella_numero_assegni()
            assegno.id_assegno = CType(dtgrid.Item(0, e.RowIndex).Value, Integer)
            ' The number sent is whatever the user typed into column 1, and the grid is not
            ' reloaded afterwards.
            assegno.numero_assegno = CType(dtgrid.Item(1, e.RowIndex).Value, String)
            Dim manager_assegno As New manager_tabella_assegni(stringa_di_connesione)
            If manager_assegno.aggiornamento_record(assegno) Then
            End If
            assegno = Nothing
            manager_assegno = Nothing
        End If
    End Sub

    Private Sub dtgrid_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub
End Class
