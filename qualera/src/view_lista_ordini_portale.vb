' Lists orders from an external Access database for a date range typed in two text boxes, and lets
' the user pick one. The file path and provider are read from a company settings record.
' Double-click or Enter on the grid closes the form with OK.
Imports ixtelio
Public Class view_lista_ordini_portale
    Private Sub btnfiltra_Click(sender As System.Object, e As System.EventArgs) Handles btnfiltra.Click
        dtgrid.Rows.Clear()
        Dim t As tabella_azienda = New tabella_azienda
        ' Settings come from the company record with id 1, which holds the order file path and
        ' provider type.
        t.id_azienda = 1
        Dim m As manager_tabella_azienda = New manager_tabella_azienda(stringa_di_connesione)
        t = m.dettagli_record(t)

        Dim dr As OleDb.OleDbDataReader = Nothing
        Dim conn_str As String = ""
        ' "accdb" selects the ACE provider; any other value, empty included, falls back to Jet
        ' 4.0.
        If t.provider_ordine = "accdb" Then
            conn_str = "Provider=Microsoft.ACE.OLEDB.12.0;" & _
                    "Data Source=" & t.path_ordini & ";" & _
                    "Persist Security Info=False;"
        Else
            conn_str = "Provider=Microsoft.Jet.OLEDB.4.0;" & _
                    "Data Source=" & t.path_ordini
        End If
        ' The empty-path check comes after the connection string is built, so no connection is
        ' ever opened without a file.
        If t.path_ordini = "" Then
            MsgBox("Specificare il file degli ordini", MsgBoxStyle.Exclamation, "Errore")
        Else
            Dim conn As OleDb.OleDbConnection = New OleDb.OleDbConnection(conn_str)
            conn.Open()
            Try

            ' The text boxes are converted with the current culture; text that is not a valid date
            ' throws here, and Finally still closes the connection.
            Dim dt_dal As Date = txtdal.Text
            Dim dt_al As Date = txtal.Text

            ' OleDb binds "?" placeholders by position and ignores parameter names, so the two Add
            ' calls must stay in from/to order.
            Dim strSQL As String = "SELECT * FROM testata WHERE data BETWEEN ? AND ?"
            Dim cmd As OleDb.OleDbCommand = New OleDb.OleDbCommand(strSQL, conn)
            cmd.Parameters.Add("@dal", OleDb.OleDbType.Date).Value = dt_dal.Date
            cmd.Parameters.Add("@al", OleDb.OleDbType.Date).Value = dt_al.Date
            dr = cmd.ExecuteReader()
            If (dr.HasRows) Then
                While dr.Read
                    ' Values are passed positionally, so this order must match the grid's column
                    ' order.
                    dtgrid.Rows.Add(dr("id"), CDate(dr("data")), dr("numero").ToString, dr("idfiscale").ToString, dr("denominazione").ToString, CDbl(dr("totfattura")), dr("indirizzo").ToString, dr("cap").ToString, dr("citta").ToString, dr("prov").ToString)
                End While
            End If
            Finally
                If dr IsNot Nothing Then dr.Close()
                dr = Nothing
                conn.Close()
            End Try
        End If
    End Sub
    Private Sub dtgrid_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub

    Private Sub dtgrid_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub dtgrid_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles dtgrid.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            ' Setting DialogResult closes a modally shown form and returns OK to its caller.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Try
            Dim f As view_periodo = New view_periodo
            f.Location = New Point(dtgrid.Width, txtdal.Top + 150)
            If (f.ShowDialog = Windows.Forms.DialogResult.OK) Then
                txtdal.Text = f.txtdal.Text
                txtal.Text = f.txtal.Text
            End If
            ' ShowDialog does not dispose the form, so it is released here; any error in this
            ' handler is silently ignored.
            f.Dispose()
            f = Nothing
        Catch ex As Exception

        End Try
    End Sub

    Private Sub view_lista_ordini_portale_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Dim dataE As Date
        dataE = Date.Now
        dataE = dataE.AddMonths(1)
        ' Day 0 of the next month is the last day of the current one. For example, month 3 becomes
        ' 4, and DateSerial(year, 4, 0) gives the last day of month 3.
        dataE = DateSerial(dataE.Year, dataE.Month, 0)
        txtdal.Text = "01/" & DateTime.Now.Month & "/" & Date.Now.Year
        txtal.Text = dataE
    End Sub
End Class
