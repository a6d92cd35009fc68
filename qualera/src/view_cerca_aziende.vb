''' <summary>
''' Elenco delle aziende registrate in azienda.xml (tabella aziende: tipo = nome, percorso =
''' database). La scelta imposta path_db e torna alla schermata di avvio.
''' </summary>
Public Class view_cerca_aziende

    Private Sub view_cerca_aziende_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim ds As New DataSet()
            ds.ReadXml("C:\dratezo_basedati\azienda.xml")
            ' Each row of the aziende table becomes a grid row with the name in column 0 and the
            ' database path in column 1, and seleziona reads the path back from column 1.
            For index = 0 To ds.Tables("aziende").Rows.Count - 1 Step 1
                dtgrid.Rows.Add(ds.Tables("aziende").Rows(index).Item("tipo").ToString, ds.Tables("aziende").Rows(index).Item("percorso").ToString)
            Next index
            ds = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    Private Sub seleziona(ByVal riga As Integer)
        ' A double-click on the header row passes a row index of -1, and this check rejects it
        ' along with any other index outside the grid.
        If riga < 0 Or riga >= dtgrid.RowCount Then Exit Sub
        Dim percorso_db As String = dtgrid(1, riga).Value
        ' If the file is missing, path_db keeps its previous value and the form stays open.
        If System.IO.File.Exists(percorso_db) = False Then
            MsgBox("Database non trovato: " & percorso_db, MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
        ' The setting is saved before salva_parametri_xml runs and before the start screen opens.
        My.Settings.path_db = percorso_db
        My.Settings.Save()
        salva_parametri_xml()
        torna_avvio()
    End Sub

    Private Sub torna_avvio()
        Dim form As New view_avvio
        form.Show()
        ' The start screen is shown first, then this form is disposed.
        Me.Dispose()
    End Sub

    Private Sub dtgrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
        seleziona(e.RowIndex)
    End Sub

    Private Sub btnseleziona_Click(sender As Object, e As EventArgs) Handles btnseleziona.Click
        If dtgrid.CurrentCell Is Nothing Then Exit Sub
        seleziona(dtgrid.CurrentCell.RowIndex)
    End Sub

    Private Sub btnhome_Click(sender As Object, e As EventArgs) Handles btnhome.Click
        torna_avvio()
    End Sub
End Class
