' Wraps the REST calls of an electronic invoicing web service. The calls get and refresh a bearer
' token, page through received invoices for a recipient VAT number and date range, download one
' invoice's XML and PDF to disk, and upload an XML invoice. The sign-in methods come first. Every
' other call takes the NumeroToken they return and sends it as an Authorization Bearer header. The
' class has no fields, so each request stands alone and the caller must carry the token between
' calls. Most failures show a message box and come back as an empty token, Nothing or False rather
' than as an exception.
Imports System.Security.Cryptography
Imports System.Text
Imports System.Net
Imports Newtonsoft.Json
Imports System.IO
Imports Newtonsoft.Json.Linq
Public Class managerSDI

    ''' <summary>
    ''' Signs in with the password grant and copies the reply fields access_token, expires_in,
    ''' refresh_token, .issued, .expires and userName onto an autetinfication. On any exception
    ''' NumeroToken is set to the empty string, so callers should test it for emptiness. A reply
    ''' status other than OK that raises no exception leaves every field at its default.
    ''' </summary>
    Public Function Autentificazione(ByVal user As String, ByVal password As String) As autetinfication
        Dim responseExtended As New autetinfication
        Dim jsonRead = Nothing
        Dim response As Net.HttpWebResponse = Nothing
        Dim byteData() As Byte

        Try
            Dim url As String = "https://auth.fatturazioneelettronica.aruba.it/auth/signin"
            ' Both values are percent-escaped so an & or = inside a password cannot split the form
            ' body. If(..., "") turns Nothing into an empty field, because EscapeDataString
            ' rejects Nothing.
            Dim datiPost As String = "grant_type=password&username=" & Uri.EscapeDataString(If(user, "")) & "&password=" & Uri.EscapeDataString(If(password, ""))

            Dim request As Net.HttpWebRequest = Net.WebRequest.Create(url)

            byteData = Encoding.UTF8.GetBytes(datiPost)

            request.Method = "POST"
            request.ContentType = "application/x-www-form-urlencoded;charset=UTF-8"
            ' After escaping, the body is plain ASCII, so the UTF-8 byte count equals the
            ' character count. ContentLength must match the bytes written below.
            request.ContentLength = byteData.Length

            Dim postReqStream As IO.Stream = request.GetRequestStream()
            postReqStream.Write(byteData, 0, byteData.Length)
            postReqStream.Close()

            ' Error statuses such as a rejected login make GetResponse throw a WebException, which
            ' goes to mostra_errore_accesso.
            response = request.GetResponse()

            If response.StatusCode = HttpStatusCode.OK Then
                Dim reader As New IO.StreamReader(response.GetResponseStream())
                Dim json As String = reader.ReadToEnd()

                ' Each Item lookup on this dictionary throws if the field is absent. That lands in
                ' the generic Catch and clears the token.
                jsonRead = JsonConvert.DeserializeObject(Of Dictionary(Of String, Object))(json)
                responseExtended.NumeroToken = jsonRead.Item("access_token")
                responseExtended.secondiDurata = jsonRead.Item("expires_in")
                responseExtended.tokenRefresh = jsonRead.Item("refresh_token")
                responseExtended.dataOraInizio = jsonRead.Item(".issued")
                responseExtended.dataOraFine = jsonRead.Item(".expires")
                responseExtended.user = jsonRead.Item("userName")
            End If
        Catch wEx As Net.WebException
            mostra_errore_accesso(wEx)
            responseExtended.NumeroToken = ""

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "DrateZo")
            responseExtended.NumeroToken = ""
        Finally
            ' response is still Nothing when GetResponse threw, so only a reply that actually
            ' arrived is closed here, on both the success and the failure path.
            If response IsNot Nothing Then response.Close()
        End Try

        Return responseExtended
    End Function

    ''' <summary>
    ''' Shows the error_description of the sign-in endpoint's error reply. Response is Nothing when no
    ''' HTTP reply arrived (name lookup, timeout, TLS failure), and a reply may not be JSON: then only
    ''' a generic message can be shown.
    ''' </summary>
    Private Sub mostra_errore_accesso(ByVal wEx As Net.WebException)
        Try
            Dim errorText = New StreamReader(wEx.Response.GetResponseStream()).ReadToEnd()
            Dim jsonRead = JsonConvert.DeserializeObject(Of Dictionary(Of String, Object))(errorText)
            ' A missing error_description key throws and falls to the generic message. A present
            ' but empty description shows no box at all.
            If jsonRead("error_description") <> "" Then
                MsgBox(jsonRead("error_description"), vbCritical, "DrateZo")
            End If
        Catch
            MsgBox("Errore server portale", vbCritical, "DrateZo")
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same flow as Autentificazione but uses the refresh_token grant, so a caller can
    ''' renew a token without the password. The reply is mapped onto the same fields, including
    ''' whatever refresh_token it carries.
    ''' </summary>
    Public Function RefreshAutentificazione(ByVal token As String) As autetinfication
        Dim responseExtended As New autetinfication
        Dim jsonRead = Nothing
        Dim response As Net.HttpWebResponse = Nothing

        Try
            Dim url As String = "https://auth.fatturazioneelettronica.aruba.it/auth/signin"
            ' The grant type alone selects the server's behaviour; the address is the same sign-in
            ' address used for the password grant.
            Dim datiPost As String = "grant_type=refresh_token&refresh_token=" & Uri.EscapeDataString(If(token, ""))

            Dim request As Net.HttpWebRequest = Net.WebRequest.Create(url)

            Dim byteData() As Byte = Encoding.UTF8.GetBytes(datiPost)

            request.Method = "POST"
            request.ContentType = "application/x-www-form-urlencoded;charset=UTF-8"
            request.ContentLength = byteData.Length

            Dim postReqStream As IO.Stream = request.GetRequestStream()
            postReqStream.Write(byteData, 0, byteData.Length)
            postReqStream.Close()

            response = request.GetResponse()

            If response.StatusCode = HttpStatusCode.OK Then
                Dim reader As New IO.StreamReader(response.GetResponseStream())
                Dim json As String = reader.ReadToEnd()

                'TROVO I DATI DEL TOKEN E RESTITUISCO IN RISPOSTA
                jsonRead = JsonConvert.DeserializeObject(Of Dictionary(Of String, Object))(json)
                responseExtended.NumeroToken = jsonRead.Item("access_token")
                responseExtended.secondiDurata = jsonRead.Item("expires_in")
                responseExtended.tokenRefresh = jsonRead.Item("refresh_token")
                responseExtended.dataOraInizio = jsonRead.Item(".issued")
                responseExtended.dataOraFine = jsonRead.Item(".expires")
                responseExtended.user = jsonRead.Item("userName")
            End If

        Catch wEx As Net.WebException
            mostra_errore_accesso(wEx)
            responseExtended.NumeroToken = ""

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "DrateZo")
            responseExtended.NumeroToken = ""
        Finally
            If response IsNot Nothing Then response.Close()
        End Try

        Return responseExtended
    End Function

    ''' <summary>
    ''' Fetches one page of received invoices for a recipient VAT number within a date range. The
    ''' server's totalPages goes into totalPag so the caller can loop pagina over every page. On any
    ''' error it returns Nothing after a message box. totalPag changes only if parsing got as far as
    ''' the totalPages read.
    ''' </summary>
    Public Function lista_fatture_passive(ByVal token As String, ByVal piva As String, ByVal user As String, ByVal dal As Object, ByVal al As Object, ByVal pagina As Integer, ByVal qtaPag As Integer, ByRef totalPag As Integer) As List(Of fattureSdi)
        Dim listaFatture As List(Of fattureSdi) = Nothing
        Dim result As String
        Dim uri As String
        Dim request As HttpWebRequest
        Dim response As HttpWebResponse = Nothing
        Dim reader As StreamReader
        Dim datapart As Stream
        Dim jsonRead As List(Of invoices)
        Dim json As JToken
        Dim fattura As fattureSdi
        Dim risultato As List(Of fattureSdi)
        Dim objects As JObject
        Dim Dati As Dictionary(Of String, Object)


        Try

            ' dal and al are Object so callers can pass a Date or a date string.
            ' Convert.ToDateTime parses strings with the current culture and turns Nothing into
            ' DateTime.MinValue.
            Dim dataInizio As DateTime = Convert.ToDateTime(dal)
            Dim dataFine As DateTime = Convert.ToDateTime(al)
            ' Dates are always sent as yyyy-MM-dd whatever the culture; for example, day 5 of
            ' March becomes yyyy-03-05. pagina is passed through unchanged, so it follows the
            ' server's page numbering.
            uri = "https://ws.fatturazioneelettronica.aruba.it/services/invoice/in/findByUsername?username=" & user & "&countryReceiver=IT&vatcodeReceiver=" & piva & "&page=" & pagina & "&size=" & qtaPag & "&startDate=" & dataInizio.ToString("yyyy-MM-dd") & "&endDate=" & dataFine.ToString("yyyy-MM-dd")

            request = WebRequest.Create(uri)
            request.Headers.Add("Authorization", "Bearer " & token)
            request.ContentType = "application/json;charset=UTF-8"
            ' Redirects are not followed, so only the reply of the addressed endpoint is parsed.
            request.AllowAutoRedirect = False
            request.Method = "GET"
            response = request.GetResponse()
            datapart = response.GetResponseStream()
            reader = New StreamReader(datapart, System.Text.Encoding.GetEncoding("utf-8"))
            result = reader.ReadToEnd()
            objects = JObject.Parse(result)
            ' totalPages is read before the loop, so it is already stored even if a later element
            ' fails to map.
            totalPag = objects.SelectToken("totalPages")
            risultato = New List(Of fattureSdi)
            ' Each element of content becomes one fattureSdi. A missing field makes the indexer
            ' return Nothing, and the following ToString throws, which discards the whole page.
            For Each json In objects("content").ToList
                fattura = New fattureSdi
                fattura.nomefile = json("filename").ToString
                fattura.id = json("id").ToString
                fattura.idSdi = json("idSdi").ToString
                fattura.creationDate = CDate(json("creationDate").ToString)
                'LE FATTURE VENGO MESSE, IN QUESTO CASO, ALL'INTERNO DI UNA LISTA 
                jsonRead = JsonConvert.DeserializeObject(Of List(Of invoices))(json("invoices").ToString)
                ' Only the first entry of the invoices array supplies number, date and status. A
                ' file carrying several invoices is listed once with the first one's data, and an
                ' empty array throws here.
                fattura.number = jsonRead(0).number
                fattura.data_documento = jsonRead(0).invoiceDate
                fattura.status = jsonRead(0).status
                fattura.statusDescription = jsonRead(0).statusDescription

                Dati = JsonConvert.DeserializeObject(Of Dictionary(Of String, Object))(json("sender").ToString)
                ' The sender object is reduced to its description, which is shown as mittente.
                fattura.mittente = Dati("description").ToString

                risultato.Add(fattura)
                fattura = Nothing
            Next

            listaFatture = risultato
            risultato = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "DrateZo")
        Finally
            If response IsNot Nothing Then response.Close()
        End Try

        Return listaFatture
    End Function

    ''' <summary>
    ''' Sends the same request and does the same mapping as lista_fatture_passive, but does not
    ''' report totalPages. Errors also give Nothing after a message box.
    ''' </summary>
    Public Function Elenco_fatture_passive(ByVal token As String, ByVal piva As String, ByVal user As String, ByVal dal As Object, ByVal al As Object, ByVal pagina As Integer, ByVal qtaPag As Integer) As List(Of fattureSdi)
        Dim listaFatture As List(Of fattureSdi) = Nothing
        Dim result As String
        Dim uri As String
        Dim request As HttpWebRequest
        Dim response As HttpWebResponse
        Dim reader As StreamReader
        Dim datapart As Stream
        Dim jsonRead As List(Of invoices)
        Dim json As JToken
        Dim fattura As fattureSdi
        Dim risultato As List(Of fattureSdi)
        Dim objects As JObject
        Dim Dati As Dictionary(Of String, Object)
        Try
            Dim dataInizio As DateTime = Convert.ToDateTime(dal)
            Dim dataFine As DateTime = Convert.ToDateTime(al)
            uri = "https://ws.fatturazioneelettronica.aruba.it/services/invoice/in/findByUsername?username=" & user & "&countryReceiver=IT&vatcodeReceiver=" & piva & "&page=" & pagina & "&size=" & qtaPag & "&startDate=" & dataInizio.ToString("yyyy-MM-dd") & "&endDate=" & dataFine.ToString("yyyy-MM-dd")

            request = WebRequest.Create(uri)
            request.Headers.Add("Authorization", "Bearer " & token)
            request.ContentType = "application/json;charset=UTF-8"
            request.AllowAutoRedirect = False
            request.Method = "GET"
            response = request.GetResponse()
            datapart = response.GetResponseStream()
            reader = New StreamReader(datapart, System.Text.Encoding.GetEncoding("utf-8"))
            result = reader.ReadToEnd()
            objects = JObject.Parse(result)
            risultato = New List(Of fattureSdi)
            For Each json In objects("content").ToList
                fattura = New fattureSdi
                fattura.nomefile = json("filename").ToString
                fattura.id = json("id").ToString
                fattura.idSdi = json("idSdi").ToString
                fattura.creationDate = CDate(json("creationDate").ToString)
                'LE FATTURE VENGO MESSE, IN QUESTO CASO, ALL'INTERNO DI UNA LISTA 
                jsonRead = JsonConvert.DeserializeObject(Of List(Of invoices))(json("invoices").ToString)
                fattura.number = jsonRead(0).number
                fattura.data_documento = jsonRead(0).invoiceDate
                fattura.status = jsonRead(0).status
                fattura.statusDescription = jsonRead(0).statusDescription

                Dati = JsonConvert.DeserializeObject(Of Dictionary(Of String, Object))(json("sender").ToString)
                fattura.mittente = Dati("description").ToString


                risultato.Add(fattura)
                fattura = Nothing
            Next

            listaFatture = risultato
            risultato = Nothing

            response.Close()
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "DrateZo")
        End Try

        Return listaFatture
    End Function

    ''' <summary>
    ''' Downloads one received invoice by filename, asking for both the XML and its PDF as base64
    ''' fields. It writes them under percorso and passes the XML to estrai_p7m in two folders.
    ''' nuovXml gets the name of the XML left in percorso: filexml when estrai returns False, or
    ''' estrai.nome_nuovo_file when it returns True. It returns True when no step threw.
    ''' </summary>
    Public Function scarica_fattura_fattura_passiva(ByVal token As String, ByVal filexml As String, ByVal percorso As String, ByRef nuovXml As String) As Boolean
        Dim result = False
        Dim file, pdfFile As Object
        Dim id As String
        Dim uri As String
        Dim request As HttpWebRequest
        Dim response As HttpWebResponse = Nothing
        Dim reader As StreamReader
        Dim datapart As Stream
        Dim dataStringa As String
        Dim Dati As Dictionary(Of String, Object)
        Try
            ' includePdf and includeFile ask for both payloads in the one reply; they are read
            ' below as file and pdfFile.
            uri = "https://ws.fatturazioneelettronica.aruba.it/services/invoice/in/getByFilename?filename=" & filexml & "&includePdf=true&includeFile=true"
            request = WebRequest.Create(uri)
            request.Headers.Add("Authorization", "Bearer " & token)
            request.Method = "GET"
            response = request.GetResponse()
            datapart = response.GetResponseStream()
            reader = New StreamReader(datapart, System.Text.Encoding.GetEncoding("utf-8"))
            dataStringa = reader.ReadToEnd()

            ' file and pdfFile stay Object, and the <> "" tests below compare them late-bound.
            ' Nothing then counts as equal to the empty string, so a null payload is skipped,
            ' while a missing key throws here.
            Dati = JsonConvert.DeserializeObject(Of Dictionary(Of String, Object))(dataStringa)
            file = Dati("file")
            pdfFile = Dati("pdfFile")
            id = Dati("id")

            ' The asso subfolder is created before any write so that File.Create there cannot fail
            ' on a missing folder.
            If Not System.IO.Directory.Exists(percorso & "\asso") Then
                System.IO.Directory.CreateDirectory(percorso & "\asso")
            End If

            If file <> "" Then
                Dim fileData As String = CType(file, String)
                Dim FileBytes() As Byte = Convert.FromBase64String(fileData)
                ' File.Create overwrites a file of the same name, so downloading the same invoice
                ' again replaces the earlier copy.
                Dim fs As System.IO.FileStream = System.IO.File.Create(percorso & "\" & filexml)
                fs.Write(FileBytes, 0, FileBytes.Length)
                fs.Flush()
                fs.Close()

                ' The same decoded bytes are written a second time, so both folders start from
                ' identical content before each is processed on its own.
                Dim fs1 As System.IO.FileStream = System.IO.File.Create(percorso & "\asso\" & filexml)
                fs1.Write(FileBytes, 0, FileBytes.Length)
                fs1.Flush()
                fs1.Close()

                Dim estrai As New estrai_p7m
                ' estrai works on filexml inside percorso. If it returns False, the file is
                ' rewritten under its own name. Otherwise the file named by nome_nuovo_file is
                ' rewritten and reported through nuovXml.
                If Not estrai.estrai(filexml, percorso, False) Then
                    estrai.riscrivi_xmlAruba(percorso, filexml, False, False)
                    nuovXml = filexml
                Else
                    nuovXml = estrai.nome_nuovo_file
                    estrai.riscrivi_xmlAruba(percorso, estrai.nome_nuovo_file, False, False)
                End If
                estrai = Nothing

                Dim estrai1 As New estrai_p7m
                ' Same steps for the asso copy. The only difference is the last riscrivi_xmlAruba
                ' argument, True here and False above.
                If Not estrai1.estrai(filexml, percorso & "\asso", False) Then
                    estrai1.riscrivi_xmlAruba(percorso & "\asso", filexml, False, True)
                Else
                    estrai1.riscrivi_xmlAruba(percorso & "\asso", estrai1.nome_nuovo_file, False, True)
                End If
                estrai1 = Nothing

            End If
            If pdfFile <> "" Then
                Dim fileData As String = CType(pdfFile, String)
                Dim FileBytes() As Byte = Convert.FromBase64String(fileData)
                ' The PDF is named after the id from the reply, not after filexml; for example, id
                ' 123 gives percorso\123.pdf.
                Dim fs As System.IO.FileStream = System.IO.File.Create(percorso & "\" & id & ".pdf")
                fs.Write(FileBytes, 0, FileBytes.Length)
                fs.Flush()
                fs.Close()
            End If

            ' Reached only if nothing threw. A reply with neither payload still returns True and
            ' leaves nuovXml unchanged.
            result = True
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "Errore")
            result = False
        Finally
            If response IsNot Nothing Then response.Close()
        End Try
        Return result
    End Function


    ''' <summary>
    ''' Sends the list query with size=100 and no page parameter only to read totalPages and
    ''' totalElements; the content array is ignored. The page count therefore assumes 100 per page.
    ''' For example, 250 invoices give totPag 3, which fits lista_fatture_passive only when it is
    ''' called with qtaPag 100. Results come only through the ByRef arguments, which keep their
    ''' incoming values if the call fails first.
    ''' </summary>
    Public Function totalePagineFattureTrovate(ByVal token As String, ByVal piva As String, ByVal user As String, ByVal dal As Object, ByVal al As Object, ByRef totPag As Integer, ByRef totFat As Integer)
        Dim result As String
        Dim uri As String
        Dim request As HttpWebRequest
        Dim response As HttpWebResponse = Nothing
        Dim reader As StreamReader
        Dim datapart As Stream
        Dim objects As JObject

        Try
            Dim dataInizio As DateTime = Convert.ToDateTime(dal)
            Dim dataFine As DateTime = Convert.ToDateTime(al)
            uri = "https://ws.fatturazioneelettronica.aruba.it/services/invoice/in/findByUsername?username=" & user & "&countryReceiver=IT&vatcodeReceiver=" & piva & "&size=100&startDate=" & dataInizio.ToString("yyyy-MM-dd") & "&endDate=" & dataFine.ToString("yyyy-MM-dd")
            request = WebRequest.Create(uri)
            request.Headers.Add("Authorization", "Bearer " & token)
            request.ContentType = "application/json;charset=UTF-8"
            request.AllowAutoRedirect = False
            request.Method = "GET"
            response = request.GetResponse()
            datapart = response.GetResponseStream()
            reader = New StreamReader(datapart, System.Text.Encoding.GetEncoding("utf-8"))
            result = reader.ReadToEnd()
            objects = JObject.Parse(result)

            totPag = objects.SelectToken("totalPages")
            totFat = objects.SelectToken("totalElements")

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "DrateZo")
        Finally
            If response IsNot Nothing Then response.Close()
        End Try
    End Function

    ''' <summary>
    ''' Uploads an XML invoice file as base64 inside a caricaFattura JSON body and returns True only
    ''' when the reply's errorCode is "0000". On an exception, errorDescription gets the exception
    ''' message, errorCode becomes empty and the file is left in place.
    ''' </summary>
    Public Function invia_fatturaElettronica(ByVal token As String, ByVal pathFile As String, ByRef errorDescription As String, ByRef errorCode As String, ByRef uploadFileName As String) As Boolean
        Dim result = False
        Dim jsonRead As Dictionary(Of String, Object)
        Dim uri As String

        Try
            Dim byteData() As Byte
            Dim client As System.Net.WebClient
            Dim bytesXml As Byte()

            client = New System.Net.WebClient

            ' ReadAllBytes throws if pathFile does not exist, so the method returns False with
            ' that message.
            bytesXml = System.IO.File.ReadAllBytes(pathFile)

            Dim xml_base64 As String
            xml_base64 = Convert.ToBase64String(bytesXml)

            Dim risultato As Object
            Dim codiceErrore As Object
            Dim dati As New caricaFattura
            dati.dataFile = Convert.ToBase64String(bytesXml)
            dati.credential = ""
            dati.domain = ""

            Dim jsontxt As String
            jsontxt = JsonConvert.SerializeObject(dati)

            uri = "https://demows.fatturazioneelettronica.aruba.it/services/invoice/upload"

            Dim httpWebRequest As System.Net.HttpWebRequest = System.Net.WebRequest.Create(uri)
            httpWebRequest.Method = "POST"
            httpWebRequest.ContentType = "application/json;charset=UTF-8"
            httpWebRequest.Headers.Add("Authorization", "Bearer " + token)
            httpWebRequest.Accept = "application/json"

            byteData = Encoding.UTF8.GetBytes(jsontxt)

            Dim postReqStream As IO.Stream = httpWebRequest.GetRequestStream()
            postReqStream.Write(byteData, 0, byteData.Length)
            postReqStream.Close()

            Dim response As System.Net.WebResponse = httpWebRequest.GetResponse()
            Dim reader As New IO.StreamReader(response.GetResponseStream())
            Dim json As String = reader.ReadToEnd()

            ' A missing errorCode or errorDescription key throws and lands in the Catch. errorCode
            ' is compared late-bound against the string "0000".
            jsonRead = JsonConvert.DeserializeObject(Of Dictionary(Of String, Object))(json)
            risultato = jsonRead("errorDescription")
            codiceErrore = jsonRead("errorCode")

            If codiceErrore = "0000" Then
                result = True
            Else
                result = False
            End If

            response.Close()
            dati = Nothing

            ' Deletion happens once a reply has been parsed, whatever code it carried, so a
            ' rejected upload also removes the source file.
            If System.IO.File.Exists(pathFile) Then
                System.IO.File.Delete(pathFile)
            End If

        Catch ex As Exception
            errorDescription = ex.Message
            errorCode = ""
            result = False
        End Try

        Return result
    End Function


    ''''' test
    Public Function AutentificazioneTest(ByVal user As String, ByVal password As String) As autetinfication
        ' Posts a password sign-in, shows the HTTP status description in a message box and reads
        ' the reply body into responseFromServer. There is no Try block, so network and HTTP
        ' errors reach the caller.
        Dim responseExtended As New autetinfication
        Dim jsonRead = Nothing


        ' Create a request to the server/user
        Dim url As String = "https://demoauth.fatturazioneelettronica.aruba.it/auth/signin"

        Dim request As WebRequest = System.Net.WebRequest.Create(url)
        request.Method = "POST"

        ' Create POST data and convert it to a byte array.
        Dim postData As String = "username=" & user & "&password=" & password & "&grant_type=password"
        Dim byteArray As Byte() = System.Text.Encoding.UTF8.GetBytes(postData)

        ' Set the ContentType property of the WebRequest.
        request.ContentType = "application/x-www-form-urlencoded;charset=UTF-8"
        ' Set the ContentLength property of the WebRequest.
        request.ContentLength = byteArray.Length

        ' Get the request stream.
        Dim dataStream As IO.Stream = request.GetRequestStream()
        ' Write the data to the request stream.
        dataStream.Write(byteArray, 0, byteArray.Length)
        ' Close the Stream object.
        dataStream.Close()

        ' Get the response.
        Dim response As WebResponse = request.GetResponse()
        ' Display the status.
        MsgBox(CType(response, HttpWebResponse).StatusDescription)

        ' Get the stream containing content returned by the server.
        dataStream = response.GetResponseStream()
        ' Open the stream using a StreamReader for easy access.
        Dim reader As New StreamReader(dataStream)
        ' Read the content.
        Dim responseFromServer As String = reader.ReadToEnd()
        ' Clean up the streams.
        reader.Close()
        dataStream.Close()
        response.Close()

        Return responseExtended
    End Function

    ''' <summary>
    ''' Calls the user-info endpoint with the bearer token and shows usageStatus.usedSpaceKB in a
    ''' message box. Errors propagate to the caller.
    ''' </summary>
    Public Function testProva(ByVal token As String) As Boolean
        Dim result = False
        Dim objects As JObject

        Dim url As String = "https://auth.fatturazioneelettronica.aruba.it/auth/userInfo"
        Dim request As HttpWebRequest = WebRequest.Create(url)
        request.Headers.Add("Authorization", "Bearer " & token)

        request.ContentType = "application/json;charset=UTF-8"
        request.AllowAutoRedirect = False
        request.Method = "GET"

        Dim response As HttpWebResponse = request.GetResponse()
        Dim datapart As Stream = response.GetResponseStream()
        Dim reader As StreamReader = New StreamReader(datapart, System.Text.Encoding.GetEncoding("utf-8"))
        Dim result2 As String = reader.ReadToEnd()
        reader.Close()
        response.Close()
        objects = JObject.Parse(result2)
        ' SelectToken returns Nothing when the path is absent, and the message box then shows an
        ' empty text.
        MsgBox(objects.SelectToken("usageStatus.usedSpaceKB"))

        Return result
    End Function

End Class
