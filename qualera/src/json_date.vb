Imports System.Net
Imports System.Text
Imports System.IO
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

''' <summary>
''' Client of the e-invoicing REST service for the document screens: the access token (the same
''' sign-in as managerSDI), the upload of one invoice file, and the state of an invoice already
''' sent. Errors are shown in a message box and reported through the return value.
''' </summary>
Public Class json_date

    ''' <summary>
    ''' Returns the access token for the company credentials, or "" when the sign-in fails.
    ''' </summary>
    Public Function chiama_token(ByVal user As String, ByVal password As String) As String
        Dim sdi As New managerSDI
        Return sdi.Autentificazione(user, password).NumeroToken & ""
    End Function

    ''' <summary>
    ''' Uploads the XML at pathfile, base64-encoded in the same JSON body as managerSDI. When the
    ''' service answers errorCode "0000" the result is True and the header id_testata/anno is
    ''' marked as sent, with the name the service gave the file (the key stato_fattura_inviata_sdi
    ''' asks by).
    ''' </summary>
    Public Function invia_fattura(ByVal token As String, ByVal pathfile As String, ByVal id_testata As Integer, ByVal anno As Integer, ByVal nome As String) As Boolean
        Dim esito As Boolean = False
        Try
            Dim dati As New caricaFattura
            dati.dataFile = Convert.ToBase64String(File.ReadAllBytes(pathfile))
            dati.credential = ""
            dati.domain = ""
            Dim byteData() As Byte = Encoding.UTF8.GetBytes(JsonConvert.SerializeObject(dati))

            Dim request As HttpWebRequest = WebRequest.Create("https://demows.fatturazioneelettronica.aruba.it/services/invoice/upload")
            request.Method = "POST"
            request.ContentType = "application/json;charset=UTF-8"
            request.Accept = "application/json"
            request.Headers.Add("Authorization", "Bearer " & token)
            request.ContentLength = byteData.Length
            Dim postReqStream As Stream = request.GetRequestStream()
            postReqStream.Write(byteData, 0, byteData.Length)
            postReqStream.Close()

            Dim response As HttpWebResponse = request.GetResponse()
            Dim json As String = New StreamReader(response.GetResponseStream()).ReadToEnd()
            response.Close()

            Dim risposta As Dictionary(Of String, Object) = JsonConvert.DeserializeObject(Of Dictionary(Of String, Object))(json)
            If risposta("errorCode") & "" <> "0000" Then
                MsgBox(nome & ": " & risposta("errorDescription"), MsgBoxStyle.Critical, "DrateZo")
                Return False
            End If
            esito = True

            Dim testata As New model_testata_documento
            testata.id_testata = id_testata
            testata.anno = anno
            testata.inviata_sdi = True
            testata.stato_fattura_elettronica = risposta("uploadFileName") & ""
            testata.id_nome_fattura_elettronica_sdi = risposta("uploadFileName") & ""
            Dim mng As New manager_bancadati
            If mng.apri_connessione() = True Then
                mng.aggiornamento_record_tabella_testataDocumentoDopoInvioSdi(testata)
                mng.chiudi_connessione()
            End If
        Catch wEx As WebException
            mostra_errore(wEx)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return esito
    End Function

    ''' <summary>
    ''' Returns the state of the sent invoice whose file name is nomefile (the first invoice of the
    ''' reply), or "" when the request fails.
    ''' </summary>
    Public Function stato_fattura_inviata_sdi(ByVal token As String, ByVal nomefile As String) As String
        Dim stato As String = ""
        Try
            Dim request As HttpWebRequest = WebRequest.Create("https://ws.fatturazioneelettronica.aruba.it/services/invoice/out/getByFilename?filename=" & Uri.EscapeDataString(nomefile & "") & "&includePdf=false&includeFile=false")
            request.Headers.Add("Authorization", "Bearer " & token)
            request.ContentType = "application/json;charset=UTF-8"
            request.AllowAutoRedirect = False
            request.Method = "GET"
            Dim response As HttpWebResponse = request.GetResponse()
            Dim json As String = New StreamReader(response.GetResponseStream(), Encoding.UTF8).ReadToEnd()
            response.Close()

            Dim fatture As List(Of invoices) = JsonConvert.DeserializeObject(Of List(Of invoices))(JObject.Parse(json)("invoices").ToString)
            stato = fatture(0).status & ""
        Catch wEx As WebException
            mostra_errore(wEx)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return stato
    End Function

    ''' <summary>
    ''' Shows the service's own error text when the reply carries one, else the transport error.
    ''' </summary>
    Private Sub mostra_errore(ByVal wEx As WebException)
        Dim testo As String = "Errore server portale"
        If Not IsNothing(wEx.Response) Then
            testo = wEx.Message
            Try
                Dim errore As JObject = JObject.Parse(New StreamReader(wEx.Response.GetResponseStream()).ReadToEnd())
                If errore.Value(Of String)("errorDescription") & "" <> "" Then testo = errore.Value(Of String)("errorDescription")
                If errore.Value(Of String)("error_description") & "" <> "" Then testo = errore.Value(Of String)("error_description")
            Catch ex As Exception
                ' A reply that is not JSON keeps the transport message.
            End Try
        End If
        MsgBox(testo, MsgBoxStyle.Critical, "DrateZo")
    End Sub

End Class
