' Stand-in for the SMTP server of the e-mail profile (table parametri_email, used through
' System.Net.Mail.SmtpClient in ixtelio's manager_tabella_email): a sink on 127.0.0.1 that takes
' EHLO/HELO, AUTH LOGIN/PLAIN (any credentials), MAIL FROM, RCPT TO, DATA, RSET, NOOP and QUIT,
' and stores each message as a .eml file in <folder>/posta. It offers no STARTTLS, so the
' profile's SSL box stays off.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Friend Class server_smtp

    Private ReadOnly cartella As String
    Private ReadOnly ascolto As TcpListener
    Private Shared contatore As Integer

    Friend Sub New(ByVal cartella_posta As String, ByVal porta As Integer)
        cartella = cartella_posta
        Directory.CreateDirectory(cartella)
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

    Private Sub sessione(ByVal stato As Object)
        Try
            ' Latin-1 keeps every byte of the message as it came.
            Dim latin1 As Encoding = Encoding.GetEncoding("ISO-8859-1")
            Using client As TcpClient = stato, flusso As NetworkStream = client.GetStream(),
                  r As New StreamReader(flusso, latin1), w As New StreamWriter(flusso, latin1)
                w.NewLine = vbCrLf
                w.AutoFlush = True
                w.WriteLine("220 localhost SMTP sostitutivo")
                Dim destinatari As New List(Of String)
                Do
                    Dim riga As String = r.ReadLine()
                    If IsNothing(riga) Then Exit Do
                    Dim comando As String = riga.Split(" "c)(0).ToUpperInvariant()
                    Dim argomento As String = If(riga.Length > comando.Length, riga.Substring(comando.Length + 1), "")
                    Select Case comando
                        Case "EHLO"
                            w.WriteLine("250-localhost")
                            w.WriteLine("250-AUTH LOGIN PLAIN")
                            w.WriteLine("250 8BITMIME")
                        Case "HELO", "NOOP"
                            w.WriteLine("250 OK")
                        Case "AUTH"
                            Dim parti() As String = argomento.Split(" "c)
                            If parti(0).ToUpperInvariant() = "LOGIN" Then
                                If parti.Length = 1 Then
                                    w.WriteLine("334 VXNlcm5hbWU6")
                                    r.ReadLine()
                                End If
                                w.WriteLine("334 UGFzc3dvcmQ6")
                                r.ReadLine()
                            ElseIf parti.Length = 1 Then
                                w.WriteLine("334 ")
                                r.ReadLine()
                            End If
                            w.WriteLine("235 2.7.0 Autenticato")
                        ' Unlike a real SMTP server, which answers 503 to commands out of order,
                        ' this stub accepts MAIL and RCPT in any order and without a prior EHLO,
                        ' and it drops the sender address.
                        Case "MAIL"
                            destinatari.Clear()
                            w.WriteLine("250 OK")
                        Case "RCPT"
                            destinatari.Add(argomento)
                            w.WriteLine("250 OK")
                        Case "DATA"
                            If destinatari.Count = 0 Then
                                w.WriteLine("503 5.5.1 Nessun destinatario")
                            Else
                                w.WriteLine("354 Fine con <CRLF>.<CRLF>")
                                Dim messaggio As New StringBuilder
                                Do
                                    Dim l As String = r.ReadLine()
                                    If IsNothing(l) OrElse l = "." Then Exit Do
                                    If l.StartsWith(".") Then l = l.Substring(1)
                                    messaggio.Append(l).Append(vbCrLf)
                                Loop
                                ' Only the message text goes into the .eml file. The RCPT
                                ' recipients are never written out; the list only decides whether
                                ' DATA is refused for having no recipient.
                                Dim nome As String = Date.Now.ToString("yyyyMMdd_HHmmss_fff") & "_" & Interlocked.Increment(contatore) & ".eml"
                                File.WriteAllText(Path.Combine(cartella, nome), messaggio.ToString(), latin1)
                                destinatari.Clear()
                                w.WriteLine("250 OK " & nome)
                            End If
                        Case "RSET"
                            destinatari.Clear()
                            w.WriteLine("250 OK")
                        Case "QUIT"
                            w.WriteLine("221 Arrivederci")
                            Exit Do
                        Case Else
                            w.WriteLine("502 5.5.2 Comando non servito")
                    End Select
                Loop
            End Using
        Catch ex As Exception
            ' The client dropped the connection: the session ends.
        End Try
    End Sub

End Class
