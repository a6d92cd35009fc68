' Builds a CMR transport document for one document header, found by id and year, and either saves
' it as a PDF or shows it in a preview window. The header and its rows are loaded, and each row is
' copied into an in-memory DataTable that feeds a local RDLC report as the "dtsetcmr" dataset.
' Report parameters are filled from the header and from the company record with id 1. The pdf flag
' chooses between writing a fixed file and a modal preview. The allg flag changes the title and
' decides whether the referenced-document parameter "a5" is set.
Imports System.Math
Imports System.IO
Imports ixtelio
Imports System.IO.Ports
Imports System.ComponentModel
Imports licenza


Imports iTextSharp
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.xml
Partial Module Module1
    ''' <summary>
    ''' The pair id and anno selects both the header and its rows. When pdf is True the report is
    ''' written to disk; otherwise it is previewed. When allg is True the report is titled "CMR"
    ''' instead of "CMR/Ddt" and also gets the a5 reference line.
    ''' </summary>
    Public Sub stampa_cmrddt(ByVal id As Integer, ByVal anno As Integer, ByVal pdf As Boolean, ByVal allg As Boolean)
        Dim testata As New tabella_testata_documenti
        Dim manager_testata As New manager_tabella_testata_documenti(stringa_di_connesione)
        testata.id_testata = id
        testata.anno = anno
        ' dettagli_record returns the filled header built from the key fields, and that result
        ' replaces the filter object.
        testata = manager_testata.dettagli_record(testata)
        ' These column names and types must match the fields of the report's dtsetcmr dataset, or
        ' the RDLC layout cannot bind them.
        Dim dtdoc As New DataTable
        Dim contrassegni As New DataColumn("contrassegni", GetType(String))
        dtdoc.Columns.Add(contrassegni)
        Dim colli As New DataColumn("colli", GetType(String))
        dtdoc.Columns.Add(colli)
        Dim imballi As New DataColumn("imballi", GetType(String))
        dtdoc.Columns.Add(imballi)
        Dim desmerci As New DataColumn("desmerci", GetType(String))
        dtdoc.Columns.Add(desmerci)
        Dim nstatico As New DataColumn("nstatico", GetType(Double))
        dtdoc.Columns.Add(nstatico)
        Dim pesolordo As New DataColumn("pesolordo", GetType(Double))
        dtdoc.Columns.Add(pesolordo)
        Dim volume As New DataColumn("volume", GetType(Double))
        dtdoc.Columns.Add(volume)

        Dim del_dele As DataRow
        Dim manager_dele As New manager_tabella_righe_documenti(stringa_di_connesione)
        Dim dele As New List(Of tabella_righe_documenti)
        Dim filtrod As New tabella_righe_documenti


        filtrod.fk_testata = id
        filtrod.anno = anno
        ' The rows are selected by the same header id and year through fk_testata and anno.
        dele = manager_dele.elenco_record(filtrod)
        For j As Integer = 0 To dele.Count - 1
            del_dele = dtdoc.NewRow
            del_dele("contrassegni") = dele(j).codice_lotto
            ' When pallets are present, the colli cell shows pallets, the count per pallet and the
            ' total. For example, pedane 2, colli1 10 and colli 20 give "2 X10=20". Otherwise it
            ' shows only the total colli.
            If dele(j).pedane > 0 Then
                del_dele("colli") = dele(j).pedane & " X" & dele(j).colli1 & "=" & dele(j).colli
            Else
                del_dele("colli") = dele(j).colli
            End If
            del_dele("imballi") = dele(j).descrizione_imballo
            del_dele("desmerci") = dele(j).descrizione_articolo
            del_dele("nstatico") = dele(j).peso_netto
            del_dele("pesolordo") = dele(j).peso_lordo
            ' The volume column is always filled with zero.
            del_dele("volume") = 0
            dtdoc.Rows.Add(del_dele)
        Next
        Dim dett As New tabella_azienda
        Dim manager_dett As New manager_tabella_azienda(stringa_di_connesione)
        ' Company details always come from the company record with id 1.
        dett.id_azienda = 1
        dett = manager_dett.dettagli_record(dett)

        Dim rvd As New Microsoft.Reporting.WinForms.ReportViewer
        With rvd

            ' The copy count comes from the header, and CShort throws if the value does not fit in
            ' a Short.
            .PrinterSettings.Copies = CShort(testata.copie)
            .ProcessingMode = Microsoft.Reporting.WinForms.ProcessingMode.Local
            .LocalReport.DataSources.Clear()
            .LocalReport.ReportPath = Application.StartupPath & "\report\rptcmrddt.rdlc"
            .LocalReport.EnableExternalImages = True
            ' The name "dtsetcmr" must equal the dataset name defined inside rptcmrddt.rdlc.
            .LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("dtsetcmr", dtdoc))
            ' This multi-line company block is sent twice, as a1 for the sender and again as a22.
            Dim valore As String = dett.denominazione & vbCrLf & dett.indirizzo & vbCrLf & dett.cap & " " & dett.citta & " " & dett.prov & vbCrLf & "Tel: " & dett.telefono & " Fax: " & dett.fax & vbCrLf & "Email: " & dett.email & " web: " & dett.sito_web & vbCrLf & "C.F/P.Iva: " & dett.codice_fiscale & " " & dett.partita_iva
            Dim par1 As Microsoft.Reporting.WinForms.ReportParameter = New Microsoft.Reporting.WinForms.ReportParameter("a1", valore)
            .LocalReport.SetParameters(par1)
            par1 = Nothing
            Dim valore_cliente As String = testata.denominazione & vbCrLf & testata.indirizzo & vbCrLf & testata.cap & " " & testata.citta & " " & testata.prov & vbCrLf & "C.F/P.Iva: " & testata.codice_fiscale & " " & testata.partita_iva
            par1 = New Microsoft.Reporting.WinForms.ReportParameter("a2", valore_cliente)
            .LocalReport.SetParameters(par1)
            par1 = Nothing

            Dim valore_dest As String = testata.denominazione_dest & vbCrLf & testata.indirizzo_dest & vbCrLf & testata.cap_dest & " " & testata.citta_dest & " " & testata.prov_dest
            ' When a destination nation is set, a3 carries only that text, and the destination
            ' address built above is not used.
            If testata.nazione_destinazione <> "" Then
                par1 = New Microsoft.Reporting.WinForms.ReportParameter("a3", testata.nazione_destinazione)
                .LocalReport.SetParameters(par1)
                par1 = Nothing
            Else
                par1 = New Microsoft.Reporting.WinForms.ReportParameter("a3", valore_dest)
                .LocalReport.SetParameters(par1)
                par1 = Nothing
            End If

            Dim partenza As String
            ' a4 falls back in steps. It uses the header's place of departure if set. If not, it
            ' uses the company's place of departure plus the document date. If that is also empty,
            ' it uses the company city, province, ",ITALIA - " and the date, so city X and
            ' province Y give "X Y,ITALIA - " followed by the date.
            If testata.luogo_di_partenza = "" Then
                If dett.luogo_di_partenza = "" Then
                    partenza = dett.citta & " " & dett.prov & ",ITALIA - " & testata.data_documento
                Else
                    partenza = dett.luogo_di_partenza & " " & testata.data_documento
                End If
                par1 = New Microsoft.Reporting.WinForms.ReportParameter("a4", partenza)
                .LocalReport.SetParameters(par1)
                par1 = Nothing
            Else
                par1 = New Microsoft.Reporting.WinForms.ReportParameter("a4", testata.luogo_di_partenza)
                .LocalReport.SetParameters(par1)
                par1 = Nothing
            End If
            Dim doc1 As String
            ' When allg is False, a5 is never set and keeps whatever default the report defines.
            ' When True, it names the document type, number (with "/letter" if present) and date.
            If allg = True Then
                If testata.lettera = "" Then
                    doc1 = testata.numero_documento
                Else
                    doc1 = testata.numero_documento & "/" & testata.lettera
                End If
                par1 = New Microsoft.Reporting.WinForms.ReportParameter("a5", testata.descrizione_tipodoc & " n. " & doc1 & " del " & testata.data_documento)
                .LocalReport.SetParameters(par1)
                par1 = Nothing
            End If
            par1 = New Microsoft.Reporting.WinForms.ReportParameter("peddate", CStr(testata.pedane_date))
            .LocalReport.SetParameters(par1)
            par1 = Nothing
            par1 = New Microsoft.Reporting.WinForms.ReportParameter("pedrese", CStr(testata.pedane_rese))
            .LocalReport.SetParameters(par1)
            par1 = Nothing

            ' The aclass parameter is always the fixed text "I".
            par1 = New Microsoft.Reporting.WinForms.ReportParameter("aclass", "I")
            .LocalReport.SetParameters(par1)
            par1 = Nothing
            par1 = New Microsoft.Reporting.WinForms.ReportParameter("a13", testata.descrizione_cmr)
            .LocalReport.SetParameters(par1)
            par1 = Nothing

            par1 = New Microsoft.Reporting.WinForms.ReportParameter("a14", testata.descrizione_porto)
            .LocalReport.SetParameters(par1)
            par1 = Nothing

            ' a21 uses only the company's place of departure, falling back to the company city;
            ' unlike a4, it ignores the header's own place of departure.
            If dett.luogo_di_partenza = "" Then
                par1 = New Microsoft.Reporting.WinForms.ReportParameter("a21", dett.citta)
                .LocalReport.SetParameters(par1)
                par1 = Nothing

            Else
                par1 = New Microsoft.Reporting.WinForms.ReportParameter("a21", dett.luogo_di_partenza)
                .LocalReport.SetParameters(par1)
                par1 = Nothing
            End If

            par1 = New Microsoft.Reporting.WinForms.ReportParameter("a21_1", CStr(testata.data_documento))
            .LocalReport.SetParameters(par1)
            par1 = Nothing

            par1 = New Microsoft.Reporting.WinForms.ReportParameter("a22", valore)
            .LocalReport.SetParameters(par1)
            par1 = Nothing

            par1 = New Microsoft.Reporting.WinForms.ReportParameter("a16", testata.dati_trasportatore)
            .LocalReport.SetParameters(par1)
            par1 = Nothing

            par1 = New Microsoft.Reporting.WinForms.ReportParameter("a17", testata.trasportatore2)
            .LocalReport.SetParameters(par1)
            par1 = Nothing

            Dim num_doc2 As String
            num_doc2 = CStr(testata.numero_documento)
            ' The letter is appended after a slash only when it is not empty, so number 45 with
            ' letter "B" becomes "45/B".
            If testata.lettera <> "" Then num_doc2 &= "/" & testata.lettera
            ' The title prefix depends on allg: "CMR/Ddt N.° " when False and "CMR N.° " when
            ' True.
            If allg = False Then
                par1 = New Microsoft.Reporting.WinForms.ReportParameter("numero", "CMR/Ddt N.° " & num_doc2)
                .LocalReport.SetParameters(par1)
                par1 = Nothing
            Else
                par1 = New Microsoft.Reporting.WinForms.ReportParameter("numero", "CMR N.° " & num_doc2)
                .LocalReport.SetParameters(par1)
                par1 = Nothing
            End If

            ' Trailer and tractor plates are joined on the line under the label, trailer first.
            par1 = New Microsoft.Reporting.WinForms.ReportParameter("targa", "Targa/Numero d'immatricolation " & vbCrLf & testata.targa_rimorchio & " " & testata.targa_motrice)
            .LocalReport.SetParameters(par1)
            par1 = Nothing
            ' The refresh comes after every parameter is set, so the report is processed with the
            ' complete set of values.
            .RefreshReport()
            .LocalReport.DisplayName = "Documento"
            .SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
            .ZoomMode = Microsoft.Reporting.WinForms.ZoomMode.PageWidth
            .Dock = DockStyle.Fill
            .Visible = True
        End With
        ' Only the PDF path disposes the viewer here; in preview mode it stays inside the form.
        If pdf = True Then
            Dim documents As String = ""
            documents = "C:\dratezo_basedati\documento.pdf"


            ' Any earlier file at the fixed path is removed first, so each export replaces the
            ' previous one.
            If File.Exists(documents) Then
                File.Delete(documents)
            End If
            ' Render("PDF") returns the complete rendered document as one byte array, which is
            ' then written in a single call.
            Dim bytes As Byte() = rvd.LocalReport.Render("PDF")
            Dim stream As New FileStream("C:\dratezo_basedati\documento.pdf", FileMode.Create)
            stream.Write(bytes, 0, bytes.Length)
            stream.Close()
            stream.Dispose()
            rvd.Dispose()
        Else
            ' The preview form hosts the viewer, which was docked to fill and set visible above.
            ' ShowDialog blocks the caller until the preview is closed.
            Dim frm As New view_anteprima
            frm.Controls.Add(rvd)
            rvd.RefreshReport()
            frm.WindowState = FormWindowState.Maximized
            frm.ShowDialog()
        End If
    End Sub


End Module
