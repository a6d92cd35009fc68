' Stand-in for Microsoft Outlook's automation library (Microsoft.Office.Interop.Outlook, a COM
' host program that can't be had here). manager_tabella_email uses it to open a mail draft for the
' user: Application.CreateItem(olMailItem), MailItem.To/Subject/Body, Attachments.Add, Display.
' Here Display saves the draft as an .eml file (RFC 822 headers, the body and each attachment as a
' base64 MIME part, "X-Unsent: 1" so a mail program opens it as a draft to send) in the folder
' <temp>/outlook_bozze, and opens nothing. As in Outlook, where the shown draft stays open and
' takes every later change, a draft once shown rewrites its file on each change of To, Subject,
' Body or the attachments. Only the members the program calls are here.
Imports System.IO
Imports System.Text
Imports System.Globalization

Namespace Global.Microsoft.Office.Interop.Outlook

    Public Enum OlItemType
        olMailItem = 0
    End Enum

    Public Class Application
        Public Function CreateItem(ByVal ItemType As OlItemType) As MailItem
            Return New MailItem()
        End Function
    End Class

    Public Class Attachments
        Private ReadOnly pitem As MailItem
        Friend ReadOnly nomi As New List(Of String)
        Friend ReadOnly contenuti As New List(Of Byte())

        Friend Sub New(ByVal item As MailItem)
            pitem = item
        End Sub

        ''' <summary>
        ''' Copies the file into the draft, as Outlook does; a missing file is an error, as in
        ''' Outlook. DisplayName, when given, is the name the attachment shows.
        ''' </summary>
        Public Sub Add(ByVal Source As Object, Optional ByVal Type As Object = Nothing, Optional ByVal Position As Object = Nothing, Optional ByVal DisplayName As Object = Nothing)
            Dim percorso As String = CStr(Source)
            ' The program writes Windows paths: the file's name follows the last backslash, as in Outlook.
            Dim nome As String = Path.GetFileName(percorso.Replace("\"c, "/"c))
            If DisplayName IsNot Nothing AndAlso CStr(DisplayName) <> "" Then nome = CStr(DisplayName)
            contenuti.Add(File.ReadAllBytes(percorso))
            nomi.Add(nome)
            pitem.aggiorna()
        End Sub
    End Class

    Public Class MailItem
        Private pto, psubject, pbody As String
        Private ReadOnly pallegati As Attachments
        ' The draft's .eml file, Nothing until Display.
        Private pfile As String

        Private Shared ReadOnly Property cartella_bozze As String
            Get
                Return Path.Combine(Path.GetTempPath(), "outlook_bozze")
            End Get
        End Property

        Public Sub New()
            pallegati = New Attachments(Me)
        End Sub

        Public Property [To] As String
            Get
                Return pto
            End Get
            Set(ByVal value As String)
                pto = value
                aggiorna()
            End Set
        End Property

        Public Property Subject As String
            Get
                Return psubject
            End Get
            Set(ByVal value As String)
                psubject = value
                aggiorna()
            End Set
        End Property

        Public Property Body As String
            Get
                Return pbody
            End Get
            Set(ByVal value As String)
                pbody = value
                aggiorna()
            End Set
        End Property

        Public ReadOnly Property Attachments As Attachments
            Get
                Return pallegati
            End Get
        End Property

        Public Sub Display(Optional ByVal Modal As Object = Nothing)
            If pfile Is Nothing Then
                Directory.CreateDirectory(cartella_bozze)
                pfile = Path.Combine(cartella_bozze, "bozza_" & DateTime.Now.ToString("yyyyMMdd_HHmmss_fff", CultureInfo.InvariantCulture) & "_" & Guid.NewGuid().ToString("N").Substring(0, 6) & ".eml")
            End If
            scrivi()
        End Sub

        Friend Sub aggiorna()
            If pfile IsNot Nothing Then scrivi()
        End Sub

        Private Sub scrivi()
            Dim confine As String = "----=_bozza_" & Guid.NewGuid().ToString("N")
            Dim sb As New StringBuilder()
            Dim ora As DateTimeOffset = DateTimeOffset.Now
            Dim fuso As String = ora.ToString("zzz", CultureInfo.InvariantCulture).Replace(":", "")
            sb.Append("To: ").Append(intestazione(pto)).Append(vbCrLf)
            sb.Append("Subject: ").Append(intestazione(psubject)).Append(vbCrLf)
            sb.Append("Date: ").Append(ora.ToString("ddd, dd MMM yyyy HH:mm:ss ", CultureInfo.InvariantCulture)).Append(fuso).Append(vbCrLf)
            sb.Append("X-Unsent: 1").Append(vbCrLf)
            sb.Append("MIME-Version: 1.0").Append(vbCrLf)
            sb.Append("Content-Type: multipart/mixed; boundary=""").Append(confine).Append("""").Append(vbCrLf)
            sb.Append(vbCrLf)
            sb.Append("--").Append(confine).Append(vbCrLf)
            sb.Append("Content-Type: text/plain; charset=utf-8").Append(vbCrLf)
            sb.Append("Content-Transfer-Encoding: base64").Append(vbCrLf)
            sb.Append(vbCrLf)
            sb.Append(base64(Encoding.UTF8.GetBytes(If(pbody, ""))))
            For i As Integer = 0 To pallegati.nomi.Count - 1
                Dim nome As String = intestazione(pallegati.nomi(i)).Replace("""", "")
                sb.Append("--").Append(confine).Append(vbCrLf)
                sb.Append("Content-Type: application/octet-stream; name=""").Append(nome).Append("""").Append(vbCrLf)
                sb.Append("Content-Transfer-Encoding: base64").Append(vbCrLf)
                sb.Append("Content-Disposition: attachment; filename=""").Append(nome).Append("""").Append(vbCrLf)
                sb.Append(vbCrLf)
                sb.Append(base64(pallegati.contenuti(i)))
            Next
            sb.Append("--").Append(confine).Append("--").Append(vbCrLf)
            File.WriteAllText(pfile, sb.ToString(), New UTF8Encoding(False))
        End Sub

        ' Header text outside ASCII goes as an RFC 2047 encoded word.
        Private Shared Function intestazione(ByVal testo As String) As String
            testo = If(testo, "").Replace(vbCr, " ").Replace(vbLf, " ")
            For Each c As Char In testo
                If AscW(c) > 126 Then Return "=?utf-8?B?" & Convert.ToBase64String(Encoding.UTF8.GetBytes(testo)) & "?="
            Next
            Return testo
        End Function

        Private Shared Function base64(ByVal dati As Byte()) As String
            Dim testo As String = Convert.ToBase64String(dati)
            Dim sb As New StringBuilder()
            For i As Integer = 0 To testo.Length - 1 Step 76
                sb.Append(testo.Substring(i, Math.Min(76, testo.Length - i))).Append(vbCrLf)
            Next
            Return sb.ToString()
        End Function
    End Class

End Namespace
