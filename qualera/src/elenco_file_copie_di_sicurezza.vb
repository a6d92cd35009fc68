' Lists the .mdb backup files in C:\dratezo_basedati\copiesicurezza as bare names in dtgrid, each
' with a tick box in column 0 and the name in column 1. Double-clicking a name makes that backup
' the database in My.Settings.path_db, then returns to view_avvio. The menu items tick or untick
' rows, and deletion removes the ticked files and reloads the list. Both loading and deletion fill
' the grid through ListaFiles.
Imports System.IO
Public Class elenco_file_copie_di_sicurezza

    Private Sub elenco_file_copie_di_sicurezza_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim result() As String
            ' Any exception while listing or adding rows is swallowed, so a missing folder leaves
            ' the grid empty and the form still opens.
            result = ListaFiles("C:\dratezo_basedati\copiesicurezza", "*.mdb")
            For z = 0 To result.Count - 1
                ' Each row starts unticked; the name in column 1 is turned back into a path
                ' elsewhere by adding the folder and ".mdb".
                dtgrid.Rows.Add(False, result(z).ToString)
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Returns the bare names of matching files, with no folder and no extension, so
    ''' "C:\dratezo_basedati\copiesicurezza\copia1.mdb" becomes "copia1".
    ''' </summary>
    Private Function ListaFiles(ByVal Cartella As String, ByVal Estensione As String) As String()
        Dim result() As String
        ' The files are looked up as "folder\pattern" in the folder's parent, so under Mono, where a backslash
        ' path is one file name in the working folder, the backups crea_copia_di_avvio wrote are found too.
        result = Directory.GetFiles(Path.GetDirectoryName(Path.GetFullPath(Cartella)), Path.GetFileName(Cartella) & "\" & Estensione)
        For z = 0 To result.Length - 1
            ' Keeps only the text after the last backslash; with no backslash, LastIndexOf gives
            ' -1 and the whole string is kept.
            result(z) = result(z).Substring(result(z).LastIndexOf("\") + 1)
        Next
        For z = 0 To result.Length - 1
            Dim posizione As String
            ' Cuts at the last dot, so "copia.1.mdb" gives "copia.1"; the test posizione > 0
            ' leaves a name whose only dot is its first character, such as ".mdb", whole.
            posizione = result(z).LastIndexOf(".")
            If posizione > 0 Then
                result(z) = result(z).Remove(posizione)
            End If
        Next
        Return result
    End Function

    Private Sub btnsalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsalva.Click
        Dim form As New view_avvio
        form.Show()
        ' A new start form is opened before this one is disposed, so the application still has a
        ' visible window.
        Me.Dispose()
    End Sub

    Private Sub dtgrid_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub

    Private Sub dtgrid_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
        Me.Validate()
        ' Only cells in the name column of data rows react; RowIndex is -1 for the column header.
        If e.ColumnIndex = 1 AndAlso e.RowIndex >= 0 Then
            ' The path is rebuilt from folder, bare name and ".mdb", the same way deletion does,
            ' and saved before salva_parametri_xml is called.
            My.Settings.path_db = "C:\dratezo_basedati\copiesicurezza\" & dtgrid(1, e.RowIndex).Value & ".mdb"
            My.Settings.Save()
            salva_parametri_xml()
            Me.Close()
            Me.Dispose()
            Dim form As New view_avvio
            form.Show()
        End If
    End Sub


    Private Sub SelezionaTuttoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelezionaTuttoToolStripMenuItem.Click
        Me.Validate()
        For z = 0 To dtgrid.Rows.Count - 1
            dtgrid(0, z).Value = True
        Next
    End Sub

    Private Sub DeselezionaTuttoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeselezionaTuttoToolStripMenuItem.Click
        Me.Validate()
        For z = 0 To dtgrid.Rows.Count - 1
            dtgrid(0, z).Value = False
        Next
    End Sub

    Private Sub SelezionaRigheSelezionateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelezionaRigheSelezionateToolStripMenuItem.Click
        Me.Validate()
        Dim numero As Integer = 0
        ' Each entry of SelectedRows is mapped back to its grid row through Index, and that row's
        ' tick box in column 0 is set.
        numero = dtgrid.Rows.GetRowCount(DataGridViewElementStates.Selected)
        If numero > 0 Then
            For z = 0 To numero - 1
                dtgrid(0, dtgrid.SelectedRows(z).Index).Value = True
            Next
        End If
    End Sub

    Private Sub DeselezionaRigheSelezionateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeselezionaRigheSelezionateToolStripMenuItem.Click
        Me.Validate()
        Dim numero As Integer = 0
        numero = dtgrid.Rows.GetRowCount(DataGridViewElementStates.Selected)
        If numero > 0 Then
            For z = 0 To numero - 1
                dtgrid(0, dtgrid.SelectedRows(z).Index).Value = False
            Next
        End If
    End Sub

    Private Sub EliminaFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EliminaFileToolStripMenuItem.Click
        Me.Validate()
        For z = 0 To dtgrid.Rows.Count - 1
            ' Each ticked row whose file still exists is deleted; ticked rows whose file is
            ' already gone are skipped without error.
            If dtgrid(0, z).Value = True Then
                If System.IO.File.Exists("C:\dratezo_basedati\copiesicurezza\" & dtgrid(1, z).Value & ".mdb") = True Then
                    System.IO.File.Delete("C:\dratezo_basedati\copiesicurezza\" & dtgrid(1, z).Value & ".mdb")
                End If
            End If
        Next
        Dim result() As String
        result = ListaFiles("C:\dratezo_basedati\copiesicurezza", "*.mdb")
        ' The grid is cleared before the names are added again, so the rows match exactly what is
        ' left in the folder, with no duplicates.
        dtgrid.Rows.Clear()
        For z = 0 To result.Count - 1
            dtgrid.Rows.Add(False, result(z).ToString)
        Next
    End Sub
End Class
