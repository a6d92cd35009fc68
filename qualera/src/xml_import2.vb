' Unpacks signed CMS envelopes around electronic invoices, rebuilds the extracted invoice XML
' under a fixed root element, and imports the supplier and payment deadlines from it into database
' tables through the table and manager classes. estrai accepts a file only if it has at least one
' signer and every signer verifies against a certificate carried in the same file; it then writes
' the signed content beside the source and deletes the source. The name of the written file is
' left in nome_nuovo_file, the only state the class keeps. Every other method joins a folder and a
' file name with a backslash, loads that XML with external resolution disabled, and then either
' rewrites the file in place or imports it and deletes it.
Imports System.IO
Imports System.Xml
Imports System.Text
Imports ixtelio

''' <summary>
''' Plain holder of four invoice values; the code below neither reads nor writes it.
''' </summary>
Public Class array_invoice
    Public Property statusDescription As String
    Public Property number As String
    Public Property invoiceDate As Date
    Public Property status As String
End Class

''' <summary>
''' Groups the signature extraction, the XML rewrite and the two database imports, which share only
''' nome_nuovo_file.
''' </summary>
Public Class estrai_p7m
    ''' <summary>
    ''' Set by estrai to the extracted file's name, which is the source name minus its last
    ''' extension, and set to an empty string on every failure path.
    ''' </summary>
    Public nome_nuovo_file As String

    ''' <summary>
    ''' Returns True only when the CMS data parses, has at least one signer, every signer verifies
    ''' and the content is written. The stampa argument is not read here.
    ''' </summary>
    Public Function estrai(fileName1 As String, path1 As String, stampa As Boolean) As Boolean
        Dim fullName1 As String
        Dim fileStream1 As FileStream
        Dim esito As Boolean

        fullName1 = path1 & "\" & fileName1

        ' The stream is opened before the Try, so a missing or locked file throws to the caller
        ' instead of returning False.
        fileStream1 = New FileStream(fullName1, FileMode.Open)

        esito = True
        ' The function-name variable holds the result, and each exit path reassigns it before
        ' returning.
        estrai = esito
        Try
            ' Parsing the whole envelope here means malformed data throws into the Catch, which
            ' turns it into a False result.
            Dim p7 As New Org.BouncyCastle.Cms.CmsSignedData(fileStream1)
            Dim certs As Org.BouncyCastle.Utilities.Collections.IStore(Of Org.BouncyCastle.X509.X509Certificate) = p7.GetCertificates()
            Dim signerInfoStore As Org.BouncyCastle.Cms.SignerInformationStore = p7.GetSignerInfos
            Dim signers As ICollection = signerInfoStore.GetSigners()
            ' An envelope without signers is treated as a failure; the loop below does nothing and
            ' the esito check then takes the failure path.
            If signers.Count = 0 Then esito = False
            For Each si1 As Object In signers
                Dim signInf1 As Org.BouncyCastle.Cms.SignerInformation = TryCast(si1, Org.BouncyCastle.Cms.SignerInformation)
                Dim verificato As Boolean = False
                If signInf1 IsNot Nothing Then
                    ' SignerID selects the candidate certificates, and the candidates come only
                    ' from the certificates embedded in the same file.
                    Dim crtList As IEnumerable = certs.EnumerateMatches(signInf1.SignerID)
                    For Each crt1 As Object In crtList
                        Dim x509crt1 As Org.BouncyCastle.X509.X509Certificate = TryCast(crt1, Org.BouncyCastle.X509.X509Certificate)
                        ' The first candidate whose public key verifies the signature is enough
                        ' for that signer.
                        If x509crt1 IsNot Nothing AndAlso signInf1.Verify(x509crt1.GetPublicKey) = True Then
                            verificato = True
                            Exit For
                        End If
                    Next
                End If
                ' One signer with no verifying certificate fails the whole file, and the remaining
                ' signers are not checked.
                If verificato = False Then
                    esito = False
                    Exit For
                End If
            Next
            ' On failure the input is closed and the name cleared, but the source file is left on
            ' disk.
            If esito = False Then
                nome_nuovo_file = ""
                estrai = esito
                fileStream1.Close()
                fileStream1 = Nothing
                Return estrai
            End If
            Dim filenameMiss As String
            ' Only the last extension is stripped, so "a.xml.p7m" yields "a.xml", which becomes
            ' the new file's name.
            filenameMiss = Path.GetFileNameWithoutExtension(fullName1) 'estraggo da estensione
            Dim fullnameNewFile As String
            fullnameNewFile = path1 & "\" & filenameMiss

            nome_nuovo_file = filenameMiss
            ' FileMode.Create overwrites any file already holding the target name.
            Using ff As New FileStream(fullnameNewFile, FileMode.Create, FileAccess.Write)
                p7.SignedContent.Write(ff)
            End Using
            ' The input stream is closed before the delete, because the source is still held open
            ' by this stream until then.
            fileStream1.Close()
            fileStream1 = Nothing
            ' The source is removed only after its content has been written, so a failed write
            ' keeps the original.
            If File.Exists(path1 & "\" & fileName1) = True Then File.Delete(path1 & "\" & fileName1)
        Catch ex As Exception
            ' Any exception clears the name and returns False. If the failure happens after the
            ' write, the extracted file can remain even though False is returned.
            esito = False
            nome_nuovo_file = ""
            estrai = esito
            If fileStream1 IsNot Nothing Then fileStream1.Close()
            fileStream1 = Nothing
        End Try

        Return estrai
    End Function

    ''' <summary>
    ''' Keeps only the inner XML of the first header and first body elements, wraps each in bare
    ''' tags and writes them under a new prefixed root with a stylesheet instruction. Root
    ''' attributes and any other top-level content are dropped. stileAsso picks the stylesheet, and
    ''' stampa opens the result afterwards.
    ''' </summary>
    Public Sub riscrivi_xmlAruba(pt As String, nm As String, stampa As Boolean, stileAsso As Boolean)
        Dim fullname1, a, fullnameNew1 As String
        Dim xmlDoc As XmlDocument = New XmlDocument
        Dim newStream As FileStream
        Dim objList1, objList2 As XmlNodeList
        Dim newXml As String = ""
        Dim s1 As String
        Dim s2 As String
        Dim s3 As String
        fullname1 = pt & "\" & nm

        ' With no resolver, external DTDs and entities referenced by the file are not fetched
        ' during Load.
        xmlDoc.XmlResolver = Nothing
        Using fileStream As New FileStream(fullname1, FileMode.Open)
            xmlDoc.Load(fileStream) 'carico file XMl in memoria
        End Using

        '******butto dentro un unico file xml*****
        objList1 = xmlDoc.GetElementsByTagName("FatturaElettronicaHeader")
        ' If either element is absent, item 0 is Nothing and reading InnerXml throws before the
        ' delete below, so the original file survives.
        objList2 = xmlDoc.GetElementsByTagName("FatturaElettronicaBody")

        s1 = "<FatturaElettronicaHeader>"
        ' Attributes on the header element itself are not copied; only its children and text are.
        s1 = s1 & objList1(0).InnerXml
        s1 = s1 & "</FatturaElettronicaHeader>"

        s2 = "<FatturaElettronicaBody>"
        s2 = s2 & objList2(0).InnerXml
        s2 = s2 & "</FatturaElettronicaBody>"
        ' The document is assembled as text, so the result is not reparsed or checked before it is
        ' written.
        s3 = s1 & vbCrLf & s2

        xmlDoc = Nothing

        ' The read stream was closed once loaded; deleting first and then recreating reuses the
        ' same name for the rewritten file.
        If File.Exists(pt & "\" & nm) = True Then File.Delete(pt & "\" & nm)

        ' The rewritten file takes the same path as the one just loaded.
        fullnameNew1 = pt & "\" & nm

        newStream = File.Create(fullnameNew1)
        ' The two branches differ only in the stylesheet file name, which has an extra "_1" suffix
        ' when stileAsso is True.
        If stileAsso = False Then
            ' Chr(34) and Chr(39) supply the double and single quotes for the declaration and the
            ' stylesheet attributes.
            a = "<?xml version=" & Chr(34) & "1.0" & Chr(34) & " encoding=" & Chr(34) & "utf-8" & Chr(34) & " standalone=" & Chr(34) & "yes" & Chr(34) & "?>" & vbCrLf
            a = a & "<?xml-stylesheet type=" & Chr(39) & "text/xsl" & Chr(39) & " href=" & Chr(39) & "Schema_del_file_xml_FatturaPA_versione_1.2.xsl" & Chr(39) & "?>" & vbCrLf
            a = a & "<p:FatturaElettronica " & "versione=" & Chr(34) & "FPR12" & Chr(34)
            ' Only the p prefix is bound. The unprefixed header and body tags therefore sit in no
            ' namespace, because no default namespace is declared.
            a = a & " xmlns:ds=" & Chr(34) & "http://www.w3.org/2000/09/xmldsig#" & Chr(34) & " xmlns:xsi=" & Chr(34) & "http://www.w3.org/2001/XMLSchema-instance" & Chr(34) _
                          & " xmlns:p=" & Chr(34) & "http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2" & Chr(34) & "> "
            a = a & s3 & vbCrLf & "</p:FatturaElettronica>"
        Else
            a = "<?xml version=" & Chr(34) & "1.0" & Chr(34) & " encoding=" & Chr(34) & "utf-8" & Chr(34) & " standalone=" & Chr(34) & "yes" & Chr(34) & "?>" & vbCrLf
            a = a & "<?xml-stylesheet type=" & Chr(39) & "text/xsl" & Chr(39) & " href=" & Chr(39) & "Schema_del_file_xml_FatturaPA_versione_1.2_1.xsl" & Chr(39) & "?>" & vbCrLf
            a = a & "<p:FatturaElettronica " & "versione=" & Chr(34) & "FPR12" & Chr(34)
            a = a & " xmlns:ds=" & Chr(34) & "http://www.w3.org/2000/09/xmldsig#" & Chr(34) & " xmlns:xsi=" & Chr(34) & "http://www.w3.org/2001/XMLSchema-instance" & Chr(34) _
             & " xmlns:p=" & Chr(34) & "http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2" & Chr(34) & "> "
            a = a & s3 & vbCrLf & "</p:FatturaElettronica>"

        End If


        ' The True argument only affects GetPreamble; GetBytes returns the encoded text alone, so
        ' no byte-order mark is written.
        Dim encoding As New System.Text.UTF8Encoding(True)
        Dim b() As Byte = encoding.GetBytes(a)
        newStream.Write(b, 0, b.Length)
        ' The stream is closed before the file is started, so the opening program can read the
        ' complete content.
        newStream.Close()
        newStream = Nothing
        If stampa = True Then


            ' The file path itself is started, so whatever program the system associates with the
            ' file opens it.
            System.Diagnostics.Process.Start(pt & "\" & nm)
        End If
    End Sub

    ''' <summary>
    ''' Performs the same rebuild as riscrivi_xmlAruba, except that the stylesheet choice comes from
    ''' foglio_stile_1 rather than from a parameter.
    ''' </summary>
    Public Sub riscrivi_xml(pt As String, nm As String, stampa As Boolean)
        Dim fullname1, a, fullnameNew1 As String
        Dim xmlDoc As XmlDocument = New XmlDocument
        Dim newStream As FileStream
        Dim objList1, objList2 As XmlNodeList
        Dim newXml As String = ""
        Dim s1 As String
        Dim s2 As String
        Dim s3 As String
        fullname1 = pt & "\" & nm

        xmlDoc.XmlResolver = Nothing
        Using fileStream As New FileStream(fullname1, FileMode.Open)
            xmlDoc.Load(fileStream) 'carico file XMl in memoria
        End Using

        '******butto dentro un unico file xml*****
        objList1 = xmlDoc.GetElementsByTagName("FatturaElettronicaHeader")
        ' As in the variant above, a missing header or body makes the item-0 access throw, and the
        ' file is left untouched.
        objList2 = xmlDoc.GetElementsByTagName("FatturaElettronicaBody")

        s1 = "<FatturaElettronicaHeader>"
        s1 = s1 & objList1(0).InnerXml
        s1 = s1 & "</FatturaElettronicaHeader>"

        s2 = "<FatturaElettronicaBody>"
        s2 = s2 & objList2(0).InnerXml
        s2 = s2 & "</FatturaElettronicaBody>"
        s3 = s1 & vbCrLf & s2

        xmlDoc = Nothing

        If File.Exists(pt & "\" & nm) = True Then File.Delete(pt & "\" & nm)

        fullnameNew1 = pt & "\" & nm

        newStream = File.Create(fullnameNew1)
        ' When foglio_stile_1 is True, the stylesheet name with the "_1" suffix is written.
        If foglio_stile_1 = False Then
            a = "<?xml version=" & Chr(34) & "1.0" & Chr(34) & " encoding=" & Chr(34) & "utf-8" & Chr(34) & " standalone=" & Chr(34) & "yes" & Chr(34) & "?>" & vbCrLf
            a = a & "<?xml-stylesheet type=" & Chr(39) & "text/xsl" & Chr(39) & " href=" & Chr(39) & "Schema_del_file_xml_FatturaPA_versione_1.2.xsl" & Chr(39) & "?>" & vbCrLf
            a = a & "<p:FatturaElettronica " & "versione=" & Chr(34) & "FPR12" & Chr(34)
            a = a & " xmlns:ds=" & Chr(34) & "http://www.w3.org/2000/09/xmldsig#" & Chr(34) & " xmlns:xsi=" & Chr(34) & "http://www.w3.org/2001/XMLSchema-instance" & Chr(34) _
                          & " xmlns:p=" & Chr(34) & "http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2" & Chr(34) & "> "
            a = a & s3 & vbCrLf & "</p:FatturaElettronica>"
        Else
            a = "<?xml version=" & Chr(34) & "1.0" & Chr(34) & " encoding=" & Chr(34) & "utf-8" & Chr(34) & " standalone=" & Chr(34) & "yes" & Chr(34) & "?>" & vbCrLf
            a = a & "<?xml-stylesheet type=" & Chr(39) & "text/xsl" & Chr(39) & " href=" & Chr(39) & "Schema_del_file_xml_FatturaPA_versione_1.2_1.xsl" & Chr(39) & "?>" & vbCrLf
            a = a & "<p:FatturaElettronica " & "versione=" & Chr(34) & "FPR12" & Chr(34)
            a = a & " xmlns:ds=" & Chr(34) & "http://www.w3.org/2000/09/xmldsig#" & Chr(34) & " xmlns:xsi=" & Chr(34) & "http://www.w3.org/2001/XMLSchema-instance" & Chr(34) _
             & " xmlns:p=" & Chr(34) & "http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2" & Chr(34) & "> "
            a = a & s3 & vbCrLf & "</p:FatturaElettronica>"

        End If


        ' As above, the encoded bytes carry no preamble.
        Dim encoding As New System.Text.UTF8Encoding(True)
        Dim b() As Byte = encoding.GetBytes(a)
        newStream.Write(b, 0, b.Length)
        newStream.Close()
        newStream = Nothing
        If stampa = True Then


            System.Diagnostics.Process.Start(pt & "\" & nm)
        End If
    End Sub

    Public Sub importa_anagrafica(pt As String, nm As String)
        'apro l'xml e controllo se esiste l'anagrafica per quella partita iva altrimenti carico l'anagrafica nel sistema
        Dim x1 As XmlNode
        Dim fullname1 As String
        Dim xmlDoc As XmlDocument = New XmlDocument
        Dim x As XmlElement
        Dim partita_iva_str As String
        Dim denominazione_str, indirizzo_str, cap_str, citta_str, prov_str As String
        fullname1 = pt & "\" & nm

        xmlDoc.XmlResolver = Nothing
        Using fileStream As New FileStream(fullname1, FileMode.Open)
            xmlDoc.Load(fileStream) 'carico file XMl in memoria
        End Using

        x = xmlDoc.DocumentElement
        ' If IdCodice is missing, x1 is Nothing and the next statement throws; there is no Try
        ' here, so the file is not deleted.
        x1 = x.SelectSingleNode("*/CedentePrestatore/DatiAnagrafici/IdFiscaleIVA/IdCodice")

        partita_iva_str = x1.InnerText

        Dim tabella_anag1 As New tabella_anagrafica
        Dim tabella_anag2 As New tabella_anagrafica
        tabella_anag1.partita_iva = partita_iva_str

        tabella_anag2.id_anagrafica = 0
        tabella_anag2.partita_iva = partita_iva_str
        Dim manager1 As New manager_tabella_anagrafica(stringa_di_connesione)
        ' Setting tabella_anag2 to Nothing turns "not found" into the insert branch below.
        If manager1.partita_iva_trovata(tabella_anag2) = False Then tabella_anag2 = Nothing
        ' When the VAT number is already stored, nothing is inserted; in both branches the XML
        ' file is deleted afterwards.
        If IsNothing(tabella_anag2) = False Then
            tabella_anag2 = Nothing
            manager1 = Nothing

            xmlDoc = Nothing

            If File.Exists(pt & "\" & nm) = True Then File.Delete(pt & "\" & nm)
        Else
            tabella_anag2 = Nothing
            manager1 = Nothing
            ' Denominazione wins when present. Otherwise Nome and Cognome are joined by a space:
            ' Nome "A" with Cognome "B" gives "A B", and Cognome alone gives " B" with a leading
            ' space.
            x1 = x.SelectSingleNode("*/CedentePrestatore/DatiAnagrafici/Anagrafica/Denominazione")
            If IsNothing(x1) = False Then
                denominazione_str = x1.InnerText
                tabella_anag1.denominazione = denominazione_str
            Else
                x1 = x.SelectSingleNode("*/CedentePrestatore/DatiAnagrafici/Anagrafica/Nome")
                If IsNothing(x1) = False Then
                    denominazione_str = x1.InnerText
                    tabella_anag1.denominazione = denominazione_str
                End If
                x1 = x.SelectSingleNode("*/CedentePrestatore/DatiAnagrafici/Anagrafica/Cognome")
                If IsNothing(x1) = False Then
                    tabella_anag1.denominazione = tabella_anag1.denominazione & " " & x1.InnerText
                End If
            End If
            x1 = x.SelectSingleNode("*/CedentePrestatore/Sede/Indirizzo")
            If IsNothing(x1) = False Then
                indirizzo_str = x1.InnerText
                tabella_anag1.indirizzo = indirizzo_str
            End If
            x1 = x.SelectSingleNode("*/CedentePrestatore/Sede/CAP")
            If IsNothing(x1) = False Then
                cap_str = x1.InnerText
                tabella_anag1.cap = cap_str
            End If
            x1 = x.SelectSingleNode("*/CedentePrestatore/Sede/Comune")
            If IsNothing(x1) = False Then
                citta_str = x1.InnerText
                tabella_anag1.citta = citta_str
            End If
            x1 = x.SelectSingleNode("*/CedentePrestatore/Sede/Provincia")
            If IsNothing(x1) = False Then
                prov_str = x1.InnerText
                tabella_anag1.prov = prov_str
            End If
            Dim manager2 As New manager_tabella_anagrafica(stringa_di_connesione)
            ' The new record's id is whatever contatore_record returns, and codice below is
            ' derived from it.
            tabella_anag1.id_anagrafica = manager2.contatore_record()

            Dim tabella_azienda1 As New tabella_azienda
            ' Company record 1 supplies the format used for supplier codes.
            tabella_azienda1.id_azienda = 1
            Dim manager_azienda1 As New manager_tabella_azienda(stringa_di_connesione)
            tabella_azienda1 = manager_azienda1.dettagli_record(tabella_azienda1)
            ' A Nothing formato_codice compares equal to "" in Visual Basic, so it also takes the
            ' unformatted branch.
            If tabella_azienda1.formato_codice <> "" Then
                ' With id 42 and format "00000", ToString gives "00042".
                tabella_anag1.codice = tabella_anag1.id_anagrafica.ToString(tabella_azienda1.formato_codice)
            Else
                ' Without a format, the id is converted implicitly, so 42 gives "42".
                tabella_anag1.codice = tabella_anag1.id_anagrafica
            End If
            tabella_azienda1 = Nothing
            manager_azienda1 = Nothing
            tabella_anag1.fornitore = True
            ' The record goes in with fornitore set, and with any address field absent from the
            ' XML left at its default.
            manager2.inserimento_record(tabella_anag1)

            tabella_anag1 = Nothing
            manager2 = Nothing

            xmlDoc = Nothing

            If File.Exists(pt & "\" & nm) = True Then File.Delete(pt & "\" & nm)
        End If

    End Sub

    ''' <summary>
    ''' Ensures the supplier exists and reads its id, then builds a payment description. It inserts
    ''' one deadline row per DettaglioPagamento element, or a single row for the document total when
    ''' there are none. On success it deletes the file; any exception shows a message and keeps the
    ''' file.
    ''' </summary>
    Public Sub importa_pagamenti(pt As String, nm As String, fatturasdi As String)
        Dim fullname1 As String
        Dim fileStream As FileStream
        Dim xmlDoc As XmlDocument
        Dim x As XmlElement
        Dim x1, x2 As XmlNode
        Dim denominazione_str As String
        Dim tabella_anagrafica1 As tabella_anagrafica
        Dim tabella_anagrafica2 As tabella_anagrafica
        Dim manager_anag As manager_tabella_anagrafica
        Dim tabella_riepilogo1 As tabella_riepilogo_scadenza_pagamenti_documenti
        Dim manager_riepilogo1 As manager_tabella_riepilogo_scadenza_pagamento_documenti
        Dim tipodocumento_str As String
        Try
            fullname1 = pt & "\" & nm
            xmlDoc = New XmlDocument()
            ' The input stream stays open for the whole import and is closed only at the end or in
            ' the Catch.
            fileStream = New FileStream(fullname1, FileMode.Open)
            xmlDoc.XmlResolver = Nothing
            xmlDoc.Load(fileStream) 'carico file XMl in memoria
            tabella_anagrafica1 = New tabella_anagrafica
            x = xmlDoc.DocumentElement

            'inserimento fornitore e pagamenti in scadenza
            x2 = x.SelectSingleNode("*/DatiGenerali/DatiGeneraliDocumento/TipoDocumento")

            ' A missing TipoDocumento throws here and ends the import with an error message,
            ' before anything is inserted.
            tipodocumento_str = x2.InnerText

            x = xmlDoc.DocumentElement
            x1 = x.SelectSingleNode("*/CedentePrestatore/DatiAnagrafici/IdFiscaleIVA/IdCodice")
            ' Here the VAT code is trimmed, so surrounding spaces in the XML do not create a
            ' duplicate supplier.
            tabella_anagrafica1.partita_iva = Trim(x1.InnerText)
            x1 = x.SelectSingleNode("*/CedentePrestatore/DatiAnagrafici/Anagrafica/Denominazione")
            If IsNothing(x1) = False Then
                denominazione_str = x1.InnerText
                tabella_anagrafica1.denominazione = denominazione_str
            Else
                x1 = x.SelectSingleNode("*/CedentePrestatore/DatiAnagrafici/Anagrafica/Nome")
                If IsNothing(x1) = False Then
                    denominazione_str = x1.InnerText
                    tabella_anagrafica1.denominazione = denominazione_str
                End If
                x1 = x.SelectSingleNode("*/CedentePrestatore/DatiAnagrafici/Anagrafica/Cognome")
                If IsNothing(x1) = False Then
                    denominazione_str = tabella_anagrafica1.denominazione & " " & x1.InnerText
                    tabella_anagrafica1.denominazione = denominazione_str
                End If

            End If
            x1 = x.SelectSingleNode("*/CedentePrestatore/Sede/Indirizzo")
            If IsNothing(x1) = False Then
                Dim indirizzo_str = x1.InnerText
                tabella_anagrafica1.indirizzo = indirizzo_str
            End If
            x1 = x.SelectSingleNode("*/CedentePrestatore/Sede/CAP")
            If IsNothing(x1) = False Then
                Dim cap_str = x1.InnerText
                tabella_anagrafica1.cap = cap_str
            End If
            x1 = x.SelectSingleNode("*/CedentePrestatore/Sede/Comune")
            If IsNothing(x1) = False Then
                Dim citta_str = x1.InnerText
                tabella_anagrafica1.citta = citta_str
            End If
            x1 = x.SelectSingleNode("*/CedentePrestatore/Sede/Provincia")
            If IsNothing(x1) = False Then
                Dim prov_str = x1.InnerText
                tabella_anagrafica1.prov = prov_str
            End If
            tabella_anagrafica2 = New tabella_anagrafica
            manager_anag = New manager_tabella_anagrafica(stringa_di_connesione)
            tabella_anagrafica2.id_anagrafica = 0
            tabella_anagrafica2.partita_iva = Trim(tabella_anagrafica1.partita_iva)
            ' A supplier that is not found is inserted the same way importa_anagrafica does it,
            ' including the code formatting from company record 1.
            If manager_anag.partita_iva_trovata(tabella_anagrafica2) = False Then
                Dim manager_anag1 As New manager_tabella_anagrafica(stringa_di_connesione)
                tabella_anagrafica1.id_anagrafica = manager_anag1.contatore_record()

                Dim tabella_azienda1 As New tabella_azienda
                tabella_azienda1.id_azienda = 1
                Dim manager_azienda1 As New manager_tabella_azienda(stringa_di_connesione)
                tabella_azienda1 = manager_azienda1.dettagli_record(tabella_azienda1)
                If tabella_azienda1.formato_codice <> "" Then
                    tabella_anagrafica1.codice = tabella_anagrafica1.id_anagrafica.ToString(tabella_azienda1.formato_codice)
                Else
                    tabella_anagrafica1.codice = tabella_anagrafica1.id_anagrafica
                End If
                tabella_azienda1 = Nothing
                manager_azienda1 = Nothing
                tabella_anagrafica1.fornitore = True
                manager_anag1.inserimento_record(tabella_anagrafica1)
                manager_anag1 = Nothing

            Else
                ' For an existing supplier, only the stored id is taken; the freshly read name and
                ' address are not written back.
                tabella_anagrafica2 = manager_anag.dettagli_record_partita_iva(tabella_anagrafica1)
                tabella_anagrafica1.id_anagrafica = tabella_anagrafica2.id_anagrafica
            End If

            tabella_anagrafica2 = Nothing
            manager_anag = Nothing

            x = xmlDoc.DocumentElement

            x1 = x.SelectSingleNode("*/DatiGenerali/DatiGeneraliDocumento/Numero")

            tabella_riepilogo1 = New tabella_riepilogo_scadenza_pagamenti_documenti
            Dim numero_str = x1.InnerText

            x1 = x.SelectSingleNode("*/DatiGenerali/DatiGeneraliDocumento/Data")
            ' The conversion follows the current culture; the year-month-day form used in the XML
            ' parses, and unparseable text throws.
            Dim datadocumento_ard = Convert.ToDateTime(x1.InnerText)
            ' The supplier name is rebuilt with the same precedence as above, but it starts from
            ' "", so the Cognome-only case gives " B".
            x1 = x.SelectSingleNode("*/CedentePrestatore/DatiAnagrafici/Anagrafica/Denominazione")
            Dim denominazione_fornitore_str As String
            denominazione_fornitore_str = ""
            If IsNothing(x1) = False Then
                denominazione_fornitore_str = x1.InnerText
            Else
                x1 = x.SelectSingleNode("*/CedentePrestatore/DatiAnagrafici/Anagrafica/Nome")
                If IsNothing(x1) = False Then
                    denominazione_fornitore_str = x1.InnerText
                End If
                x1 = x.SelectSingleNode("*/CedentePrestatore/DatiAnagrafici/Anagrafica/Cognome")
                If IsNothing(x1) = False Then
                    denominazione_fornitore_str = denominazione_fornitore_str & " " & x1.InnerText
                End If

            End If


            ' With number "12", the description reads "Fattura n 12 del " followed by the
            ' dd/MM/yyyy document date, " di " and the supplier name.
            tabella_riepilogo1.causale_pagamento = "Fattura n " & numero_str & " del " & datadocumento_ard.ToString("dd/MM/yyyy") & " di " & denominazione_fornitore_str

            ' The tag search covers the whole document, so the details of every payment block are
            ' collected into one list.
            Dim xDoc1 As XmlNodeList = xmlDoc.GetElementsByTagName("DettaglioPagamento")
            manager_riepilogo1 = New manager_tabella_riepilogo_scadenza_pagamento_documenti(stringa_di_connesione)

            If xDoc1.Count > 0 Then


                For d As Integer = 0 To xDoc1.Count - 1
                    ' A single tabella_riepilogo1 object is reused for all details, so a detail
                    ' without DataScadenzaPagamento or ImportoPagamento keeps the previous
                    ' detail's value.
                    For i As Integer = 0 To xDoc1(d).ChildNodes.Count - 1
                        If xDoc1.Item(d).ChildNodes(i).Name = "ModalitaPagamento" Then
                            If xDoc1.Item(d).ChildNodes(i).InnerText = "MP01" Or xDoc1.Item(d).ChildNodes(i).InnerText = "MP05" Or xDoc1.Item(d).ChildNodes(i).InnerText = "MP08" Then
                            End If

                        End If
                        If xDoc1.Item(d).ChildNodes(i).Name = "DataScadenzaPagamento" Then
                            ' CDate also follows the current culture, and the date is stored back
                            ' as dd/MM/yyyy text.
                            Dim data_ard = CDate(xDoc1.Item(d).ChildNodes(i).InnerText)
                            tabella_riepilogo1.scadenza = data_ard.ToString("dd/MM/yyyy")

                        End If
                        If xDoc1.Item(d).ChildNodes(i).Name = "ImportoPagamento" Then
                            ' The dot decimal becomes a comma, so "123.45" turns into "123,45" for
                            ' cultures that use a comma as the decimal separator when the value is
                            ' converted.
                            tabella_riepilogo1.uscite = Replace(xDoc1.Item(d).ChildNodes(i).InnerText, ".", ",")
                        End If

                    Next
                    ' If no deadline has been set yet, the document date is used instead.
                    If IsDate(tabella_riepilogo1.scadenza) = False Then tabella_riepilogo1.scadenza = datadocumento_ard.ToString("dd/MM/yyyy")
                    ' The id and year come from the current fiscal-year setting, and the id is
                    ' requested again for every row.
                    tabella_riepilogo1.id_riepilogo_scadenza = manager_riepilogo1.contatore_record(My.Settings.anno_esercizio_incorso)
                    tabella_riepilogo1.anno = My.Settings.anno_esercizio_incorso
                    tabella_riepilogo1.fk_soggetto = tabella_anagrafica1.id_anagrafica
                    tabella_riepilogo1.fattura_sdi = fatturasdi
                    ' For document type TD04 a positive amount is stored as its negative, so 100
                    ' becomes -100, while zero or an already negative amount is kept.
                    If tipodocumento_str = "TD04" Then
                        If tabella_riepilogo1.uscite > 0 Then tabella_riepilogo1.uscite = tabella_riepilogo1.uscite * -1
                    End If
                    ' The success message appears once for each inserted row, so a document with
                    ' three details shows it three times.
                    If manager_riepilogo1.inserimento_record(tabella_riepilogo1) = True Then

                        MsgBox("Importazione avvenuta con successo", MsgBoxStyle.Information, "DrateZo")
                    End If
                Next
            Else

                ' Without payment details, the document total is used, or 0 when the total is also
                ' absent.
                x1 = x.SelectSingleNode("*/DatiGenerali/DatiGeneraliDocumento/ImportoTotaleDocumento")
                If IsNothing(x1) = False Then
                    tabella_riepilogo1.uscite = Replace(x1.InnerText, ".", ",")
                Else
                    tabella_riepilogo1.uscite = 0
                End If


                ' The single row falls due on the document date.
                tabella_riepilogo1.scadenza = datadocumento_ard.ToString("dd/MM/yyyy")
                tabella_riepilogo1.id_riepilogo_scadenza = manager_riepilogo1.contatore_record(My.Settings.anno_esercizio_incorso)
                tabella_riepilogo1.anno = My.Settings.anno_esercizio_incorso
                tabella_riepilogo1.fk_soggetto = tabella_anagrafica1.id_anagrafica
                tabella_riepilogo1.fattura_sdi = fatturasdi
                If tipodocumento_str = "TD04" Then
                    If tabella_riepilogo1.uscite > 0 Then tabella_riepilogo1.uscite = tabella_riepilogo1.uscite * -1
                End If
                If manager_riepilogo1.inserimento_record(tabella_riepilogo1) = True Then

                    MsgBox("Importazione avvenuta con successo", MsgBoxStyle.Information, "DrateZo")
                End If

            End If


            tabella_riepilogo1 = Nothing

            manager_riepilogo1 = Nothing
            xmlDoc = Nothing
            ' The stream must be closed here, otherwise the delete that follows would find the
            ' file still open.
            fileStream.Close()
            fileStream = Nothing

            If File.Exists(pt & "\" & nm) = True Then File.Delete(pt & "\" & nm)

        Catch ex As Exception
            ' After an error the file stays on disk, and rows already inserted by earlier loop
            ' passes are kept.
            If fileStream IsNot Nothing Then fileStream.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try


    End Sub
End Class
