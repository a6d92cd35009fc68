' Stand-in for Microsoft Excel automation (COM "Excel.Application", Microsoft.Office.Interop.Excel),
' which cannot be had here. The program reaches it late-bound through CreateObject("Excel.Application"):
' Mono's Microsoft.VisualBasic finds the class below by its ProgId attribute among the program's
' assemblies. Only the members the program calls are here; workbooks are real .xlsx files read and
' written through EPPlus, and PrintOut prints the sheet's cells through the standard PrintDocument.

Imports System.Drawing.Printing
Imports System.IO
Imports System.Runtime.InteropServices
Imports OfficeOpenXml
Imports OfficeOpenXml.Style

Namespace Global.Microsoft.Office.Interop.Excel

    Public Enum XlHAlign
        xlHAlignGeneral = 1
        xlHAlignLeft = -4131
        xlHAlignRight = -4152
    End Enum

    <ProgId("Excel.Application")>
    Public Class Application

        Public ReadOnly Property Workbooks As New Workbooks

        ''' <summary>Whether Excel asks before closing an unsaved workbook; this stand-in never asks.</summary>
        Public Property DisplayAlerts As Boolean = True

        ''' <summary>Ends the instance: workbooks still open are closed without saving.</summary>
        Public Sub Quit()
            For Each wb In Workbooks.aperte.ToArray()
                wb.Close(False)
            Next
        End Sub

    End Class

    Public Class Workbooks

        Friend ReadOnly aperte As New List(Of Workbook)

        Public Function Open(Filename As String) As Workbook
            If Not File.Exists(Filename) Then
                ' A missing file raises FileNotFoundException in this stub, whereas real Excel
                ' automation reports a COMException. Handlers written for one do not catch the
                ' other.
                Throw New FileNotFoundException("Impossibile trovare il file " & Filename, Filename)
            End If
            Dim wb As New Workbook(Me, New ExcelPackage(New FileInfo(Filename)))
            aperte.Add(wb)
            Return wb
        End Function

    End Class

    Public Class Workbook

        Private ReadOnly libri As Workbooks
        Private pacchetto As ExcelPackage

        Friend Sub New(libri As Workbooks, pacchetto As ExcelPackage)
            Me.libri = libri
            Me.pacchetto = pacchetto
        End Sub

        ''' <summary>A sheet by position (from 1) or by name.</summary>
        Public ReadOnly Property Worksheets(Index As Object) As Worksheet
            Get
                Dim ws As ExcelWorksheet
                If TypeOf Index Is String Then
                    ws = pacchetto.Workbook.Worksheets(CStr(Index))
                Else
                    ws = pacchetto.Workbook.Worksheets(CInt(Index))
                End If
                ' An unknown sheet gives ArgumentException in this stub, where real Excel raises a
                ' COMException.
                If ws Is Nothing Then Throw New ArgumentException("Indice non valido: " & CStr(Index))
                Return New Worksheet(ws)
            End Get
        End Property

        ''' <summary>Closes the workbook, writing it back to its file when SaveChanges is True.</summary>
        Public Sub Close(Optional SaveChanges As Object = Nothing)
            ' A second Close returns quietly here, while a closed real Excel workbook object
            ' raises a COM error when used.
            If pacchetto Is Nothing Then Return
            ' With SaveChanges omitted and DisplayAlerts on, real Excel asks the user about
            ' unsaved changes. Here they are discarded without asking.
            If SaveChanges IsNot Nothing AndAlso CBool(SaveChanges) Then pacchetto.Save()
            pacchetto.Dispose()
            pacchetto = Nothing
            libri.aperte.Remove(Me)
        End Sub

    End Class

    Public Class Worksheet

        Friend ReadOnly foglio As ExcelWorksheet

        Friend Sub New(foglio As ExcelWorksheet)
            Me.foglio = foglio
        End Sub

        Public ReadOnly Property PageSetup As New PageSetup(Me)

        ''' <summary>Cells(r, c) gives the cell as a Range; Cells(r, c) = x sets its value.</summary>
        Public Property Cells(RowIndex As Integer, ColumnIndex As Integer) As Object
            Get
                Return New Range(foglio.Cells(RowIndex, ColumnIndex))
            End Get
            Set(value As Object)
                Global.Microsoft.Office.Interop.Excel.Range.scrivi(foglio.Cells(RowIndex, ColumnIndex), value)
            End Set
        End Property

        ''' <summary>Range("A1"), Range("A1:C3") or Range(cell1, cell2).</summary>
        Public Function Range(Cell1 As Object, Optional Cell2 As Object = Nothing) As Range
            Dim inizio = If(TypeOf Cell1 Is Range, DirectCast(Cell1, Range).celle, foglio.Cells(CStr(Cell1)))
            If Cell2 Is Nothing Then Return New Range(inizio)
            Dim fine = If(TypeOf Cell2 Is Range, DirectCast(Cell2, Range).celle, foglio.Cells(CStr(Cell2)))
            Return New Range(foglio.Cells(Math.Min(inizio.Start.Row, fine.Start.Row), Math.Min(inizio.Start.Column, fine.Start.Column),
                                          Math.Max(inizio.End.Row, fine.End.Row), Math.Max(inizio.End.Column, fine.End.Column)))
        End Function

        ' Printing state: the pages of text lines and the next page to print.
        Private pagine As List(Of List(Of String))
        Private pagina_corrente As Integer
        Private ultima_pagina As Integer

        ''' <summary>
        ''' Prints the used cells, one text line per sheet row, on ActivePrinter (the default printer
        ''' when empty). From/To choose the pages.
        ''' </summary>
        Public Sub PrintOut(Optional From As Object = Nothing, Optional [To] As Object = Nothing, Optional Copies As Object = Nothing,
                            Optional Preview As Object = Nothing, Optional ActivePrinter As Object = Nothing)
            Using documento As New PrintDocument
                documento.DocumentName = foglio.Name
                If ActivePrinter IsNot Nothing AndAlso CStr(ActivePrinter) <> "" Then documento.PrinterSettings.PrinterName = CStr(ActivePrinter)
                If Copies IsNot Nothing Then documento.PrinterSettings.Copies = CShort(Copies)
                ' Top and bottom are fixed at 50 hundredths of an inch rather than taken from the
                ' sheet's own margins, as Excel does. The side margins convert points to
                ' hundredths, e.g. 36 pt × 100 / 72 = 50.
                documento.DefaultPageSettings.Margins = New Margins(CInt(PageSetup.LeftMargin * 100 / 72), CInt(PageSetup.RightMargin * 100 / 72), 50, 50)
                pagine = Nothing
                pagina_corrente = If(From Is Nothing, 1, CInt(From))
                ultima_pagina = If([To] Is Nothing, Integer.MaxValue, CInt([To]))
                AddHandler documento.PrintPage, AddressOf stampa_pagina
                If Preview IsNot Nothing AndAlso CBool(Preview) Then
                    Using anteprima As New PrintPreviewDialog With {.Document = documento}
                        anteprima.ShowDialog()
                    End Using
                Else
                    documento.Print()
                End If
            End Using
        End Sub

        Private Sub stampa_pagina(sender As Object, e As PrintPageEventArgs)
            Using carattere As New System.Drawing.Font("Arial", 9)
                Dim altezza = carattere.GetHeight(e.Graphics)
                If pagine Is Nothing Then
                    pagine = impagina(Math.Max(1, CInt(Math.Floor(e.MarginBounds.Height / altezza))))
                    pagina_corrente = Math.Max(1, Math.Min(pagina_corrente, pagine.Count))
                End If
                Dim y As Single = e.MarginBounds.Top
                For Each riga In pagine(pagina_corrente - 1)
                    ' Each line is drawn without wrapping, so text past the right margin is cut
                    ' off. Excel instead prints wide sheets across further pages.
                    e.Graphics.DrawString(riga, carattere, System.Drawing.Brushes.Black, e.MarginBounds.Left, y)
                    y += altezza
                Next
            End Using
            pagina_corrente += 1
            e.HasMorePages = pagina_corrente <= pagine.Count AndAlso pagina_corrente <= ultima_pagina
        End Sub

        ''' <summary>The used cells as text lines (cells of a row joined by two spaces), split in pages.</summary>
        Private Function impagina(righe_per_pagina As Integer) As List(Of List(Of String))
            Dim righe As New List(Of String)
            If foglio.Dimension IsNot Nothing Then
                For r = foglio.Dimension.Start.Row To foglio.Dimension.End.Row
                    Dim testi As New List(Of String)
                    For c = foglio.Dimension.Start.Column To foglio.Dimension.End.Column
                        Dim t = foglio.Cells(r, c).Text
                        ' Empty cells are skipped, so values shift left and columns do not line up
                        ' as they do on an Excel printout.
                        If t <> "" Then testi.Add(t)
                    Next
                    righe.AddRange(String.Join("  ", testi).Replace(vbCrLf, vbLf).Split(CChar(vbLf)))
                Next
            End If
            Dim risultato As New List(Of List(Of String))
            For i = 0 To Math.Max(righe.Count - 1, 0) Step righe_per_pagina
                risultato.Add(righe.Skip(i).Take(righe_per_pagina).ToList())
            Next
            Return risultato
        End Function

    End Class

    Public Class PageSetup

        Private ReadOnly foglio As Worksheet

        Friend Sub New(foglio As Worksheet)
            Me.foglio = foglio
        End Sub

        ''' <summary>Left margin in points (kept in the file in inches).</summary>
        Public Property LeftMargin As Double
            Get
                Return CDbl(foglio.foglio.PrinterSettings.LeftMargin) * 72
            End Get
            Set(value As Double)
                foglio.foglio.PrinterSettings.LeftMargin = CDec(value / 72)
            End Set
        End Property

        ''' <summary>Right margin in points (kept in the file in inches).</summary>
        Public Property RightMargin As Double
            Get
                Return CDbl(foglio.foglio.PrinterSettings.RightMargin) * 72
            End Get
            Set(value As Double)
                foglio.foglio.PrinterSettings.RightMargin = CDec(value / 72)
            End Set
        End Property

    End Class

    Public Class Range

        Friend ReadOnly celle As ExcelRange

        Friend Sub New(celle As ExcelRange)
            Me.celle = celle
        End Sub

        Public Property Value As Object
            Get
                Return celle.Value
            End Get
            Set(value As Object)
                scrivi(celle, value)
            End Set
        End Property

        ''' <summary>Writes a value as Excel does: Nothing/DBNull empties the cell, a date gets a date format.</summary>
        Friend Shared Sub scrivi(celle As ExcelRange, valore As Object)
            If valore Is Nothing OrElse IsDBNull(valore) Then
                celle.Value = Nothing
                Return
            End If
            celle.Value = valore
            If TypeOf valore Is Date AndAlso celle.Style.Numberformat.Format = "General" Then
                celle.Style.Numberformat.Format = If(CDate(valore).TimeOfDay = TimeSpan.Zero, "dd/mm/yyyy", "dd/mm/yyyy hh:mm")
            End If
        End Sub

        Public ReadOnly Property Font As New Font(Me)

        Public Property HorizontalAlignment As XlHAlign
            Get
                ' Center and other alignments read back as xlHAlignGeneral, where Excel returns
                ' their own constants.
                Select Case celle.Style.HorizontalAlignment
                    Case ExcelHorizontalAlignment.Left : Return XlHAlign.xlHAlignLeft
                    Case ExcelHorizontalAlignment.Right : Return XlHAlign.xlHAlignRight
                    Case Else : Return XlHAlign.xlHAlignGeneral
                End Select
            End Get
            Set(value As XlHAlign)
                Select Case value
                    Case XlHAlign.xlHAlignLeft : celle.Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
                    Case XlHAlign.xlHAlignRight : celle.Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
                    Case Else : celle.Style.HorizontalAlignment = ExcelHorizontalAlignment.General
                End Select
            End Set
        End Property

        Public Property NumberFormat As String
            Get
                Return celle.Style.Numberformat.Format
            End Get
            Set(value As String)
                celle.Style.Numberformat.Format = value
            End Set
        End Property

        ''' <summary>Width of the range's columns, in characters.</summary>
        Public Property ColumnWidth As Double
            Get
                ' For columns of different widths, this returns the first column's width, whereas
                ' Excel returns Null.
                Return celle.Worksheet.Column(celle.Start.Column).Width
            End Get
            Set(value As Double)
                For c = celle.Start.Column To celle.End.Column
                    celle.Worksheet.Column(c).Width = value
                Next
            End Set
        End Property

        ''' <summary>Height of the range's rows, in points.</summary>
        Public Property RowHeight As Double
            Get
                ' Likewise this returns the first row's height, where Excel gives Null for rows of
                ' differing heights.
                Return celle.Worksheet.Row(celle.Start.Row).Height
            End Get
            Set(value As Double)
                For r = celle.Start.Row To celle.End.Row
                    celle.Worksheet.Row(r).Height = value
                Next
            End Set
        End Property

        Public Sub Merge()
            celle.Merge = True
        End Sub

    End Class

    Public Class Font

        Private ReadOnly intervallo As Range

        Friend Sub New(intervallo As Range)
            Me.intervallo = intervallo
        End Sub

        Public Property Bold As Boolean
            Get
                Return intervallo.celle.Style.Font.Bold
            End Get
            Set(value As Boolean)
                intervallo.celle.Style.Font.Bold = value
            End Set
        End Property

    End Class

End Namespace
