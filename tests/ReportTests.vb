Imports System
Imports System.Collections.Generic
Imports System.Diagnostics
Imports System.IO
Imports System.Text
Imports iTextSharp.text.pdf
Imports ixtelio
Imports OfficeOpenXml
Imports Xunit

''' <summary>
''' Print and Excel export jobs through the program's own routines in Module1, with the report
''' viewer and Excel stand-ins behind them.
''' </summary>
Public Class ReportTests

    ''' <summary>All the text drawn on the PDF's pages (content streams, decoded).</summary>
    Private Shared Function testo_pdf(percorso As String) As String
        ' PdfReader numbers pages from 1, so the loop runs from 1 through NumberOfPages and
        ' appends each page's raw content stream in page order.
        Dim lettore As New PdfReader(File.ReadAllBytes(percorso))
        Dim testo As New StringBuilder
        For pagina = 1 To lettore.NumberOfPages
            ' ISO-8859-1 maps each byte to exactly one character, so the content stream bytes come
            ' through unchanged. Text shown on a page then appears as string operands in
            ' parentheses, which the assertions below look for.
            testo.Append(Encoding.GetEncoding("ISO-8859-1").GetString(lettore.GetPageContent(pagina)))
        Next
        lettore.Close()
        Return testo.ToString()
    End Function

    <Fact>
    Public Sub Sollecito_in_pdf_contiene_i_documenti_e_il_destinatario()
        ' Module1's routines read this shared connection string instead of taking a connection.
        ' Every test therefore points it at its own fresh database copy before calling them.
        qualera.Module1.stringa_di_connesione = TestDb.Connessione(TestDb.NuovaCopia())
        Dim documenti As New List(Of tabella_testata_documenti) From {
            New tabella_testata_documenti With {.descrizione_tipodoc = "Fattura", .numero_documento = 12, .data_documento = New Date(2024, 11, 5),
                                                .denominazione = "ROSSI MARIO", .totale_documento = 150.5},
            New tabella_testata_documenti With {.descrizione_tipodoc = "Fattura", .numero_documento = 13, .data_documento = New Date(2024, 11, 9),
                                                .denominazione = "BIANCHI ANNA", .totale_documento = 80}}
        ' stampa_documenti_sollecti writes to this fixed path, and the test reads the PDF back
        ' from it. Deleting any earlier file first means a PDF left by an earlier run can't
        ' satisfy the checks.
        Dim pdf = "C:\dratezo_basedati\documento.pdf"
        If File.Exists(pdf) Then File.Delete(pdf)

        qualera.Module1.stampa_documenti_sollecti(documenti, "Agente Verdi", True)

        Dim testo = testo_pdf(pdf)
        ' Because the parentheses are part of the match, the page needs a string operand that is
        ' exactly ROSSI, not just one that contains it.
        Assert.Contains("(ROSSI)", testo)
        Assert.Contains("(BIANCHI)", testo)
        ' The agent name is matched without parentheses, so it may sit inside a longer string
        ' operand.
        Assert.Contains("Agente Verdi", testo)
    End Sub

    <Fact>
    Public Sub Cmr_scrive_il_documento_nel_modello_excel()
        Dim cs = TestDb.Connessione(TestDb.NuovaCopia())
        qualera.Module1.stringa_di_connesione = cs
        ' The plain template, where the program looks for it next to the running executable.
        Dim modello = System.Windows.Forms.Application.StartupPath + "\report\cmr.xls"
        ' An empty workbook with a single sheet overwrites the template on each run. Afterwards
        ' the checked cells can hold only what stampa_cmr wrote into them.
        Using pacchetto As New ExcelPackage()
            pacchetto.Workbook.Worksheets.Add("Foglio1")
            pacchetto.SaveAs(New FileInfo(modello))
        End Using
        ' The program then opens it with EXCEL.EXE: the stand-in in stubs/Excel, on the PATH of the test run.

        Dim man As New manager_tabella_testata_documenti(cs)
        Dim doc As New tabella_testata_documenti With {.anno = 2024, .numero_documento = 31, .lettera = "B", .data_documento = New Date(2024, 11, 5),
                                                       .dati_trasportatore = "TRASPORTI SUD SRL", .targa_motrice = "AB123CD"}
        ' The id comes from contatore_record for the year before the insert. stampa_cmr is then
        ' given the same id and year so it can find this header.
        doc.id_testata = man.contatore_record(2024)
        Assert.True(man.inserimento_record(doc))

        qualera.Module1.stampa_cmr(doc.id_testata, 2024)

        Using pacchetto As New ExcelPackage(New FileInfo(modello))
            Dim foglio = pacchetto.Workbook.Worksheets(1)
            ' EPPlus cells are addressed as (row, column) from 1. Row 10, column 20 should hold
            ' the number and the letter joined by a slash, so 31 and B give 31/B.
            Assert.Equal("31/B", foglio.Cells(10, 20).Text)
            Assert.Equal("TRASPORTI SUD SRL", foglio.Cells(20, 13).Text)
            Assert.Equal("AB123CD", foglio.Cells(85, 15).Text)
        End Using
    End Sub

    <Fact>
    Public Sub Cmr_con_undici_righe_lascia_intatta_la_parte_sotto_la_merce()
        Dim cs = TestDb.Connessione(TestDb.NuovaCopia())
        qualera.Module1.stringa_di_connesione = cs
        Dim modello = System.Windows.Forms.Application.StartupPath + "\report\cmr.xls"
        Using pacchetto As New ExcelPackage()
            pacchetto.Workbook.Worksheets.Add("Foglio1")
            pacchetto.SaveAs(New FileInfo(modello))
        End Using
        Dim olio As New tabella_articoli With {.codice = "OL1", .descrizione = "OLIO EVO", .fk_idiva = 1}
        ' The article follows the same pattern as the header: its id is taken from
        ' contatore_record before inserting it.
        olio.id_prodotto = New manager_tabella_articoli(cs).contatore_record()
        Assert.True(New manager_tabella_articoli(cs).inserimento_record(olio))
        Dim man As New manager_tabella_testata_documenti(cs)
        Dim doc As New tabella_testata_documenti With {.anno = 2024, .numero_documento = 32, .data_documento = New Date(2024, 11, 5)}
        doc.id_testata = man.contatore_record(2024)
        Assert.True(man.inserimento_record(doc))
        ' Eleven goods lines: the form has room for ten (rows 50 to 59).
        Dim mng As New qualera.manager_bancadati
        ' The lines go in through manager_bancadati inside one transaction, and every insert is
        ' asserted. They are committed before stampa_cmr reads them.
        Assert.True(mng.apri_connessione())
        Assert.True(mng.inizia_transazione())
        For i = 1 To 11
            Assert.True(mng.inserimento_record_tabella_righeDocumento(New qualera.model_righeDocumenti With {.fk_testata = doc.id_testata, .anno = 2024, .id_riga = i,
                .fk_articolo = olio.id_prodotto, .descrizione_articolo = "OLIO EVO", .um = "PZ", .colli = i}))
        Next
        Assert.True(mng.conferma_transazione())
        mng.chiudi_connessione()
        ' The fields the line list reads that this insert leaves empty.
        TestDb.sql(cs, "UPDATE righe_documenti SET qta=0,fkregistro=0,fknomeclatore=0")

        qualera.Module1.stampa_cmr(doc.id_testata, 2024)

        Using pacchetto As New ExcelPackage(New FileInfo(modello))
            Dim foglio = pacchetto.Workbook.Worksheets(1)
            Assert.Equal("10", foglio.Cells(59, 7).Text)
            Assert.Equal("I", foglio.Cells(60, 7).Text)
        End Using
    End Sub

    ''' <summary>The price list prints each article's price of the list asked for (listino 2: prezzo2).</summary>
    <Fact>
    Public Sub Listino_stampa_il_prezzo_del_listino_chiesto()
        ' Dialoghi is started first so that any message box the program shows is closed rather
        ' than left waiting while the test runs.
        Dialoghi.Avvia()
        Dim articoli As New List(Of tabella_articoli) From {New tabella_articoli With {.codice = "OL1", .descrizione = "OLIO EVO", .prezzo1 = 10, .prezzo2 = 12}}
        Dim stampato As Object = Nothing
        ' The timer ticks on the UI message loop while stampa_listino runs. Every 200 ms it looks
        ' for an open view_anteprima and reads the report behind it.
        Dim anteprima As New System.Windows.Forms.Timer With {.Interval = 200}
        AddHandler anteprima.Tick, Sub()
                                       Dim v = System.Windows.Forms.Application.OpenForms.OfType(Of qualera.view_anteprima)().FirstOrDefault()
                                       If v Is Nothing Then Return
                                       ' The timer is stopped before anything else, so a later
                                       ' tick can't act on the form while it is being read and
                                       ' closed.
                                       anteprima.Stop()
                                       Dim rapporto = v.Controls.OfType(Of Microsoft.Reporting.WinForms.ReportViewer)().First().LocalReport
                                       ' This reads the prezzo column of the first row of the
                                       ' report's first data source. For listino 2 that value must
                                       ' be prezzo2 (12), not prezzo1 (10).
                                       stampato = CType(rapporto.DataSources(0).Value, DataTable).Rows(0)("prezzo")
                                       v.Close()
                                   End Sub
        anteprima.Start()

        qualera.Module1.stampa_listino(articoli, "Listino 2", 2)

        ' If the preview never opened, stampato is still Nothing and the assertion fails.
        ' Disposing the timer here stops it from polling into later tests.
        anteprima.Dispose()
        Assert.Equal(12.0, stampato)
    End Sub

End Class
