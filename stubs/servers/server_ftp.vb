' Stand-in for the backup FTP server (ftp.backup-server.example, to which the menu's backup
' uploads the zipped database with WebClient.UploadFileAsync): a minimal FTP server on 127.0.0.1
' serving the commands Mono's FtpWebRequest sends for an upload (USER, PASS, PWD, CWD, TYPE, PASV,
' EPSV, STOR, SIZE, QUIT, plus OPTS/FEAT/SYST/NOOP). Any user and password are accepted. A file
' sent to /a/b/c.zip is stored as <folder>/ftp/a/b/c.zip.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

''' <summary>
''' Each control connection gets its own thread, and the server answers one command line at a time.
''' Each session keeps its working folder and at most one passive data listener, which serves one
''' STOR and is then closed. Active mode is not served here. PORT gets 502, and so do RETR and LIST.
''' RFC 959 lists PORT and RETR among the commands every server must accept.
''' </summary>
Friend Class server_ftp

    Private ReadOnly radice As String
    Private ReadOnly ascolto As TcpListener

    Friend Sub New(ByVal cartella As String, ByVal porta As Integer)
        radice = cartella
        Directory.CreateDirectory(radice)
        ascolto = New TcpListener(IPAddress.Loopback, porta)
        ascolto.Start()
        Dim t As New Thread(AddressOf accetta)
        t.IsBackground = True
        t.Start()
    End Sub

    Friend Sub Ferma()
        ascolto.Stop()
    End Sub

    Private Sub accetta()
        Do
            Dim client As TcpClient
            Try
                client = ascolto.AcceptTcpClient()
            Catch ex As Exception
                Exit Do
            End Try
            Dim t As New Thread(AddressOf sessione)
            t.IsBackground = True
            t.Start(client)
        Loop
    End Sub

    ''' <summary>The local path of an FTP path (absolute, or relative to cwd); Nothing outside the root.</summary>
    Private Function percorso_locale(ByVal cwd As String, ByVal percorso_ftp As String) As String
        Dim completo As String = If(percorso_ftp.StartsWith("/"), percorso_ftp, cwd.TrimEnd("/"c) & "/" & percorso_ftp)
        Dim locale As String = Path.GetFullPath(Path.Combine(radice, completo.TrimStart("/"c)))
        If Not (locale & "/").StartsWith(radice.TrimEnd("/"c) & "/") Then Return Nothing
        Return locale
    End Function

    Private Sub sessione(ByVal stato As Object)
        Try
            Using client As TcpClient = stato, flusso As NetworkStream = client.GetStream(),
                  r As New StreamReader(flusso, Encoding.UTF8), w As New StreamWriter(flusso, New UTF8Encoding(False))
                w.NewLine = vbCrLf
                w.AutoFlush = True
                w.WriteLine("220 FTP sostitutivo")
                Dim cwd As String = "/"
                Dim dati As TcpListener = Nothing
                Do
                    Dim riga As String = r.ReadLine()
                    If IsNothing(riga) Then Exit Do
                    Dim comando As String = riga.Split(" "c)(0).ToUpperInvariant()
                    Dim argomento As String = If(riga.Length > comando.Length, riga.Substring(comando.Length + 1), "")
                    Select Case comando
                        Case "USER"
                            w.WriteLine("331 Password richiesta")
                        Case "PASS"
                            w.WriteLine("230 Accesso eseguito")
                        Case "SYST"
                            w.WriteLine("215 UNIX Type: L8")
                        Case "FEAT"
                            w.WriteLine("211-Estensioni:")
                            w.WriteLine(" EPSV")
                            w.WriteLine(" SIZE")
                            w.WriteLine(" UTF8")
                            w.WriteLine("211 Fine")
                        Case "OPTS", "TYPE", "NOOP", "MODE", "STRU"
                            w.WriteLine("200 OK")
                        Case "PWD", "XPWD"
                            w.WriteLine("257 """ & cwd & """")
                        Case "CWD"
                            Dim locale As String = percorso_locale(cwd, argomento)
                            If Not IsNothing(locale) AndAlso Directory.Exists(locale) Then
                                cwd = "/" & locale.Substring(radice.TrimEnd("/"c).Length).Trim("/"c)
                                w.WriteLine("250 Cartella cambiata")
                            Else
                                w.WriteLine("550 Cartella inesistente")
                            End If
                        Case "PASV", "EPSV"
                            If Not IsNothing(dati) Then dati.Stop()
                            dati = New TcpListener(IPAddress.Loopback, 0)
                            dati.Start()
                            Dim porta As Integer = CType(dati.LocalEndpoint, IPEndPoint).Port
                            If comando = "PASV" Then
                                w.WriteLine("227 Modo passivo (127,0,0,1," & (porta \ 256) & "," & (porta Mod 256) & ")")
                            Else
                                w.WriteLine("229 Modo passivo esteso (|||" & porta & "|)")
                            End If
                        Case "SIZE"
                            Dim locale As String = percorso_locale(cwd, argomento)
                            If Not IsNothing(locale) AndAlso File.Exists(locale) Then
                                w.WriteLine("213 " & New FileInfo(locale).Length)
                            Else
                                w.WriteLine("550 File inesistente")
                            End If
                        Case "STOR"
                            Dim locale As String = percorso_locale(cwd, argomento)
                            If IsNothing(dati) Then
                                w.WriteLine("425 Usare prima PASV o EPSV")
                            ElseIf IsNothing(locale) Then
                                w.WriteLine("553 Nome non permesso")
                            Else
                                w.WriteLine("150 Apertura connessione dati")
                                Directory.CreateDirectory(Path.GetDirectoryName(locale))
                                Using connessione As TcpClient = dati.AcceptTcpClient(), f As FileStream = File.Create(locale)
                                    connessione.GetStream().CopyTo(f)
                                End Using
                                dati.Stop()
                                dati = Nothing
                                w.WriteLine("226 Trasferimento completato")
                            End If
                        Case "QUIT"
                            w.WriteLine("221 Arrivederci")
                            Exit Do
                        Case Else
                            w.WriteLine("502 Comando non servito")
                    End Select
                Loop
                If Not IsNothing(dati) Then dati.Stop()
            End Using
        Catch ex As Exception
            ' The client dropped the connection: the session ends.
        End Try
    End Sub

End Class
