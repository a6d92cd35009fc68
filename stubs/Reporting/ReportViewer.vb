' Stand-in for Microsoft.Reporting.WinForms.ReportViewer (Microsoft Report Viewer, local mode),
' which is not served here. It needs no .rdlc layout: it shows plainly what the program handed to
' the report (the report name, the parameters as text, one grid per data source), prints the same
' content through the standard PrintDialog, and LocalReport.Render("PDF") writes it as a plain PDF.

Imports System.Drawing.Printing

Namespace Global.Microsoft.Reporting.WinForms

    Public Enum ProcessingMode
        Local = 0
    End Enum

    Public Enum DisplayMode
        Normal = 0
        PrintLayout = 1
    End Enum

    Public Enum ZoomMode
        Percent = 0
        PageWidth = 1
        FullPage = 2
    End Enum

    Public Class RenderingCompleteEventArgs
        Inherits EventArgs

        Public ReadOnly Property Exception As Exception

        Public Sub New(exception As Exception)
            Me.Exception = exception
        End Sub
    End Class

    Public Class ReportViewer
        Inherits UserControl

        Public ReadOnly Property LocalReport As New LocalReport
        Public Property ProcessingMode As ProcessingMode = ProcessingMode.Local
        Public Property ZoomMode As ZoomMode = ZoomMode.Percent
        Public Property PrinterSettings As New PrinterSettings

        Public Event RenderingComplete As EventHandler(Of RenderingCompleteEventArgs)

        Private ReadOnly pannello As New Panel With {.Dock = DockStyle.Fill, .AutoScroll = True}
        Private ReadOnly timer_resa As New Timer With {.Interval = 50}
        Private modalita As DisplayMode = DisplayMode.Normal

        ' Printing state: the lines still to print.
        Private righe_stampa As List(Of String)
        Private indice_stampa As Integer

        Public Sub New()
            Me.Controls.Add(pannello)
            AddHandler timer_resa.Tick, AddressOf resa_completata
        End Sub

        Public Sub SetDisplayMode(mode As DisplayMode)
            modalita = mode
        End Sub

        ''' <summary>
        ''' Shows the report content, then raises RenderingComplete once control returns to the
        ''' message loop, as the real viewer renders in the background.
        ''' </summary>
        Public Sub RefreshReport()
            pannello.SuspendLayout()
            pannello.Controls.Clear()
            ' Docked Top controls stack in reverse order of addition: the last added is on top.
            For i = LocalReport.DataSources.Count - 1 To 0 Step -1
                Dim ds = LocalReport.DataSources(i)
                Dim righe = If(TypeOf ds.Value Is DataTable, DirectCast(ds.Value, DataTable).Rows.Count, 0)
                Dim griglia As New DataGridView With {
                    .Dock = DockStyle.Top, .Height = Math.Min(400, 30 + 22 * (righe + 1)), .ReadOnly = True, .AllowUserToAddRows = False,
                    .AllowUserToDeleteRows = False, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells,
                    .DataSource = ds.Value}
                pannello.Controls.Add(griglia)
                pannello.Controls.Add(New Label With {.Dock = DockStyle.Top, .AutoSize = True, .Text = ds.Name,
                                      .Font = New Font(Me.Font, FontStyle.Bold)})
            Next
            pannello.Controls.Add(New Label With {.Dock = DockStyle.Top, .AutoSize = True,
                                  .Text = String.Join(vbCrLf, LocalReport.righe_parametri())})
            pannello.Controls.Add(New Label With {.Dock = DockStyle.Top, .AutoSize = True,
                                  .Text = LocalReport.nome_report(),
                                  .Font = New Font(Me.Font.FontFamily, 14, FontStyle.Bold)})
            pannello.ResumeLayout()
            timer_resa.Stop()
            timer_resa.Start()
        End Sub

        Private Sub resa_completata(sender As Object, e As EventArgs)
            timer_resa.Stop()
            RaiseEvent RenderingComplete(Me, New RenderingCompleteEventArgs(Nothing))
        End Sub

        ''' <summary>Asks for a printer and prints the report content on it.</summary>
        Public Function PrintDialog() As DialogResult
            Using documento As New PrintDocument, dialogo As New System.Windows.Forms.PrintDialog
                documento.PrinterSettings = Me.PrinterSettings
                documento.DocumentName = If(LocalReport.DisplayName, LocalReport.nome_report())
                dialogo.Document = documento
                dialogo.UseEXDialog = True
                Dim risposta = dialogo.ShowDialog()
                If risposta = DialogResult.OK Then
                    righe_stampa = LocalReport.righe_testo()
                    indice_stampa = 0
                    AddHandler documento.PrintPage, AddressOf stampa_pagina
                    documento.Print()
                End If
                Return risposta
            End Using
        End Function

        Private Sub stampa_pagina(sender As Object, e As PrintPageEventArgs)
            Using carattere As New Font("Courier New", 8)
                Dim altezza = carattere.GetHeight(e.Graphics)
                Dim y As Single = e.MarginBounds.Top
                While indice_stampa < righe_stampa.Count AndAlso y + altezza <= e.MarginBounds.Bottom
                    e.Graphics.DrawString(righe_stampa(indice_stampa), carattere, Brushes.Black, e.MarginBounds.Left, y)
                    y += altezza
                    indice_stampa += 1
                End While
            End Using
            e.HasMorePages = indice_stampa < righe_stampa.Count
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then timer_resa.Dispose()
            MyBase.Dispose(disposing)
        End Sub

    End Class

End Namespace
