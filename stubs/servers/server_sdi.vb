' Stand-in for the e-invoice exchange REST API (auth., demoauth., ws. and demows.
' fatturazioneelettronica.aruba.it, over HTTPS) called by managerSDI and json_date: only the calls
' the program makes.
'   POST /auth/signin (form grant_type=password with username/password, or grant_type=refresh_token)
'        -> access_token, expires_in, refresh_token, .issued, .expires, userName; users and passwords
'        are the "user;password" lines of <folder>/sdi/utenti.txt.
'   GET  /auth/userInfo -> username, usageStatus.usedSpaceKB (space taken by the stored invoices).
'   POST /services/invoice/upload (JSON dataFile = base64 FatturaPA XML) -> errorCode "0000" and
'        uploadFileName; the file is stored in <folder>/sdi/inviate.
'   GET  /services/invoice/out/getByFilename -> the uploaded invoice and its state.
'   GET  /services/invoice/in/findByUsername -> one page of the received invoices (FatturaPA XML
'        files placed in <folder>/sdi/ricevute) for the receiver's VAT number and date range.
'   GET  /services/invoice/in/getByFilename -> a received invoice with its file and PDF (base64).
' Every call but signin needs a valid "Authorization: Bearer" token. The four hosts share one
' store (the program uploads to the demo host and asks states on the production one). There is
' no exchange system behind it: the state of an invoice is the text of "<file name>.stato" beside
' it when present, else "Inviata" for a sent invoice and "Consegnata" for a received one.
Imports System.IO
Imports System.Net
Imports System.Web
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Friend Module server_sdi

    Friend ReadOnly host_serviti() As String = {"auth.fatturazioneelettronica.aruba.it", "demoauth.fatturazioneelettronica.aruba.it",
                                                "ws.fatturazioneelettronica.aruba.it", "demows.fatturazioneelettronica.aruba.it"}
    Private Const durata_token As Integer = 1800
    Private ReadOnly token_accesso As New Dictionary(Of String, KeyValuePair(Of String, Date))
    Private ReadOnly token_rinnovo As New Dictionary(Of String, String)
    Private ReadOnly blocco As New Object

    Private ReadOnly Property inviate As String
        Get
            Return Directory.CreateDirectory(Path.Combine(cartella_dati, "sdi", "inviate")).FullName
        End Get
    End Property

    Private ReadOnly Property ricevute As String
        Get
            Return Directory.CreateDirectory(Path.Combine(cartella_dati, "sdi", "ricevute")).FullName
        End Get
    End Property

    Friend Sub rispondi(ByVal ctx As HttpListenerContext)
        Dim chiamata As String = ctx.Request.HttpMethod & " " & ctx.Request.Url.AbsolutePath
        If chiamata = "POST /auth/signin" Then
            accesso(ctx)
            Exit Sub
        End If
        Dim utente As String = utente_del_token(ctx.Request.Headers("Authorization"))
        If IsNothing(utente) Then
            json(ctx, 401, New JObject(New JProperty("error", "invalid_token"), New JProperty("error_description", "Token mancante, errato o scaduto")))
            Exit Sub
        End If
        Dim q = ctx.Request.QueryString
        Select Case chiamata
            Case "GET /auth/userInfo"
                Dim byte_usati As Long = New DirectoryInfo(inviate).GetFiles().Concat(New DirectoryInfo(ricevute).GetFiles()).Sum(Function(f) f.Length)
                json(ctx, 200, New JObject(New JProperty("username", utente), New JProperty("usageStatus", New JObject(New JProperty("usedSpaceKB", byte_usati \ 1024)))))
            Case "POST /services/invoice/upload"
                carica(ctx)
            Case "GET /services/invoice/out/getByFilename", "GET /services/invoice/in/getByFilename"
                Dim cartella As String = If(chiamata.Contains("/out/"), inviate, ricevute)
                Dim file As String = Path.Combine(cartella, Path.GetFileName(q("filename") & ""))
                If q("filename") & "" = "" OrElse Not IO.File.Exists(file) Then
                    json(ctx, 404, New JObject(New JProperty("errorCode", "0404"), New JProperty("errorDescription", "Fattura non trovata: " & q("filename"))))
                Else
                    json(ctx, 200, descrivi(file, cartella = inviate, q("includeFile") = "true", q("includePdf") = "true"))
                End If
            Case "GET /services/invoice/in/findByUsername"
                elenco_ricevute(ctx)
            Case Else
                json(ctx, 404, New JObject(New JProperty("errorCode", "0404"), New JProperty("errorDescription", "Servizio non trovato: " & chiamata)))
        End Select
    End Sub

    Private Sub accesso(ByVal ctx As HttpListenerContext)
        Dim campi = HttpUtility.ParseQueryString(leggi_corpo(ctx))
        Dim utente As String = Nothing
        SyncLock blocco
            If campi("grant_type") = "password" Then
                Dim file_utenti As String = Path.Combine(cartella_dati, "sdi", "utenti.txt")
                If File.Exists(file_utenti) AndAlso File.ReadAllLines(file_utenti).Contains(campi("username") & ";" & campi("password")) Then utente = campi("username")
            ElseIf campi("grant_type") = "refresh_token" AndAlso token_rinnovo.TryGetValue(campi("refresh_token") & "", utente) Then
                token_rinnovo.Remove(campi("refresh_token"))
            End If
        End SyncLock
        If IsNothing(utente) Then
            json(ctx, 400, New JObject(New JProperty("error", "invalid_grant"), New JProperty("error_description", "Utente, password o token di rinnovo non validi")))
            Exit Sub
        End If
        Dim emesso As Date = Date.UtcNow
        Dim accesso_nuovo As String = Guid.NewGuid().ToString("N")
        Dim rinnovo_nuovo As String = Guid.NewGuid().ToString("N")
        SyncLock blocco
            token_accesso(accesso_nuovo) = New KeyValuePair(Of String, Date)(utente, emesso.AddSeconds(durata_token))
            token_rinnovo(rinnovo_nuovo) = utente
        End SyncLock
        json(ctx, 200, New JObject(New JProperty("access_token", accesso_nuovo), New JProperty("token_type", "bearer"),
                                   New JProperty("expires_in", durata_token), New JProperty("refresh_token", rinnovo_nuovo),
                                   New JProperty("userName", utente), New JProperty(".issued", emesso.ToString("r")),
                                   New JProperty(".expires", emesso.AddSeconds(durata_token).ToString("r"))))
    End Sub

    Private Function utente_del_token(ByVal intestazione As String) As String
        If IsNothing(intestazione) OrElse Not intestazione.StartsWith("Bearer ") Then Return Nothing
        Dim voce As KeyValuePair(Of String, Date)
        SyncLock blocco
            If token_accesso.TryGetValue(intestazione.Substring(7).Trim(), voce) AndAlso voce.Value > Date.UtcNow Then Return voce.Key
        End SyncLock
        Return Nothing
    End Function

    Private Sub carica(ByVal ctx As HttpListenerContext)
        Dim dati() As Byte = Nothing
        Dim fattura As XDocument = Nothing
        Try
            dati = Convert.FromBase64String(JObject.Parse(leggi_corpo(ctx)).Value(Of String)("dataFile"))
            fattura = XDocument.Load(New MemoryStream(dati))
        Catch ex As Exception
        End Try
        If IsNothing(fattura) OrElse fattura.Root.Name.LocalName <> "FatturaElettronica" Then
            json(ctx, 200, New JObject(New JProperty("errorCode", "0001"), New JProperty("errorDescription", "Il file non è una fattura elettronica XML"), New JProperty("uploadFileName", Nothing)))
            Exit Sub
        End If
        ' Named like the exchange names files: IT + the transmitter's tax code + "_" + a progressive.
        Dim trasmittente As XElement = primo(fattura, "IdTrasmittente")
        Dim nome As String
        SyncLock blocco
            Dim progressivo As Integer = Directory.GetFiles(inviate, "*.xml").Length + 1
            nome = testo(trasmittente, "IdPaese") & testo(trasmittente, "IdCodice") & "_" & progressivo.ToString("00000") & ".xml"
            File.WriteAllBytes(Path.Combine(inviate, nome), dati)
        End SyncLock
        json(ctx, 200, New JObject(New JProperty("errorCode", "0000"), New JProperty("errorDescription", ""), New JProperty("uploadFileName", nome)))
    End Sub

    Private Sub elenco_ricevute(ByVal ctx As HttpListenerContext)
        Dim q = ctx.Request.QueryString
        Dim dal As Date = Date.MinValue, al As Date = Date.MaxValue
        If q("startDate") & "" <> "" Then dal = Date.ParseExact(q("startDate"), "yyyy-MM-dd", System.Globalization.CultureInfo.InvariantCulture)
        If q("endDate") & "" <> "" Then al = Date.ParseExact(q("endDate"), "yyyy-MM-dd", System.Globalization.CultureInfo.InvariantCulture)
        Dim pagina As Integer = Math.Max(1, CInt(Val(q("page") & "")))
        Dim dimensione As Integer = If(Val(q("size") & "") > 0, CInt(Val(q("size"))), 10)
        Dim trovate = Directory.GetFiles(ricevute, "*.xml").OrderBy(Function(f) f).
            Where(Function(f) File.GetLastWriteTime(f).Date >= dal AndAlso File.GetLastWriteTime(f).Date <= al).
            Select(Function(f) descrivi(f, False, False, False)).
            Where(Function(o) q("vatcodeReceiver") & "" = "" OrElse String.Equals(o("receiver").Value(Of String)("vatCode"), q("vatcodeReceiver"), StringComparison.OrdinalIgnoreCase)).ToList()
        Dim pagine As Integer = CInt(Math.Ceiling(trovate.Count / dimensione))
        Dim contenuto = trovate.Skip((pagina - 1) * dimensione).Take(dimensione).ToList()
        json(ctx, 200, New JObject(New JProperty("content", New JArray(contenuto)), New JProperty("totalElements", trovate.Count),
                                   New JProperty("totalPages", pagine), New JProperty("number", pagina), New JProperty("size", dimensione),
                                   New JProperty("numberOfElements", contenuto.Count), New JProperty("first", pagina = 1),
                                   New JProperty("last", pagina >= pagine)))
    End Sub

    ''' <summary>The service's record of one stored FatturaPA file, read from the file itself.</summary>
    Private Function descrivi(ByVal file As String, ByVal inviata As Boolean, ByVal con_file As Boolean, ByVal con_pdf As Boolean) As JObject
        Dim x As XDocument = XDocument.Load(file)
        Dim id As String = Path.GetFileNameWithoutExtension(file)
        Dim stato As String = If(inviata, "Inviata", "Consegnata")
        If IO.File.Exists(file & ".stato") Then stato = IO.File.ReadAllText(file & ".stato").Trim()
        Dim fatture As New JArray
        For Each documento In x.Descendants().Where(Function(e) e.Name.LocalName = "DatiGeneraliDocumento")
            fatture.Add(New JObject(New JProperty("number", testo(documento, "Numero")), New JProperty("invoiceDate", testo(documento, "Data")),
                                    New JProperty("status", stato), New JProperty("statusDescription", stato)))
        Next
        Dim pdf As String = Path.Combine(Path.GetDirectoryName(file), id & ".pdf")
        Dim id_sdi As Long = 0
        For Each c In Path.GetFileName(file)
            ' idSdi here is a hash of the file name, built as id*31 plus the character code for
            ' each character, modulo 1000000007. So the same name always gives the same number,
            ' and no exchange system issues it.
            id_sdi = (id_sdi * 31 + AscW(c)) Mod 1000000007L
        Next
        Return New JObject(New JProperty("id", id), New JProperty("idSdi", id_sdi.ToString()), New JProperty("filename", Path.GetFileName(file)),
                           New JProperty("creationDate", IO.File.GetLastWriteTime(file).ToString("yyyy-MM-ddTHH:mm:ss")),
                           New JProperty("sender", soggetto(primo(x, "CedentePrestatore"))), New JProperty("receiver", soggetto(primo(x, "CessionarioCommittente"))),
                           New JProperty("invoices", fatture),
                           New JProperty("file", If(con_file, Convert.ToBase64String(IO.File.ReadAllBytes(file)), Nothing)),
                           New JProperty("pdfFile", If(con_pdf AndAlso IO.File.Exists(pdf), Convert.ToBase64String(IO.File.ReadAllBytes(pdf)), Nothing)))
    End Function

    Private Function soggetto(ByVal dati As XElement) As JObject
        Dim descrizione As String = testo(dati, "Denominazione")
        If descrizione = "" Then descrizione = (testo(dati, "Nome") & " " & testo(dati, "Cognome")).Trim()
        Dim iva As XElement = primo(dati, "IdFiscaleIVA")
        Return New JObject(New JProperty("description", descrizione), New JProperty("countryCode", testo(iva, "IdPaese")),
                           New JProperty("vatCode", testo(iva, "IdCodice")), New JProperty("fiscalCode", testo(dati, "CodiceFiscale")))
    End Function

    Private Function primo(ByVal padre As XContainer, ByVal nome As String) As XElement
        If IsNothing(padre) Then Return Nothing
        Return padre.Descendants().FirstOrDefault(Function(e) e.Name.LocalName = nome)
    End Function

    Private Function testo(ByVal padre As XContainer, ByVal nome As String) As String
        Dim e As XElement = primo(padre, nome)
        Return If(IsNothing(e), "", e.Value)
    End Function

    Private Sub json(ByVal ctx As HttpListenerContext, ByVal codice As Integer, ByVal o As JObject)
        scrivi(ctx, codice, "application/json;charset=UTF-8", o.ToString(Formatting.None))
    End Sub

End Module
