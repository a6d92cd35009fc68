' Stand-in for Microsoft.Reporting.WinForms.LocalReport (Microsoft Report Viewer, local mode), which
' is not served here. It keeps the layout path, data sources and parameters the program sets, and
' Render("PDF") writes them as a plain PDF (title, parameters, one table per data source) through
' iTextSharp.LGPLv2.Core. The .rdlc layout named by ReportPath is not read.

Imports System.IO
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Namespace Global.Microsoft.Reporting.WinForms

    Public Class LocalReport

        Public Property ReportPath As String
        Public Property DisplayName As String
        Public Property EnableExternalImages As Boolean
        Public ReadOnly Property DataSources As New ReportDataSourceCollection

        Private ReadOnly parametri As New List(Of ReportParameter)

        Public Sub SetParameters(parameter As ReportParameter)
            SetParameters(New ReportParameter() {parameter})
        End Sub

        ''' <summary>A parameter set again under the same name replaces the earlier value.</summary>
        Public Sub SetParameters(parameters As IEnumerable(Of ReportParameter))
            ' Any name is accepted here. The real LocalReport throws when a parameter is not
            ' defined in the .rdlc layout.
            For Each p In parameters
                parametri.RemoveAll(Function(x) String.Equals(x.Name, p.Name, StringComparison.OrdinalIgnoreCase))
                parametri.Add(p)
            Next
        End Sub

        Public Function Render(format As String) As Byte()
            ' Only PDF renders here. The real LocalReport also renders formats such as
            ' EXCELOPENXML, WORDOPENXML and IMAGE.
            If Not String.Equals(format, "PDF", StringComparison.OrdinalIgnoreCase) Then
                Throw New NotSupportedException("Formato di esportazione non supportato: " & format)
            End If
            Using ms As New MemoryStream
                Dim doc As New Document(PageSize.A4, 28, 28, 28, 28)
                PdfWriter.GetInstance(doc, ms)
                doc.AddTitle(If(DisplayName, nome_report()))
                doc.Open()
                doc.Add(New Paragraph(nome_report(), FontFactory.GetFont(FontFactory.HELVETICA_BOLD, 14)))
                Dim f_testo = FontFactory.GetFont(FontFactory.HELVETICA, 8)
                For Each riga In righe_parametri()
                    doc.Add(New Paragraph(riga, f_testo))
                Next
                Dim f_titolo = FontFactory.GetFont(FontFactory.HELVETICA_BOLD, 8)
                For Each ds In DataSources
                    Dim dt = tabella(ds)
                    doc.Add(New Paragraph(ds.Name, FontFactory.GetFont(FontFactory.HELVETICA_BOLD, 10)))
                    If dt Is Nothing OrElse dt.Columns.Count = 0 Then Continue For
                    Dim t As New PdfPTable(dt.Columns.Count) With {.WidthPercentage = 100, .HeaderRows = 1}
                    t.SpacingBefore = 4
                    For Each c As DataColumn In dt.Columns
                        t.AddCell(New Phrase(c.ColumnName, f_titolo))
                    Next
                    For Each r As DataRow In dt.Rows
                        For Each c As DataColumn In dt.Columns
                            t.AddCell(New Phrase(testo_valore(r(c)), f_testo))
                        Next
                    Next
                    doc.Add(t)
                Next
                doc.Close()
                Return ms.ToArray()
            End Using
        End Function

        ''' <summary>The layout's name, taken from ReportPath (either path separator).</summary>
        Friend Function nome_report() As String
            If String.IsNullOrEmpty(ReportPath) Then Return If(DisplayName, "")
            Dim nome = ReportPath.Substring(ReportPath.LastIndexOfAny(New Char() {"\"c, "/"c}) + 1)
            If nome.EndsWith(".rdlc", StringComparison.OrdinalIgnoreCase) Then nome = nome.Substring(0, nome.Length - 5)
            Return nome
        End Function

        Friend Function righe_parametri() As List(Of String)
            Dim righe As New List(Of String)
            For Each p In parametri
                Dim valori As New List(Of String)
                For Each v As String In p.Values
                    valori.Add(v)
                Next
                righe.Add(p.Name & ": " & String.Join(", ", valori))
            Next
            Return righe
        End Function

        ''' <summary>The whole content as text lines, for printing.</summary>
        Friend Function righe_testo() As List(Of String)
            Dim righe As New List(Of String) From {nome_report(), ""}
            righe.AddRange(righe_parametri())
            For Each ds In DataSources
                righe.Add("")
                righe.Add(ds.Name)
                Dim dt = tabella(ds)
                If dt Is Nothing Then Continue For
                Dim campi As New List(Of String)
                For Each c As DataColumn In dt.Columns
                    campi.Add(c.ColumnName)
                Next
                righe.Add(String.Join(vbTab, campi))
                For Each r As DataRow In dt.Rows
                    campi.Clear()
                    For Each c As DataColumn In dt.Columns
                        campi.Add(testo_valore(r(c)))
                    Next
                    righe.Add(String.Join(vbTab, campi))
                Next
            Next
            Return righe
        End Function

        Private Shared Function tabella(ds As ReportDataSource) As DataTable
            ' Only a DataTable value gets a table here. A DataView, BindingSource or object list,
            ' which the real report binds, gives just the source's name.
            Return TryCast(ds.Value, DataTable)
        End Function

        Private Shared Function testo_valore(v As Object) As String
            If v Is Nothing OrElse IsDBNull(v) Then Return ""
            If TypeOf v Is Byte() Then Return ""
            Return Convert.ToString(v)
        End Function

    End Class

End Namespace
