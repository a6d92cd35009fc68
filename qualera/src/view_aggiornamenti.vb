Imports Ionic.Zip

''' <summary>
''' Offerta di aggiornamento: la schermata di avvio la apre con la versione letta da
''' versionecorrente.txt del server aggiornamenti. Scarica aggiornamento.zip dallo stesso server,
''' lo estrae in C:\dratezo_basedati\aggiornamento, registra la versione in versionesfw.txt e
''' avvia installazioni\setup.exe.
''' </summary>
Public Class view_aggiornamenti

    ''' <summary>
    ''' Version string passed in by the caller; it is shown on Load and written to the version file
    ''' only after download and extraction have both succeeded.
    ''' </summary>
    Private versione_aggiornamento As String

    Sub New(ByVal versione As String)
        ' This call is required by the designer.
        InitializeComponent()
        versione_aggiornamento = versione
    End Sub

    Private Sub view_aggiornamenti_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblversione.Text = "E' disponibile la versione " & versione_aggiornamento
    End Sub

    ''' <summary>
    ''' Returns True only when the archive has been fully saved. Any earlier copy is removed first,
    ''' so a stale archive is never extracted after a failed download. On any exception the error is
    ''' shown and False is returned.
    ''' </summary>
    Private Function scarica_aggiornamento() As Boolean
        scarica_aggiornamento = False
        Try
            If System.IO.File.Exists("C:\dratezo_basedati\aggiornamento.zip") = True Then System.IO.File.Delete("C:\dratezo_basedati\aggiornamento.zip")
            Dim Url As String = "http://www.updates.example/app/aggiornamento.zip"
            Dim MyWebClient As New System.Net.WebClient
            MyWebClient.DownloadFile(Url, "C:\dratezo_basedati\aggiornamento.zip")
            MyWebClient.Dispose()
            scarica_aggiornamento = True
        Catch ex As Exception
            scarica_aggiornamento = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Function

    ''' <summary>
    ''' Deletes the previous extraction folder with its subfolders before unpacking, so files from
    ''' an older package cannot mix with the new ones. Each entry is extracted under its own
    ''' relative path in that folder.
    ''' </summary>
    Private Function estrai_aggiornamento() As Boolean
        estrai_aggiornamento = False
        Try
            If System.IO.Directory.Exists("C:\dratezo_basedati\aggiornamento") = True Then
                System.IO.Directory.Delete("C:\dratezo_basedati\aggiornamento", True)
            End If
            Using zip1 As ZipFile = ZipFile.Read("C:\dratezo_basedati\aggiornamento.zip")
                Dim voce As ZipEntry
                For Each voce In zip1
                    voce.Extract("C:\dratezo_basedati\aggiornamento")
                Next
            End Using
            estrai_aggiornamento = True
        Catch ex As Exception
            estrai_aggiornamento = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Function

    ''' <summary>
    ''' Runs the steps in order: download, extract, record the version, launch setup, then end the
    ''' process. Execution reaches the lines after the outer If only when a step failed, so the
    ''' button is re-enabled there to allow a retry.
    ''' </summary>
    Private Sub btnscarica_Click(sender As Object, e As EventArgs) Handles btnscarica.Click
        Me.Cursor = Cursors.WaitCursor
        btnscarica.Enabled = False
        lblstato.Text = "Download in corso..."
        ' Refresh repaints the label at once, because the download below blocks the UI thread.
        lblstato.Refresh()
        If scarica_aggiornamento() = True Then
            lblstato.Text = "Estrazione in corso..."
            lblstato.Refresh()
            If estrai_aggiornamento() = True Then
                Try
                    My.Computer.FileSystem.WriteAllText("C:\dratezo_basedati\versionesfw.txt", versione_aggiornamento, False)
                    Me.Cursor = Cursors.Default
                    Process.Start("C:\dratezo_basedati\aggiornamento\installazioni\setup.exe")
                    ' Il programma si chiude per lasciare lavorare l'installazione.
                    End
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
                End Try
            End If
        End If
        Me.Cursor = Cursors.Default
        lblstato.Text = "Aggiornamento non riuscito"
        btnscarica.Enabled = True
    End Sub

    ''' <summary>
    ''' Cancel opens a new instance of the start screen and disposes this form.
    ''' </summary>
    Private Sub btnannulla_Click(sender As Object, e As EventArgs) Handles btnannulla.Click
        Dim form As New view_avvio
        form.Show()
        Me.Dispose()
    End Sub
End Class
