' Stand-in for the outside servers the program calls by name, which can't be had here: the
' vendor's notification SOAP service, the SMTP server of the e-mail profile, the backup FTP server,
' the update file server and the e-invoice exchange REST API.
' Avvia starts them all in this process, on loopback only, keeping their data under one folder;
' Ferma stops them. The program's host names are pointed at 127.0.0.1 through /etc/hosts.
Imports System.IO
Imports System.Net
Imports System.Security.Cryptography.X509Certificates
Imports System.Text
Imports System.Threading

Public Module Server_stand_in

    ''' <summary>Port of the notification service (the address in qualera.exe.config).</summary>
    Public Const porta_notifiche As Integer = 8731
    ''' <summary>Port of the SMTP sink (the port of the e-mail profile in parametri_email).</summary>
    Public Const porta_smtp As Integer = 2525
    Public Const porta_ftp As Integer = 21

    Friend cartella_dati As String
    ''' <summary>Certificate and key of the https port (certificato.sh). Mono's HttpListener would take them from
    ''' 443.cer and 443.pvk, but on some machines (seen on an x86 one) Mono's btls TLS library fails to assign
    ''' that key and every connection is reset; a listener given the certificate loaded from PKCS#12 serves there too.</summary>
    Private ReadOnly certificato As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), ".mono", "httplistener", "443.pfx")
    Private ascoltatore As HttpListener
    Private smtp As server_smtp
    Private ftp As server_ftp

    ''' <summary>
    ''' Starts every server on the folder cartella (created if missing), stopping those already
    ''' started. A server whose host name does not resolve to this machine only is not started,
    ''' and a line says so.
    ''' </summary>
    Public Sub Avvia(ByVal cartella As String)
        Ferma()
        cartella_dati = Path.GetFullPath(cartella)
        Directory.CreateDirectory(cartella_dati)

        ascoltatore = If(File.Exists(certificato), Mono.Security.Interface.MonoTlsProviderFactory.CreateHttpListener(New X509Certificate2(certificato, ""), Nothing, Nothing), New HttpListener)
        aggiungi_prefisso("http", "localhost", porta_notifiche, "/dratezo/")
        aggiungi_prefisso("http", "www.updates.example", 80, "/")
        For Each host In server_sdi.host_serviti
            aggiungi_prefisso("https", host, 443, "/")
        Next
        ascoltatore.Start()
        Dim t As New Thread(AddressOf ricevi_richieste)
        t.IsBackground = True
        t.Start(ascoltatore)

        smtp = New server_smtp(Path.Combine(cartella_dati, "posta"), porta_smtp)
        If solo_locale("ftp.backup-server.example") Then
            ftp = New server_ftp(Path.Combine(cartella_dati, "ftp"), porta_ftp)
        End If
    End Sub

    Public Sub Ferma()
        If Not IsNothing(ascoltatore) Then ascoltatore.Close()
        ascoltatore = Nothing
        If Not IsNothing(smtp) Then smtp.Ferma()
        smtp = Nothing
        If Not IsNothing(ftp) Then ftp.Ferma()
        ftp = Nothing
    End Sub

    ''' <summary>
    ''' True when the host name resolves to loopback addresses only, so that a listener for it
    ''' cannot open this machine to the network.
    ''' </summary>
    Private Function solo_locale(ByVal host As String) As Boolean
        Try
            Dim indirizzi = Dns.GetHostAddresses(host)
            If indirizzi.Length > 0 AndAlso indirizzi.All(Function(i) IPAddress.IsLoopback(i)) Then Return True
        Catch ex As Exception
        End Try
        Console.WriteLine("Server sostitutivo per " & host & " non avviato: il nome non punta a 127.0.0.1 (/etc/hosts).")
        Return False
    End Function

    Private Sub aggiungi_prefisso(ByVal schema As String, ByVal host As String, ByVal porta As Integer, ByVal percorso As String)
        If Not solo_locale(host) Then Exit Sub
        If schema = "https" AndAlso Not File.Exists(certificato) Then
            Console.WriteLine("Server sostitutivo per " & host & " non avviato: manca il certificato " & certificato & ".")
            Exit Sub
        End If
        ascoltatore.Prefixes.Add(schema & "://" & host & ":" & porta & percorso)
    End Sub

    Private Sub ricevi_richieste(ByVal stato As Object)
        Dim l As HttpListener = stato
        Do While l.IsListening
            Dim ctx As HttpListenerContext
            Try
                ctx = l.GetContext()
            Catch ex As Exception
                Exit Do
            End Try
            ThreadPool.QueueUserWorkItem(AddressOf servi, ctx)
        Loop
    End Sub

    Private Sub servi(ByVal stato As Object)
        Dim ctx As HttpListenerContext = stato
        Try
            Dim host As String = ctx.Request.Url.Host.ToLowerInvariant()
            If ctx.Request.Url.Port = porta_notifiche Then
                servizio_notifiche.rispondi(ctx)
            ElseIf host = "www.updates.example" Then
                server_aggiornamenti.rispondi(ctx)
            Else
                server_sdi.rispondi(ctx)
            End If
        Catch ex As Exception
            Try
                scrivi(ctx, 500, "text/plain; charset=utf-8", ex.Message)
            Catch ex2 As Exception
            End Try
        End Try
    End Sub

    Friend Sub scrivi(ByVal ctx As HttpListenerContext, ByVal codice As Integer, ByVal tipo As String, ByVal testo As String)
        scrivi(ctx, codice, tipo, Encoding.UTF8.GetBytes(testo))
    End Sub

    Friend Sub scrivi(ByVal ctx As HttpListenerContext, ByVal codice As Integer, ByVal tipo As String, ByVal dati As Byte())
        ctx.Response.StatusCode = codice
        ' One request a connection: Mono's HttpListener at times leaves the next request on a kept-alive
        ' connection unanswered, and the client waits out its timeout.
        ctx.Response.KeepAlive = False
        ctx.Response.ContentType = tipo
        ctx.Response.ContentLength64 = dati.Length
        ctx.Response.OutputStream.Write(dati, 0, dati.Length)
        ctx.Response.Close()
    End Sub

    Friend Function leggi_corpo(ByVal ctx As HttpListenerContext) As String
        Using r As New StreamReader(ctx.Request.InputStream, Encoding.UTF8)
            Return r.ReadToEnd()
        End Using
    End Function

End Module
