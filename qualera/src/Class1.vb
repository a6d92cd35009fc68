Imports iTextSharp.text.pdf

''' <summary>
''' Page events of the movement list PDF (view_lista_movimenti_magazzino): each page starts with the
''' heading (descrizione, then the captions of the paid and evaded filters when they are set) and
''' ends with its page number in the bottom margin.
''' </summary>
Public Class Class1
    Inherits PdfPageEventHelper

    Public Property descrizione As String
    Public Property pagato As Boolean
    Public Property fatturato As Boolean

    Public Overrides Sub OnStartPage(ByVal writer As PdfWriter, ByVal document As iTextSharp.text.Document)
        Dim testo As String = descrizione
        If pagato Then testo = testo & vbNewLine & "Stato Pagato"
        If fatturato Then testo = testo & vbNewLine & "Ric. per Mov.Evasi"
        document.Add(New iTextSharp.text.Paragraph(testo, New iTextSharp.text.Font(iTextSharp.text.Font.TIMES_ROMAN, 10, iTextSharp.text.Font.BOLD)))
    End Sub

    Public Overrides Sub OnEndPage(ByVal writer As PdfWriter, ByVal document As iTextSharp.text.Document)
        Dim piede As New iTextSharp.text.Phrase("Pagina " & writer.PageNumber, New iTextSharp.text.Font(iTextSharp.text.Font.TIMES_ROMAN, 7))
        ColumnText.ShowTextAligned(writer.DirectContent, iTextSharp.text.Element.ALIGN_RIGHT, piede, document.Right, 3, 0)
    End Sub

End Class
