' Builds print previews for fund and warehouse reports. Each public sub copies a list of ixtelio
' records into a DataTable whose column names must match the fields of an RDLC file in the report
' folder under the application's startup path. It binds that table to a locally processed
' ReportViewer, sets the report parameters and shows the viewer docked in a maximized
' view_anteprima dialog. Three of the subs also read the company record with id 1 and pass its
' decimali_qta to the report. Each sub blocks until the preview is closed, because the dialog is
' shown modally.
Imports System
Imports System.Net.Mail
Imports System.Security.Cryptography
Imports System.Drawing.Printing
Partial Module Module1

    ''' <summary>
    ''' Prints the list of pending fund headers as one report row per element of lst_lotti; dalal is
    ''' passed through unchanged as the "dalal" report parameter. There is no Try block, so a
    ''' missing report file or a parameter name the report does not define raises an exception to
    ''' the caller.
    ''' </summary>
    Public Sub stampa_fondi_pendenti(ByVal lst_lotti As List(Of ixtelio.tabella_testata_fondi), ByVal dalal As String)
        ' The column names and types below form the schema the "dtsetfd" dataset in
        ' rptlistafondi.rdlc reads, so renaming a column here without changing the report leaves
        ' that field empty or fails rendering.
        Dim tabella As DataTable = New DataTable

        Dim dtcol_data As New DataColumn("data", GetType(DateTime))
        tabella.Columns.Add(dtcol_data)

        Dim dtcol_soggetto As New DataColumn("soggetto", GetType(String))
        tabella.Columns.Add(dtcol_soggetto)

        Dim dtcol_fondo As New DataColumn("fondo", GetType(String))
        tabella.Columns.Add(dtcol_fondo)

        Dim dtcol_prodotto As New DataColumn("prodotto", GetType(String))
        tabella.Columns.Add(dtcol_prodotto)

        Dim dtcol_valore As New DataColumn("valore", GetType(Double))
        tabella.Columns.Add(dtcol_valore)

        Dim dtcol_stima As New DataColumn("stima", GetType(Double))
        tabella.Columns.Add(dtcol_stima)

        Dim dtcol_dataddoc As New DataColumn("datadoc", GetType(DateTime))
        tabella.Columns.Add(dtcol_dataddoc)

        Dim dtcol_ndoc As New DataColumn("ndoc", GetType(String))
        tabella.Columns.Add(dtcol_ndoc)

        Dim dtcol_pag As New DataColumn("pag", GetType(Boolean))
        tabella.Columns.Add(dtcol_pag)

        Dim dtcol_ev As New DataColumn("ev", GetType(Boolean))
        tabella.Columns.Add(dtcol_ev)

        Dim dtcol_lotto As New DataColumn("lotto", GetType(String))
        tabella.Columns.Add(dtcol_lotto)

        Dim dtcol_media As New DataColumn("media", GetType(Double))
        tabella.Columns.Add(dtcol_media)

        Dim dtcol_totqta As New DataColumn("totqta", GetType(Double))
        tabella.Columns.Add(dtcol_totqta)

        Dim dtcol_cd As New DataColumn("cd", GetType(String))
        tabella.Columns.Add(dtcol_cd)

        Dim dtcol_saldo As New DataColumn("saldo", GetType(Double))
        tabella.Columns.Add(dtcol_saldo)

        Dim dtcol_annt As New DataColumn("annt", GetType(String))
        tabella.Columns.Add(dtcol_annt)

        ' An empty list gives zero rows, but the preview is still built and shown.
        For r = 0 To lst_lotti.Count - 1
            Dim riga_da_aggiungere As DataRow = tabella.NewRow

            ' Each assignment converts the source value into the column type declared above, so,
            ' for example, a value that cannot become a DateTime or Double throws at this point.
            riga_da_aggiungere.Item("data") = lst_lotti.Item(r).data_acquisto
            riga_da_aggiungere.Item("soggetto") = lst_lotti.Item(r).denominazione_soggetto
            riga_da_aggiungere.Item("fondo") = lst_lotti.Item(r).nome_fondo
            riga_da_aggiungere.Item("prodotto") = lst_lotti.Item(r).descrizione_articolo
            riga_da_aggiungere.Item("valore") = lst_lotti.Item(r).valore
            riga_da_aggiungere.Item("stima") = lst_lotti.Item(r).stima
            ' When data_documento is not a recognisable date the cell is never set and stays
            ' DBNull, so the report shows an empty document date instead of failing the conversion
            ' to DateTime.
            If IsDate(lst_lotti.Item(r).data_documento) = True Then
                riga_da_aggiungere.Item("datadoc") = lst_lotti.Item(r).data_documento
            Else

            End If

            riga_da_aggiungere.Item("ndoc") = lst_lotti.Item(r).numero_documento
            riga_da_aggiungere.Item("pag") = lst_lotti.Item(r).pagato
            riga_da_aggiungere.Item("ev") = lst_lotti.Item(r).evaso
            riga_da_aggiungere.Item("lotto") = lst_lotti.Item(r).lotto
            riga_da_aggiungere.Item("media") = lst_lotti.Item(r).media
            riga_da_aggiungere.Item("totqta") = lst_lotti.Item(r).qtatotale
            ' cd is a String column, so contatore is stored as its text form; only this list
            ' report has this column, and the detail report below leaves it out.
            riga_da_aggiungere.Item("cd") = lst_lotti.Item(r).contatore.ToString
            riga_da_aggiungere.Item("saldo") = lst_lotti.Item(r).saldo
            ' annotazioni must not be Nothing, because ToString is called on it directly.
            riga_da_aggiungere.Item("annt") = lst_lotti.Item(r).annotazioni.ToString

            tabella.Rows.Add(riga_da_aggiungere)

        Next

        ' The viewer is created in code instead of being placed on a form, and it is only added to
        ' the preview form after the report and its parameters are configured.
        Dim reportViewer1 As New Microsoft.Reporting.WinForms.ReportViewer
        With reportViewer1
            .ProcessingMode = Microsoft.Reporting.WinForms.ProcessingMode.Local
            .LocalReport.DataSources.Clear()
            ' The report path is relative to Application.StartupPath, so the rdlc file has to be
            ' deployed in a "report" subfolder next to the executable.
            .LocalReport.ReportPath = Application.StartupPath & "\report\rptlistafondi.rdlc"
            ' The name "dtsetfd" must equal the dataset name defined inside the rdlc file;
            ' otherwise the report cannot find its data.
            .LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("dtsetfd", tabella))
            .RefreshReport()
            'PARAMETRI
            Dim param99 As New Microsoft.Reporting.WinForms.ReportParameter("dalal", dalal)
            ' SetParameters only accepts names the report declares, so "dalal" must exist as a
            ' parameter in rptlistafondi.rdlc.
            .LocalReport.SetParameters(param99)
            param99 = Nothing

            ' Loads the company record with id_azienda 1 to read how many decimals quantities are
            ' printed with.
            Dim manager_azi As New ixtelio.manager_tabella_azienda(stringa_di_connesione)
            Dim objaz As New ixtelio.tabella_azienda
            objaz.id_azienda = 1
            objaz = manager_azi.dettagli_record(objaz)
            ' If decimali_qta is not numeric it falls back to 0, so quantities are printed with no
            ' decimals rather than passing a non-number to the report.
            If IsNumeric(objaz.decimali_qta) = False Then
                objaz.decimali_qta = 0
            End If

            ' ReportParameter takes text values, so the decimal count is passed as its string
            ' form, for example 2 becomes "2".
            Dim param999 As New Microsoft.Reporting.WinForms.ReportParameter("decimali_qta", objaz.decimali_qta)
            .LocalReport.SetParameters(param999)
            param999 = Nothing

            ' This refresh runs after both parameters are set, so this rendering uses the dalal
            ' and decimali_qta values.
            .RefreshReport()
            .LocalReport.DisplayName = "Frutti pendenti"
            .SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
            .ZoomMode = Microsoft.Reporting.WinForms.ZoomMode.PageWidth
            .Dock = DockStyle.Fill
            .Visible = True
        End With

        ' view_anteprima is the host window; the viewer fills it because Dock was set to Fill
        ' above.
        Dim objview As New view_anteprima

        objview.Controls.Add(reportViewer1)
        reportViewer1.RefreshReport()
        objview.WindowState = FormWindowState.Maximized
        ' ShowDialog blocks here until the user closes the preview.
        objview.ShowDialog()
        ' The form is released once the preview has been closed.
        objview.Dispose()

    End Sub

    ''' <summary>
    ''' Prints one fund header together with its movement lines: the header goes into a one-row
    ''' table bound to "dtsetdtfp" and the lines into a second table bound to "dtsetmv" of the same
    ''' report. Any exception, including a missing report file, is caught and shown as a message box
    ''' instead of reaching the caller.
    ''' </summary>
    Public Sub stampa_dettagli_fondi_pendenti(ByVal lst_lotti As ixtelio.tabella_testata_fondi, ByVal lstrighe As List(Of ixtelio.tabella_righe_fondi), ByVal dalal As String)
        ' The Try covers everything from table building to showing the preview, so a conversion
        ' error on a single row also ends the whole print.
        Try
            Dim tabella As DataTable = New DataTable

            Dim dtcol_data As New DataColumn("data", GetType(DateTime))
            tabella.Columns.Add(dtcol_data)

            Dim dtcol_soggetto As New DataColumn("soggetto", GetType(String))
            tabella.Columns.Add(dtcol_soggetto)

            Dim dtcol_fondo As New DataColumn("fondo", GetType(String))
            tabella.Columns.Add(dtcol_fondo)

            Dim dtcol_prodotto As New DataColumn("prodotto", GetType(String))
            tabella.Columns.Add(dtcol_prodotto)

            Dim dtcol_valore As New DataColumn("valore", GetType(Double))
            tabella.Columns.Add(dtcol_valore)

            Dim dtcol_stima As New DataColumn("stima", GetType(Double))
            tabella.Columns.Add(dtcol_stima)

            Dim dtcol_dataddoc As New DataColumn("datadoc", GetType(DateTime))
            tabella.Columns.Add(dtcol_dataddoc)

            Dim dtcol_ndoc As New DataColumn("ndoc", GetType(String))
            tabella.Columns.Add(dtcol_ndoc)

            Dim dtcol_pag As New DataColumn("pag", GetType(Boolean))
            tabella.Columns.Add(dtcol_pag)

            Dim dtcol_ev As New DataColumn("ev", GetType(Boolean))
            tabella.Columns.Add(dtcol_ev)

            Dim dtcol_lotto As New DataColumn("lotto", GetType(String))
            tabella.Columns.Add(dtcol_lotto)

            Dim dtcol_media As New DataColumn("media", GetType(Double))
            tabella.Columns.Add(dtcol_media)

            Dim dtcol_totqta As New DataColumn("totqta", GetType(Double))
            tabella.Columns.Add(dtcol_totqta)

            Dim dtcol_saldo As New DataColumn("saldo", GetType(Double))
            tabella.Columns.Add(dtcol_saldo)


            ' Unlike the list report, this header table has no cd column.
            Dim dtcol_annt As New DataColumn("annt", GetType(String))
            tabella.Columns.Add(dtcol_annt)


            '---------------------
            Dim tabella2 As DataTable = New DataTable

            ' This second table holds the movement lines; its column names must match the
            ' "dtsetmv" dataset in the report.
            Dim dtcol_data2 As New DataColumn("data", GetType(DateTime))
            tabella2.Columns.Add(dtcol_data2)

            Dim dtcol_ndoc2 As New DataColumn("ndoc", GetType(String))
            tabella2.Columns.Add(dtcol_ndoc2)

            Dim dtcol_cassa2 As New DataColumn("cassa", GetType(Double))
            tabella2.Columns.Add(dtcol_cassa2)

            Dim dtcol_qta2 As New DataColumn("qta", GetType(Double))
            tabella2.Columns.Add(dtcol_qta2)

            Dim dtcol_prezzo2 As New DataColumn("prezzo", GetType(Double))
            tabella2.Columns.Add(dtcol_prezzo2)

            Dim dtcol_lotto2 As New DataColumn("lotto", GetType(String))
            tabella2.Columns.Add(dtcol_lotto2)

            Dim dtcol_imballo2 As New DataColumn("imballo", GetType(String))
            tabella2.Columns.Add(dtcol_imballo2)

            Dim dtcol_annata2 As New DataColumn("annata", GetType(String))
            tabella2.Columns.Add(dtcol_annata2)


            ' One row is added per element of lstrighe; an empty list leaves the movement section
            ' of the report without rows.
            For y = 0 To lstrighe.Count - 1
                Dim riga_da_aggiungere2 As DataRow = tabella2.NewRow

                ' An unrecognised date leaves the data cell as DBNull, as in the header table.
                If IsDate(lstrighe.Item(y).data_documento) = True Then
                    riga_da_aggiungere2.Item("data") = lstrighe.Item(y).data_documento
                Else

                End If

                ' When a letter is present it is appended to the document number, for example
                ' "125" and "B" give "125/B". The change is written into the list item itself, so
                ' the item keeps the suffixed number after this sub returns.
                If lstrighe.Item(y).lettera <> "" Then
                    lstrighe.Item(y).numero_documento = lstrighe.Item(y).numero_documento & "/" & lstrighe.Item(y).lettera
                End If

                ' The value read here already includes any letter suffix added just above.
                riga_da_aggiungere2.Item("ndoc") = lstrighe.Item(y).numero_documento

                riga_da_aggiungere2.Item("cassa") = lstrighe.Item(y).casse

                riga_da_aggiungere2.Item("qta") = lstrighe.Item(y).qta

                riga_da_aggiungere2.Item("prezzo") = lstrighe.Item(y).prezzo

                riga_da_aggiungere2.Item("lotto") = lstrighe.Item(y).descrizione_lotto

                riga_da_aggiungere2.Item("imballo") = lstrighe.Item(y).descrizione_imballo

                riga_da_aggiungere2.Item("annata") = lstrighe.Item(y).annata

                tabella2.Rows.Add(riga_da_aggiungere2)

            Next


            '-----------------------

            Dim riga_da_aggiungere As DataRow = tabella.NewRow

            ' The header is a single object, so the main table always ends up with exactly one
            ' row.
            riga_da_aggiungere.Item("data") = lst_lotti.data_acquisto
            ' Fund, plot and lot details are appended to the subject name on separate lines, so
            ' they all print inside the soggetto field. For example "Soggetto", "Vigna", "12/345"
            ' and "L7" give "Soggetto", then "Fondo: Vigna", "Foglio/Particella: 12/345" and
            ' "Lotto: L7", one per line.
            If lst_lotti.nome_fondo <> "" Then
                lst_lotti.denominazione_soggetto = lst_lotti.denominazione_soggetto & vbCrLf & "Fondo: " & lst_lotti.nome_fondo
            End If
            If lst_lotti.particella <> "" Then
                lst_lotti.denominazione_soggetto = lst_lotti.denominazione_soggetto & vbCrLf & "Foglio/Particella: " & lst_lotti.particella
            End If

            If lst_lotti.lotto <> "" Then
                lst_lotti.denominazione_soggetto = lst_lotti.denominazione_soggetto & vbCrLf & "Lotto: " & lst_lotti.lotto
            End If

            ' soggetto receives the combined multi-line text built above, while fondo and lotto
            ' still receive their plain values in their own columns.
            riga_da_aggiungere.Item("soggetto") = lst_lotti.denominazione_soggetto
            riga_da_aggiungere.Item("fondo") = lst_lotti.nome_fondo
            riga_da_aggiungere.Item("prodotto") = lst_lotti.descrizione_articolo
            riga_da_aggiungere.Item("valore") = lst_lotti.valore
            riga_da_aggiungere.Item("stima") = lst_lotti.stima
            ' As in the list report, a non-date data_documento leaves datadoc as DBNull.
            If IsDate(lst_lotti.data_documento) = True Then
                riga_da_aggiungere.Item("datadoc") = lst_lotti.data_documento
            Else

            End If

            riga_da_aggiungere.Item("ndoc") = lst_lotti.numero_documento
            riga_da_aggiungere.Item("pag") = lst_lotti.pagato
            riga_da_aggiungere.Item("ev") = lst_lotti.evaso
            riga_da_aggiungere.Item("lotto") = lst_lotti.lotto
            riga_da_aggiungere.Item("media") = lst_lotti.media
            riga_da_aggiungere.Item("totqta") = lst_lotti.qtatotale
            riga_da_aggiungere.Item("saldo") = lst_lotti.saldo
            ' annotazioni must not be Nothing, since ToString is called on it directly.
            riga_da_aggiungere.Item("annt") = lst_lotti.annotazioni.ToString

            tabella.Rows.Add(riga_da_aggiungere)


            ' The viewer setup mirrors the list report, except for the report file and the two
            ' data sources it uses.
            Dim reportViewer1 As New Microsoft.Reporting.WinForms.ReportViewer
            With reportViewer1
                .ProcessingMode = Microsoft.Reporting.WinForms.ProcessingMode.Local
                .LocalReport.DataSources.Clear()
                ' The report file is looked up under the report folder next to the executable, as
                ' for the other prints.
                .LocalReport.ReportPath = Application.StartupPath & "\report\rtpdettaglio_frutti_pendenti.rdlc"
                .LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("dtsetdtfp", tabella))
                ' Both data sources belong to the same local report; each name must match a
                ' dataset declared in rtpdettaglio_frutti_pendenti.rdlc.
                .LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("dtsetmv", tabella2))
                .RefreshReport()
                'PARAMETRI
                Dim param99 As New Microsoft.Reporting.WinForms.ReportParameter("dalal", dalal)
                .LocalReport.SetParameters(param99)
                param99 = Nothing

                Dim manager_azi As New ixtelio.manager_tabella_azienda(stringa_di_connesione)
                Dim objaz As New ixtelio.tabella_azienda
                objaz.id_azienda = 1
                ' The same company record with id 1 supplies decimali_qta, which falls back to 0
                ' when it is not numeric.
                objaz = manager_azi.dettagli_record(objaz)
                If IsNumeric(objaz.decimali_qta) = False Then
                    objaz.decimali_qta = 0
                End If

                Dim param999 As New Microsoft.Reporting.WinForms.ReportParameter("decimali_qta", objaz.decimali_qta)
                .LocalReport.SetParameters(param999)
                param999 = Nothing

                ' The final refresh renders with both parameters in place.
                .RefreshReport()
                .LocalReport.DisplayName = "Frutti pendenti"
                .SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
                .ZoomMode = Microsoft.Reporting.WinForms.ZoomMode.PageWidth
                .Dock = DockStyle.Fill
                .Visible = True
            End With

            ' The preview form hosts the viewer, and ShowDialog below keeps this sub waiting until
            ' it is closed.
            Dim objview As New view_anteprima

            objview.Controls.Add(reportViewer1)
            reportViewer1.RefreshReport()
            objview.WindowState = FormWindowState.Maximized
            objview.ShowDialog()
        Catch ex As Exception
            ' Only the exception message is shown; the sub then returns normally, so the caller
            ' cannot tell whether the print succeeded.
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Prints a list of lots with their stock; magazzino and giacenza are only shown as labelled
    ''' text in the report header and do not filter the rows.
    ''' </summary>
    Public Sub stampa_lotti_conf(ByVal lst_lotti As List(Of ixtelio.tabella_lotti), ByVal magazzino As String, ByVal giacenza As String)
        Dim tabella As DataTable = New DataTable

        Dim dtcol_data As New DataColumn("dtcreazione", GetType(DateTime))
        tabella.Columns.Add(dtcol_data)

        Dim dtcol_lotto As New DataColumn("lotto", GetType(String))
        tabella.Columns.Add(dtcol_lotto)

        Dim dtcol_prodotto As New DataColumn("articolo", GetType(String))
        tabella.Columns.Add(dtcol_prodotto)

        Dim dtcol_origine As New DataColumn("origine", GetType(String))
        tabella.Columns.Add(dtcol_origine)

        Dim dtcol_tipo As New DataColumn("tipologia", GetType(String))
        tabella.Columns.Add(dtcol_tipo)

        Dim dtcol_annata As New DataColumn("annata", GetType(String))
        tabella.Columns.Add(dtcol_annata)


        Dim dtcol_scadenza As New DataColumn("scadenza", GetType(DateTime))
        tabella.Columns.Add(dtcol_scadenza)

        Dim dtcol_dtuop As New DataColumn("dtuop", GetType(DateTime))
        tabella.Columns.Add(dtcol_dtuop)

        Dim dtcol_giacenza As New DataColumn("giacenza", GetType(Double))
        tabella.Columns.Add(dtcol_giacenza)

        Dim dtcol_um As New DataColumn("um", GetType(String))
        tabella.Columns.Add(dtcol_um)

        Dim dtcol_errore As New DataColumn("errore", GetType(String))
        tabella.Columns.Add(dtcol_errore)

        ' One report row per lot; an empty list still opens the preview.
        For r = 0 To lst_lotti.Count - 1
            Dim riga_da_aggiungere As DataRow = tabella.NewRow

            riga_da_aggiungere.Item("dtcreazione") = lst_lotti.Item(r).data_creazione
            riga_da_aggiungere.Item("lotto") = lst_lotti.Item(r).codice_lotto
            riga_da_aggiungere.Item("articolo") = lst_lotti.Item(r).descrizione_articolo
            ' origine is always written as an empty string, whatever the lot contains.
            riga_da_aggiungere.Item("origine") = ""
            riga_da_aggiungere.Item("tipologia") = lst_lotti.Item(r).descrizione_cultivar
            riga_da_aggiungere.Item("annata") = lst_lotti.Item(r).annata

            ' A scadenza value that is not a recognisable date is left as DBNull, so the expiry
            ' shows blank.
            If IsDate(lst_lotti.Item(r).data_scadenza) = True Then
                riga_da_aggiungere.Item("scadenza") = lst_lotti.Item(r).data_scadenza
            Else

            End If

            ' The same rule applies to the last-operation date: it is written only when IsDate
            ' accepts it.
            If IsDate(lst_lotti.Item(r).data_ultima_operazione) = True Then
                riga_da_aggiungere.Item("dtuop") = lst_lotti.Item(r).data_ultima_operazione
            Else

            End If

            riga_da_aggiungere.Item("giacenza") = lst_lotti.Item(r).giacenza
            riga_da_aggiungere.Item("um") = lst_lotti.Item(r).um
            ' tipo_errore is copied as text into the errore column unchanged.
            riga_da_aggiungere.Item("errore") = lst_lotti.Item(r).tipo_errore
            tabella.Rows.Add(riga_da_aggiungere)

        Next

        Dim reportViewer1 As New Microsoft.Reporting.WinForms.ReportViewer
        With reportViewer1
            .ProcessingMode = Microsoft.Reporting.WinForms.ProcessingMode.Local
            .LocalReport.DataSources.Clear()
            ' This report reads its rows from the "dtsetlotti" dataset, so that name and the
            ' columns above must match lotticonf_dorvarel.rdlc.
            .LocalReport.ReportPath = Application.StartupPath & "\report\lotticonf_dorvarel.rdlc"
            .LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("dtsetlotti", tabella))
            .RefreshReport()
            'PARAMETRI
            Dim param99 As New Microsoft.Reporting.WinForms.ReportParameter("magazzino", "Magazzino: " & magazzino)
            ' The warehouse text arrives already prefixed, for example "Centrale" becomes
            ' "Magazzino: Centrale".
            .LocalReport.SetParameters(param99)
            param99 = Nothing

            ' The stock date gets the same treatment: the caller's text is shown after "Giacenza
            ' al: ", exactly as given.
            Dim param999 As New Microsoft.Reporting.WinForms.ReportParameter("giacenzaal", "Giacenza al: " & giacenza)
            .LocalReport.SetParameters(param999)
            param999 = Nothing

            ' As in the fund reports, decimali_qta comes from the company record with id 1 and
            ' becomes 0 if it is not numeric.
            Dim manager_azi As New ixtelio.manager_tabella_azienda(stringa_di_connesione)
            Dim objaz As New ixtelio.tabella_azienda
            objaz.id_azienda = 1
            objaz = manager_azi.dettagli_record(objaz)
            If IsNumeric(objaz.decimali_qta) = False Then
                objaz.decimali_qta = 0
            End If

            ' The report must declare a "decimali_qta" parameter as well as "magazzino" and
            ' "giacenzaal".
            Dim param9999 As New Microsoft.Reporting.WinForms.ReportParameter("decimali_qta", objaz.decimali_qta)
            .LocalReport.SetParameters(param9999)
            param9999 = Nothing
            '-----------
            .RefreshReport()
            ' The display name is the title the viewer uses for this report.
            .LocalReport.DisplayName = "Lotti confezionato"
            .SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
            .ZoomMode = Microsoft.Reporting.WinForms.ZoomMode.PageWidth
            .Dock = DockStyle.Fill
            .Visible = True
        End With

        ' The preview dialog blocks until the user closes it.
        Dim objview As New view_anteprima

        objview.Controls.Add(reportViewer1)
        reportViewer1.RefreshReport()
        objview.WindowState = FormWindowState.Maximized
        objview.ShowDialog()

    End Sub
    ''' <summary>
    ''' Prints the warehouse value per article: each movement record contributes its stock, euro
    ''' total and average price. Unlike the fund and lot prints, it reads no company record and
    ''' passes no decimali_qta parameter.
    ''' </summary>
    Public Sub stampa_valore_magazzino(ByVal lst As List(Of ixtelio.tabella_movimenti_magazzino), ByVal periodo As String, ByVal tipoAV As String, ByVal tipoDC As String)
        Dim tabella As DataTable = New DataTable

        Dim dtcol_prod As New DataColumn("articolo", GetType(String))
        tabella.Columns.Add(dtcol_prod)
        Dim dtcol_qta As New DataColumn("quantita", GetType(Double))
        tabella.Columns.Add(dtcol_qta)
        Dim dtcol_tot As New DataColumn("totale", GetType(Double))
        tabella.Columns.Add(dtcol_tot)
        Dim dtcol_media As New DataColumn("media", GetType(Double))
        tabella.Columns.Add(dtcol_media)

        ' One row is added per record, in list order; the sub performs no grouping or totalling of
        ' its own.
        For x = 0 To lst.Count - 1
            Dim riga_da_aggiungere As DataRow = tabella.NewRow

            riga_da_aggiungere.Item("articolo") = lst.Item(x).descrizione_articolo
            ' The stock value is stored in the column named quantita, and prezzo_medio in media.
            riga_da_aggiungere.Item("quantita") = lst.Item(x).giacenza
            riga_da_aggiungere.Item("totale") = lst.Item(x).totale_euro
            riga_da_aggiungere.Item("media") = lst.Item(x).prezzo_medio
            tabella.Rows.Add(riga_da_aggiungere)

        Next

        Dim reportViewer1 As New Microsoft.Reporting.WinForms.ReportViewer
        With reportViewer1
            .ProcessingMode = Microsoft.Reporting.WinForms.ProcessingMode.Local
            .LocalReport.DataSources.Clear()
            ' The rdlc file and its "dtsetvalmag" dataset must exist with these four column names.
            .LocalReport.ReportPath = Application.StartupPath & "\report\rptmagazzino.rdlc"
            .LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("dtsetvalmag", tabella))
            .RefreshReport()
            '-----------
            Dim param1 As New Microsoft.Reporting.WinForms.ReportParameter("periodo", "Valore magazzino: " & periodo)
            ' The period text is shown with a fixed prefix, for example "2023" becomes "Valore
            ' magazzino: 2023".
            .LocalReport.SetParameters(param1)
            param1 = Nothing
            ' The second header line joins both texts, for example tipoAV "A" and tipoDC "B" give
            ' "Elenco A per B"; the report parameter is still named tipoAV.
            Dim param2 As New Microsoft.Reporting.WinForms.ReportParameter("tipoAV", "Elenco " & tipoAV & " per " & tipoDC)
            .LocalReport.SetParameters(param2)
            param2 = Nothing
            '----------
            .RefreshReport()
            .LocalReport.DisplayName = "Documento"
            .SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
            .ZoomMode = Microsoft.Reporting.WinForms.ZoomMode.PageWidth
            .Dock = DockStyle.Fill
            .Visible = True

        End With

        Dim objview As New view_anteprima

        objview.Controls.Add(reportViewer1)
        reportViewer1.RefreshReport()
        objview.WindowState = FormWindowState.Maximized
        objview.ShowDialog()
    End Sub

    ''' <summary>
    ''' Prints a summary per fund, subject and article from stock records. No report parameters are
    ''' set, so the rdlc file must not require any.
    ''' </summary>
    Public Sub stampa_riepilogo_fondi(ByVal lst_giac As List(Of ixtelio.tabella_movimenti_magazzino))
        Dim tabella As DataTable = New DataTable

        Dim dtcol_fondo As New DataColumn("fondo", GetType(String))
        tabella.Columns.Add(dtcol_fondo)
        Dim dtcol_soggetto As New DataColumn("soggetto", GetType(String))
        tabella.Columns.Add(dtcol_soggetto)
        Dim dtcol_art As New DataColumn("articolo", GetType(String))
        tabella.Columns.Add(dtcol_art)
        Dim dtcol_tot As New DataColumn("totale", GetType(Double))
        tabella.Columns.Add(dtcol_tot)
        Dim dtcol_plafon As New DataColumn("plafon", GetType(Double))
        tabella.Columns.Add(dtcol_plafon)
        Dim dtcol_disp As New DataColumn("disp", GetType(Double))
        tabella.Columns.Add(dtcol_disp)

        ' Each record becomes one row; the rows are not grouped here.
        For x = 0 To lst_giac.Count - 1
            Dim riga_da_aggiungere As DataRow = tabella.NewRow

            riga_da_aggiungere.Item("fondo") = lst_giac.Item(x).descrizione_fondo
            riga_da_aggiungere.Item("soggetto") = lst_giac.Item(x).denominazione_anagrafica
            riga_da_aggiungere.Item("articolo") = lst_giac.Item(x).descrizione_articolo
            riga_da_aggiungere.Item("totale") = lst_giac.Item(x).giacenza
            ' plafon holds the fund's plafon_fondo value copied unchanged.
            riga_da_aggiungere.Item("plafon") = lst_giac.Item(x).plafon_fondo
            ' disp is filled from giacenza_dopo, not from any value computed in this sub.
            riga_da_aggiungere.Item("disp") = lst_giac.Item(x).giacenza_dopo
            tabella.Rows.Add(riga_da_aggiungere)
        Next

        Dim reportViewer1 As New Microsoft.Reporting.WinForms.ReportViewer
        With reportViewer1
            .ProcessingMode = Microsoft.Reporting.WinForms.ProcessingMode.Local
            .LocalReport.DataSources.Clear()
            ' The rdlc file and its "dtsetriepfondi" dataset are resolved under the report folder
            ' next to the executable.
            .LocalReport.ReportPath = Application.StartupPath & "\report\rptriepig_fondi.rdlc"
            .LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("dtsetriepfondi", tabella))
            ' With no parameters to set, the report is refreshed twice in a row before the display
            ' settings are applied.
            .RefreshReport()
            .RefreshReport()
            .LocalReport.DisplayName = "Riepilogo Fondi"
            .SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
            .ZoomMode = Microsoft.Reporting.WinForms.ZoomMode.PageWidth
            .Dock = DockStyle.Fill
            .Visible = True
        End With

        Dim objview As New view_anteprima

        ' The viewer is added to the preview form and refreshed once more before the form is
        ' shown.
        objview.Controls.Add(reportViewer1)
        reportViewer1.RefreshReport()
        objview.WindowState = FormWindowState.Maximized
        ' This modal call returns only when the user closes the preview.
        objview.ShowDialog()


    End Sub

End Module
