' Stand-in for the vendor's notification web service (SOAP 1.1, the ASMX service behind the WCF
' client ServiceReference1.primoaccessoSoapClient): only the two operations the program calls.
' crea_notifica stores a customer's message under its VAT number; elenco_notifiche returns that
' VAT number's messages as a DataSet (table "notifiche": DATA, MESS, RISP), written the way an
' ASMX service writes a DataSet (schema + diffgram). The messages are kept in
' <folder>/notifiche/<VAT number>.xml; the vendor's reply (RISP) can be written there by hand.
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Xml

Friend Module servizio_notifiche

    Private Const ns_servizio As String = "http://service.example/dratezo/"
    Private Const ns_soap As String = "http://schemas.xmlsoap.org/soap/envelope/"
    Private ReadOnly blocco As New Object

    Friend Sub rispondi(ByVal ctx As HttpListenerContext)
        Dim richiesta As XDocument = XDocument.Parse(leggi_corpo(ctx))
        Dim operazione As XElement = richiesta.Root.Element(XName.Get("Body", ns_soap)).Elements().First()
        Dim valore = Function(nome As String) CStr(operazione.Element(XName.Get(nome, ns_servizio)))

        Dim risposta As New StringBuilder
        Using w As XmlWriter = XmlWriter.Create(risposta, New XmlWriterSettings With {.OmitXmlDeclaration = True})
            w.WriteStartElement("soap", "Envelope", ns_soap)
            w.WriteStartElement("Body", ns_soap)
            Select Case If(operazione.Name.NamespaceName = ns_servizio, operazione.Name.LocalName, "")
                Case "crea_notifica"
                    Dim salvata As Boolean = crea_notifica(valore("piva"), valore("az"), valore("mess"), XmlConvert.ToDateTime(valore("data"), XmlDateTimeSerializationMode.RoundtripKind))
                    w.WriteStartElement("crea_notificaResponse", ns_servizio)
                    w.WriteElementString("crea_notificaResult", ns_servizio, XmlConvert.ToString(salvata))
                    w.WriteEndElement()
                Case "elenco_notifiche"
                    Dim ds As DataSet = elenco_notifiche(valore("piva"))
                    w.WriteStartElement("elenco_notificheResponse", ns_servizio)
                    w.WriteStartElement("elenco_notificheResult", ns_servizio)
                    ds.WriteXmlSchema(w)
                    ds.WriteXml(w, XmlWriteMode.DiffGram)
                    w.WriteEndElement()
                    w.WriteEndElement()
                Case Else
                    w.WriteStartElement("Fault", ns_soap)
                    w.WriteElementString("faultcode", "soap:Client")
                    w.WriteElementString("faultstring", "Operazione non servita: " & operazione.Name.ToString())
                    w.WriteEndElement()
                    ctx.Response.StatusCode = 500
            End Select
            w.WriteEndElement()
            w.WriteEndElement()
        End Using
        scrivi(ctx, If(ctx.Response.StatusCode = 500, 500, 200), "text/xml; charset=utf-8", risposta.ToString())
    End Sub

    ''' <summary>Adds the message to the VAT number's list; False when no VAT number is given.</summary>
    Private Function crea_notifica(ByVal piva As String, ByVal az As String, ByVal mess As String, ByVal data As Date) As Boolean
        If String.IsNullOrWhiteSpace(piva) Then Return False
        SyncLock blocco
            Dim ds As DataSet = elenco_notifiche(piva)
            ds.Tables("notifiche").Rows.Add(data, mess, "", az)
            ds.WriteXml(file_notifiche(piva), XmlWriteMode.WriteSchema)
        End SyncLock
        Return True
    End Function

    Private Function elenco_notifiche(ByVal piva As String) As DataSet
        Dim ds As New DataSet("NewDataSet")
        SyncLock blocco
            If File.Exists(file_notifiche(piva)) Then
                ds.ReadXml(file_notifiche(piva), XmlReadMode.ReadSchema)
            Else
                Dim t As DataTable = ds.Tables.Add("notifiche")
                t.Columns.Add("DATA", GetType(Date))
                t.Columns.Add("MESS", GetType(String))
                t.Columns.Add("RISP", GetType(String))
                t.Columns.Add("AZ", GetType(String))
            End If
        End SyncLock
        Return ds
    End Function

    Private Function file_notifiche(ByVal piva As String) As String
        Dim cartella As String = Path.Combine(cartella_dati, "notifiche")
        Directory.CreateDirectory(cartella)
        For Each c In Path.GetInvalidFileNameChars()
            piva = (piva & "").Replace(c, "_"c)
        Next
        Return Path.Combine(cartella, piva & ".xml")
    End Function

End Module
