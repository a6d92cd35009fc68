Imports ixtelio
Imports ixtelio.GestioneDocumenti
Imports Microsoft.Reporting.WinForms
Imports System.IO
Imports System.Drawing.Image

Partial Module Module1

    ''' <summary>
    ''' Module-level fields are shared application state: any form or routine in the program can
    ''' read and replace these values without going through a setter.
    ''' </summary>
    Public info_azienda_globale As New model_azienda
    Public info_account As New tabella_account

    Public n_view_lista_timbrature As view_lista_timbrature
    Public ultimo_id_anagrafica As Integer
    Public ultimo_id_lotto As String
    Public view_mn As view_menu

    Public testata_form As String = "ObteVia Gestionale"

    ''' <summary>
    ''' This one is an auto-property rather than a field, so a new tabella_azienda instance already
    ''' exists when the module is first used.
    ''' </summary>
    Public Property idaziendagenerale As New tabella_azienda

    Private info_testata As tabella_testata_documenti

    Public foglio_stile_1 As Boolean
    Public infpag_generale As tabella_riepilogo_scadenza_pagamenti_documenti
    Public avvio_lista_pagamenti As Boolean
    Public piva_licenza As String
    Public abbonamento_licenza As String
    Public scadenza_licenza As String
    Public magazzino_licenza As String
    Public pagamenti_licenza As String
    Public fondipendenti_licenza As String
    Public lotti_licenza As String
    Public imballi_licenza As String
    Public intrastat_licenza As String
    Public dipendenti_licenza As String
    Public demo_licenza As String
    Public fdoc As view_lista_documenti

    Private stampadir As Boolean
    Public path_destination_file As String


    ''' <summary>
    ''' Returns the encoded bytes of an image. It saves using the image's own RawFormat, so an image
    ''' loaded from a PNG file comes back as PNG bytes that byteArrayToImage can decode again.
    ''' </summary>
    Public Function imgToByteArray(ByVal img As Image) As Byte()
        Using mStream As New MemoryStream()
            ' The stream is disposed when the Using block ends, but ToArray still returns a copy
            ' of the bytes written.
            img.Save(mStream, img.RawFormat)
            Return mStream.ToArray()
        End Using
    End Function

    ''' <summary>
    ''' Inverse of imgToByteArray: it decodes the bytes into an Image through a MemoryStream wrapped
    ''' directly around the caller's array.
    ''' </summary>
    Public Function byteArrayToImage(ByVal byteArrayIn As Byte()) As Image
        ' the stream must stay open for the lifetime of the image
        Dim mStream As New MemoryStream(byteArrayIn)
        Return Image.FromStream(mStream)
    End Function

    ''' <summary>
    ''' Loads an image from a fixed path, converts it to bytes and decodes it back, a round trip
    ''' through imgToByteArray and byteArrayToImage; Image.FromFile throws if the file is absent.
    ''' </summary>
    Private Sub immagine_vedi()
        Dim pippo As Image
        pippo = Image.FromFile("d:\bank-copy.png")
        Dim _buffer As Byte() = imgToByteArray(pippo)
        Dim img As Image

        img = byteArrayToImage(_buffer)

    End Sub

    Public Sub ProceduraOk()
        MsgBox("Operazione avvenuta con successo", vbInformation, "DrateZo")
    End Sub

    Public Sub ProceduraKO()
        MsgBox("Operazione non avvenuta con successo", vbCritical, "DrateZo")
    End Sub

    ''' <summary>
    ''' Prints a payment schedule. Each entry becomes one row of data, amount and note, the table is
    ''' bound to rpt_rate.rdlc, the four text parameters are set, and the viewer is shown maximised
    ''' in a modal preview window.
    ''' </summary>
    Public Sub stampa_rate(objlst As List(Of tabella_riepilogo_scadenza_pagamenti_documenti), intestazione As String, mittente As String, spettabile As String, informativa As String)
        ' The column names and types must match the fields that the report's data set expects.
        Dim dt As New DataTable
        Dim col As New DataColumn("data", GetType(Date))
        dt.Columns.Add(col)
        col = New DataColumn("importo", GetType(Double))
        dt.Columns.Add(col)
        col = New DataColumn("commento", GetType(String))
        dt.Columns.Add(col)
        For i = 0 To objlst.Count - 1
            Dim curRow As DataRow
            curRow = dt.NewRow()
            Dim dt_data_sca As Date
            ' CDate converts scadenza using the current culture and throws if the value cannot be
            ' read as a date, which stops the whole print.
            dt_data_sca = CDate(objlst.Item(i).scadenza)
            curRow("data") = dt_data_sca
            curRow("importo") = objlst.Item(i).importo
            curRow("commento") = objlst.Item(i).annotazione
            dt.Rows.Add(curRow)
        Next

        Dim ctlReportViewer As New ReportViewer

        With ctlReportViewer
            .ProcessingMode = ProcessingMode.Local
            .LocalReport.DataSources.Clear()
            ' The report file is resolved relative to the executable's folder, so a report
            ' subfolder must exist next to it.
            .LocalReport.ReportPath = Application.StartupPath & "\report\rpt_rate.rdlc"
            ' The name "dtsetrate" must equal the data set name declared inside the .rdlc file, or
            ' the report finds no data.
            .LocalReport.DataSources.Add(New ReportDataSource("dtsetrate", dt))
            .RefreshReport()
        End With

        Dim param As ReportParameter

        ' Each SetParameters call sets one parameter; every name used must be declared as a
        ' parameter in the report definition.
        param = New ReportParameter("intestazione", intestazione)
        ctlReportViewer.LocalReport.SetParameters(param)
        param = Nothing

        param = New ReportParameter("mittente", mittente)
        ctlReportViewer.LocalReport.SetParameters(param)
        param = Nothing

        param = New ReportParameter("infomativa", informativa)
        ctlReportViewer.LocalReport.SetParameters(param)
        param = Nothing

        param = New ReportParameter("spettabile", spettabile)
        ctlReportViewer.LocalReport.SetParameters(param)
        param = Nothing

        ' This refresh runs after all parameters are set, so the rendered output shows their
        ' values rather than those from the first refresh.
        ctlReportViewer.RefreshReport()


        ctlReportViewer.LocalReport.DisplayName = "Documento"
        ctlReportViewer.SetDisplayMode(DisplayMode.PrintLayout)
        ctlReportViewer.ZoomMode = ZoomMode.PageWidth
        ctlReportViewer.Dock = DockStyle.Fill
        ctlReportViewer.Visible = True

        ' The viewer fills the preview form. ShowDialog blocks until the user closes it, and the
        ' form is then disposed together with the viewer it contains.
        Dim v_ant As New view_anteprima
        v_ant.Controls.Add(ctlReportViewer)
        ctlReportViewer.RefreshReport()
        v_ant.WindowState = FormWindowState.Maximized
        v_ant.ShowDialog()
        v_ant.Dispose()
    End Sub

    ''' <summary>
    ''' Same pipeline as stampa_rate, for milling records: one row per warehouse movement, bound as
    ''' "dtsetmoliture" to rpt_moliture.rdlc, with the warehouse name and the start-date text passed
    ''' as parameters.
    ''' </summary>
    Public Sub stampa_moliture(objlst As List(Of tabella_movimenti_magazzino), magz As String, dal As String)

        ' colonne report
        Dim dt As New DataTable
        Dim col As New DataColumn("nmol", GetType(String))
        dt.Columns.Add(col)
        col = New DataColumn("dataing", GetType(Date))
        dt.Columns.Add(col)
        col = New DataColumn("datamol", GetType(Date))
        dt.Columns.Add(col)
        col = New DataColumn("denominazione", GetType(String))
        dt.Columns.Add(col)
        col = New DataColumn("qtaolive", GetType(Double))
        dt.Columns.Add(col)
        col = New DataColumn("qtaolio", GetType(Double))
        dt.Columns.Add(col)
        col = New DataColumn("qtasansa", GetType(Double))
        dt.Columns.Add(col)
        col = New DataColumn("qtaacqua", GetType(Double))
        dt.Columns.Add(col)
        col = New DataColumn("rec", GetType(String))
        dt.Columns.Add(col)

        For i = 0 To objlst.Count - 1
            Dim curRow As DataRow
            curRow = dt.NewRow()
            curRow("nmol") = objlst.Item(i).riferimento_codice_molitura
            ' data_operazione is assigned directly and the Date column converts it, while
            ' data_molitura below goes through CDate first.
            curRow("dataing") = objlst.Item(i).data_operazione
            Dim datam As Date = CDate(objlst.Item(i).data_molitura)
            curRow("datamol") = datam
            curRow("denominazione") = objlst.Item(i).denominazione_anagrafica
            ' The olive quantity is taken from the movement's carico value.
            curRow("qtaolive") = objlst.Item(i).carico
            curRow("qtaolio") = objlst.Item(i).qta_olio
            curRow("qtasansa") = objlst.Item(i).qta_sansa
            curRow("qtaacqua") = objlst.Item(i).qta_acqua
            curRow("rec") = objlst.Item(i).recipiente_molitura
            dt.Rows.Add(curRow)
        Next

        Dim viewp As New ReportViewer

        With viewp
            .ProcessingMode = ProcessingMode.Local
            .LocalReport.DataSources.Clear()
            .LocalReport.ReportPath = Application.StartupPath & "\report\rpt_moliture.rdlc"
            .LocalReport.DataSources.Add(New ReportDataSource("dtsetmoliture", dt))
            .RefreshReport()
        End With

        Dim param As ReportParameter

        param = New ReportParameter("magazzino", magz)
        viewp.LocalReport.SetParameters(param)
        param = Nothing

        param = New ReportParameter("dal", dal)
        viewp.LocalReport.SetParameters(param)
        param = Nothing

        viewp.RefreshReport()
        viewp.LocalReport.DisplayName = "Moliture"
        viewp.SetDisplayMode(DisplayMode.PrintLayout)
        viewp.ZoomMode = ZoomMode.PageWidth
        viewp.Dock = DockStyle.Fill
        viewp.Visible = True

        Dim v_ant As New view_anteprima
        v_ant.Controls.Add(viewp)
        viewp.RefreshReport()
        v_ant.WindowState = FormWindowState.Maximized
        v_ant.ShowDialog()
        v_ant.Dispose()

    End Sub

    ''' <summary>
    ''' Builds the mill traceability report. Each movement becomes one row carrying its operation
    ''' code, dates, quantities, document number, source and destination containers and running
    ''' balance; the table is bound to rpt_tracc_frantoio.rdlc, and the company and traceability
    ''' descriptions are passed as parameters.
    ''' </summary>
    Public Sub stampa_tracciabilita_frantoio(lst_documenti As List(Of tabella_movimenti_magazzino), dsaz As String, dstrac As String)

        ' colonne report
        Dim dt As New DataTable
        Dim col As New DataColumn("nop", GetType(String))
        dt.Columns.Add(col)
        col = New DataColumn("datac", GetType(Date))
        dt.Columns.Add(col)
        col = New DataColumn("datam", GetType(Date))
        dt.Columns.Add(col)
        col = New DataColumn("denominazione", GetType(String))
        dt.Columns.Add(col)
        col = New DataColumn("qtaolive", GetType(Double))
        dt.Columns.Add(col)
        col = New DataColumn("qtaolio", GetType(Double))
        dt.Columns.Add(col)
        col = New DataColumn("ndoc", GetType(String))
        dt.Columns.Add(col)
        col = New DataColumn("rec", GetType(String))
        dt.Columns.Add(col)
        col = New DataColumn("recdest", GetType(String))
        dt.Columns.Add(col)
        col = New DataColumn("saldo", GetType(Double))
        dt.Columns.Add(col)

        For i = 0 To lst_documenti.Count - 1
            Dim curRow As DataRow
            curRow = dt.NewRow()
            curRow("nop") = lst_documenti.Item(i).cod_operazione_causale
            curRow("datac") = lst_documenti.Item(i).data_operazione
            curRow("datam") = lst_documenti.Item(i).data_molitura
            curRow("denominazione") = lst_documenti.Item(i).denominazione_anagrafica
            curRow("qtaolive") = lst_documenti.Item(i).carico
            curRow("qtaolio") = lst_documenti.Item(i).qta_olio
            curRow("ndoc") = lst_documenti.Item(i).numero_documento
            curRow("rec") = lst_documenti.Item(i).descrizione_recipiente
            curRow("recdest") = lst_documenti.Item(i).descrizione_recipiente_destinazione
            ' The saldo column takes the movement's giacenza, the stock level, in whatever order
            ' the caller supplied the list.
            curRow("saldo") = lst_documenti.Item(i).giacenza
            dt.Rows.Add(curRow)
        Next

        Dim viewp As New ReportViewer

        With viewp
            .ProcessingMode = ProcessingMode.Local
            .LocalReport.DataSources.Clear()
            .LocalReport.ReportPath = Application.StartupPath & "\report\rpt_tracc_frantoio.rdlc"
            .LocalReport.DataSources.Add(New ReportDataSource("dtsettracfrantoio", dt))
            .RefreshReport()
        End With

        Dim param As ReportParameter

        param = New ReportParameter("descaz", dsaz)
        viewp.LocalReport.SetParameters(param)
        param = Nothing

        param = New ReportParameter("desctracc", dstrac)
        viewp.LocalReport.SetParameters(param)
        param = Nothing


        viewp.RefreshReport()
        viewp.LocalReport.DisplayName = "Anteprima"
        viewp.SetDisplayMode(DisplayMode.PrintLayout)
        viewp.ZoomMode = ZoomMode.PageWidth
        viewp.Dock = DockStyle.Fill
        viewp.Visible = True

        Dim v_ant As New view_anteprima
        v_ant.Controls.Add(viewp)
        viewp.RefreshReport()
        v_ant.WindowState = FormWindowState.Maximized
        v_ant.ShowDialog()
        v_ant.Dispose()

    End Sub

    ''' <summary>
    ''' Checks whether a form with the given Name is among the application's open forms. It matches
    ''' Form.Name, not the window title or the type, and returns True on the first match.
    ''' </summary>
    Public Function VerificaFormAperto(nomeForm As String) As Boolean

        For Each f As Form In Application.OpenForms
            If f.Name = nomeForm Then
                Return True
            End If
        Next

        Return False

    End Function

    ''' <summary>
    ''' Shifts every character of text1 by one digit of a numeric key, cycling through the key's
    ''' digits; isEncrypt selects adding or subtracting the shift, so running the result through
    ''' with the same key and the other mode restores the text. For example, text "AB" with key "12"
    ''' gives 65+1 and 66+2, which is "BD".
    ''' </summary>
    Public Function EncryptDecrypt(text1 As String, key As String, isEncrypt As Boolean) As String

        Dim sLetter As String
        Dim iChar As Byte
        Dim sTemp As String
        Dim i, iCount As Integer
        ' Starting at -1 lets the first increment select key index 0. With key "12" the indexes
        ' used run 0, 1, 0, 1, and so on.
        Dim iKeyCount As Integer = -1

        ' An empty text or a non-numeric key leaves this empty string as the result.
        EncryptDecrypt = ""

        '  if the text is more than 0 characters and key is number
        If text1 <> "" And IsNumeric(key) Then

            '  for loop from 0 to the length of text -1
            For i = 0 To text1.Length - 1

                '  get letter from the text
                sLetter = text1.Substring(i, 1)

                '  get character 
                If iKeyCount < key.Length - 1 Then iKeyCount = iKeyCount + 1 Else iKeyCount = 0
                ' Val turns one key character into a shift from 0 to 9. A character such as a
                ' decimal point in a key like "1.5" passes IsNumeric and yields a shift of 0.
                iChar = Val(key.Substring(iKeyCount, 1))

                '  encrypt/decrypt
                If isEncrypt = True Then
                    ' Codes that would exceed 255 wrap around by subtracting 255. For example,
                    ' code 254 plus shift 5 is 259, which becomes 4.
                    If Asc(sLetter) + iChar > 255 Then
                        sTemp = Chr(Asc(sLetter) + iChar - 255)
                    Else
                        sTemp = Chr(Asc(sLetter) + iChar)
                    End If
                Else
                    ' Decryption mirrors that wrap. For example, code 4 minus 5 is -1, below 1, so
                    ' 255 is added to give 254 and restore the original character.
                    If Asc(sLetter) - iChar < 1 Then
                        sTemp = Chr(Asc(sLetter) - iChar + 255)
                    Else
                        sTemp = Chr(Asc(sLetter) - iChar)
                    End If
                End If

                '  add the letter to the result
                EncryptDecrypt = EncryptDecrypt & sTemp

            Next

        Else
            ' This message is the only feedback on bad input; the caller still receives the empty
            ' string.
            MsgBox("Enter text or key!")
        End If

    End Function

End Module
