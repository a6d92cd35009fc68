' Appends a company entry to an XML file. The entry holds the typed name and a path prefilled from
' the path_db setting, with nasc set to False. The toolbar button returns to view_avvio.
Imports System.Data.OleDb
Public Class view_imposta_azienda

    Private Sub view_imposta_azienda_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
    End Sub

    Private Sub view_imposta_azienda_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.txtpath.Text = My.Settings.path_db
    End Sub

    Private Sub btnsalva_Click(sender As Object, e As EventArgs) Handles btnsalva.Click
        ' Only the name is required; an empty path is still saved.
        If txtdenominazione.Text = "" Then
            MsgBox("Campo obbligatorio", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If

        Dim ds As New DataSet
        ' The file must already contain an "aziende" table; otherwise Tables("aziende") is Nothing
        ' and NewRow fails.
        ds.ReadXml("C:\dratezo_basedati\azienda.xml")
        Dim dr As DataRow
        dr = ds.Tables("aziende").NewRow()
        dr("tipo") = Me.txtdenominazione.Text
        dr("percorso") = Me.txtpath.Text
        dr("nasc") = False
        ds.Tables("aziende").Rows.Add(dr)
        ' The whole DataSet is written back over the file, keeping earlier rows plus the new one.
        ds.WriteXml("C:\dratezo_basedati\azienda.xml")
        Me.txtdenominazione.Text = ""
    End Sub


    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Dim v As New view_avvio
        ' The start form is created before this one is disposed.
        Me.Dispose()
        v.Show()
    End Sub
End Class
