' Prints a transport document straight from the database: it loads the header record for an id and
' year, its rows and company record 1, and turns the rows into a DataTable whose descriptions
' gather lot, container, packaging, vintage, pallet and note details. A local ReportViewer is then
' set up with the RDLC file named by the header, the table is bound as "dtsetdocumenti", the text
' parameters are filled in, and rendering starts. Once RefreshReport has been called, the module
' flag stampadir is set. The RenderingComplete handler opens the print dialog only while that flag
' is True, then clears it. Both routines share the module fields ctlReportViewer and stampadir.
Imports System.IO
Imports iTextSharp.text.pdf
Imports iTextSharp.text
Imports iTextSharp.text.html
Imports Newtonsoft.Json
Imports Microsoft.Reporting.WinForms
Imports ixtelio

Partial Module Module1

    ''' <summary>
    ''' Any exception thrown while loading data, converting values or setting report parameters is
    ''' caught at the end. The method then clears path_destination_file and shows the message, and
    ''' no print dialog is opened.
    ''' </summary>
    Private Sub stampa_ddt_diretta(id As Integer, anno As Integer, pdf As Boolean)

        Try
            Dim datitestata As New tabella_testata_documenti
            Dim mantestata As New manager_tabella_testata_documenti(stringa_di_connesione)

            ' The header is looked up by id_testata and anno together. The filled record returned
            ' by dettagli_record replaces the local object, so every header field used below comes
            ' from the database.
            datitestata.id_testata = id
            datitestata.anno = anno
            datitestata = mantestata.dettagli_record(datitestata)


            ' The report binds its fields to these column names. The "imballo" column is never
            ' assigned, so it stays DBNull in every row. Numeric values go into Double columns,
            ' while "sc" and "importo" are stored as strings.
            Dim rptdt As New DataTable()
            Dim rptrow As DataRow
            Dim dccodice As DataColumn = New DataColumn("codice", GetType(System.String))
            rptdt.Columns.Add(dccodice)
            Dim dclotto As DataColumn = New DataColumn("lotto", GetType(System.String))
            rptdt.Columns.Add(dclotto)
            Dim dcarticolo As DataColumn = New DataColumn("articolo", GetType(System.String))
            rptdt.Columns.Add(dcarticolo)

            Dim dcimb As DataColumn = New DataColumn("imballo", GetType(System.String))
            rptdt.Columns.Add(dcimb)
            Dim dcum As DataColumn = New DataColumn("um", GetType(System.String))
            rptdt.Columns.Add(dcum)
            Dim dccolli As DataColumn = New DataColumn("colli", GetType(System.Double))
            rptdt.Columns.Add(dccolli)
            Dim dcplord As DataColumn = New DataColumn("p_lordo", GetType(System.Double))
            rptdt.Columns.Add(dcplord)
            Dim dcpnetto As DataColumn = New DataColumn("p_netto", GetType(System.Double))
            rptdt.Columns.Add(dcpnetto)
            Dim dcprz As DataColumn = New DataColumn("prezzo", GetType(System.Double))
            rptdt.Columns.Add(dcprz)
            Dim dcsc As DataColumn = New DataColumn("sc", GetType(System.String))
            rptdt.Columns.Add(dcsc)
            Dim dcimp As DataColumn = New DataColumn("importo", GetType(System.String))
            rptdt.Columns.Add(dcimp)
            Dim dccoiva As DataColumn = New DataColumn("cod_iva", GetType(System.String))
            rptdt.Columns.Add(dccoiva)

            Dim man As New manager_tabella_righe_documenti(stringa_di_connesione)
            Dim elenco_righe As New List(Of tabella_righe_documenti)
            Dim riga As New tabella_righe_documenti
            ' Rows are selected by fk_testata and anno, the same key as the header.
            riga.fk_testata = id
            riga.anno = anno
            elenco_righe = man.elenco_record(riga)
            ' With an empty row list, the loop adds nothing and the report gets an empty table.
            For i As Integer = 0 To elenco_righe.Count - 1
                rptrow = rptdt.NewRow()
                rptrow("codice") = elenco_righe.Item(i).codice_articolo
                rptrow("lotto") = ""
                ' The printed description is built by appending detail lines to
                ' descrizione_articolo. For example, with description "Vino", lot "L1", 2 pallets,
                ' colli1 30, pallet type "A" and note "x", the result is "Vino", "Lotto: L1", and
                ' "N.° Pedane 2X30 Tipo A (x)" on three lines. The note is never put on its own
                ' line.
                Dim descrizione As String = elenco_righe.Item(i).descrizione_articolo
                ' Lot and packaging lines depend on the header flags no_stampa_lotti and
                ' no_stampa_imballi. Container and vintage lines appear whenever their fields are
                ' non-empty.
                If datitestata.no_stampa_lotti = False Then
                    If elenco_righe.Item(i).codice_lotto <> "" Then
                        descrizione += vbNewLine + "Lotto: " + elenco_righe.Item(i).codice_lotto
                    End If
                End If
                If elenco_righe.Item(i).descrizione_recipiente <> "" Then
                    descrizione += vbNewLine + "RECIPIENTE " + elenco_righe.Item(i).descrizione_recipiente
                End If

                If datitestata.no_stampa_imballi = False Then
                    If elenco_righe.Item(i).descrizione_imballo <> "" Then
                        descrizione += vbNewLine + "IMBALLO " + elenco_righe.Item(i).descrizione_imballo
                    End If
                End If

                If elenco_righe.Item(i).annata <> "" Then
                    descrizione += vbNewLine + "Annata " + elenco_righe.Item(i).annata
                End If
                ' Pallet details are added only when pedane is numeric and greater than zero. The
                ' "X" colli1 count and the pallet type are appended to that same line.
                If IsNumeric(elenco_righe.Item(i).pedane) = True Then
                    If elenco_righe.Item(i).pedane > 0 Then
                        descrizione += vbNewLine + "N.° Pedane " & elenco_righe.Item(i).pedane
                        If elenco_righe.Item(i).colli1 > 0 Then
                            descrizione += "X" & elenco_righe.Item(i).colli1
                        End If
                        If elenco_righe.Item(i).descrizione_pedana <> "" Then
                            descrizione += " Tipo " + elenco_righe.Item(i).descrizione_pedana
                        End If
                    End If
                End If
                If elenco_righe.Item(i).note_rigo <> "" Then
                    descrizione += " (" + elenco_righe.Item(i).note_rigo + ")"

                End If

                rptrow("articolo") = descrizione

                rptrow("um") = elenco_righe.Item(i).um

                ' These values are converted into the Double and String column types when
                ' assigned. A value that cannot be converted throws, which the outer handler
                ' catches.
                rptrow("colli") = elenco_righe.Item(i).colli
                rptrow("p_lordo") = elenco_righe.Item(i).peso_lordo
                rptrow("p_netto") = elenco_righe.Item(i).peso_netto
                rptrow("prezzo") = elenco_righe.Item(i).prezzo_netto
                rptrow("sc") = elenco_righe.Item(i).sconto
                rptrow("importo") = elenco_righe.Item(i).importo_netto
                rptrow("cod_iva") = elenco_righe.Item(i).codice_iva
                rptdt.Rows.Add(rptrow)
            Next

            ' The company record used for the letterhead is always the one with id_azienda 1.
            Dim man_azi As New manager_tabella_azienda(stringa_di_connesione)
            Dim datiaz As New tabella_azienda
            datiaz.id_azienda = 1
            datiaz = man_azi.dettagli_record(datiaz)

            ' Each call creates a new viewer and stores it in the module field, replacing any
            ' earlier one.
            ctlReportViewer = New ReportViewer
            AddHandler ctlReportViewer.RenderingComplete, AddressOf repview_RenderingComplete
            With ctlReportViewer
                ' CShort throws OverflowException if copie is outside the Short range, which
                ' aborts the print through the Catch.
                .PrinterSettings.Copies = CShort(datitestata.copie)
                .ProcessingMode = ProcessingMode.Local

                .LocalReport.DataSources.Clear()
                ' The layout is chosen per document. For example, a reportfile of "ddt" resolves
                ' to "<startup folder>\report\ddt.rdlc".
                .LocalReport.ReportPath = Application.StartupPath + "\report\" + datitestata.reportfile + ".rdlc"
                ' External images must be enabled for the report to load the logo, which is passed
                ' below as a file path.
                .LocalReport.EnableExternalImages = True
                ' The data source name must match the dataset name declared in the RDLC, or the
                ' table is not bound.
                .LocalReport.DataSources.Add(New ReportDataSource("dtsetdocumenti", rptdt))

                ' A space is appended to the text parameters, so each value has at least one
                ' character even when the header field is blank.
                Dim paramtrasporto As New Microsoft.Reporting.WinForms.ReportParameter("trasporto", datitestata.descrizione_trasporto + " ")
                .LocalReport.SetParameters(paramtrasporto)
                paramtrasporto = Nothing
                paramtrasporto = New Microsoft.Reporting.WinForms.ReportParameter("causale", datitestata.denominazione_causale + " ")
                .LocalReport.SetParameters(paramtrasporto)
                paramtrasporto = Nothing
                paramtrasporto = New Microsoft.Reporting.WinForms.ReportParameter("porto", datitestata.descrizione_porto + " ")
                .LocalReport.SetParameters(paramtrasporto)
                paramtrasporto = Nothing
                ' CStr formats the totals with the current culture, for example with the locale's
                ' decimal separator.
                paramtrasporto = New Microsoft.Reporting.WinForms.ReportParameter("totcolli", CStr(datitestata.totale_colli))
                .LocalReport.SetParameters(paramtrasporto)
                paramtrasporto = Nothing
                paramtrasporto = New Microsoft.Reporting.WinForms.ReportParameter("totpeso", CStr(datitestata.totale_peso))
                .LocalReport.SetParameters(paramtrasporto)
                paramtrasporto = Nothing
                paramtrasporto = New Microsoft.Reporting.WinForms.ReportParameter("aspetto", datitestata.descrizione_aspetto + " ")
                .LocalReport.SetParameters(paramtrasporto)
                paramtrasporto = Nothing
                paramtrasporto = New Microsoft.Reporting.WinForms.ReportParameter("dataora", datitestata.data_ora + " ")
                .LocalReport.SetParameters(paramtrasporto)
                paramtrasporto = Nothing


                ' The contacts text always begins with the "CONTATTI/ANNOTAZIONI" heading line,
                ' even when contatti_telefonici is empty.
                Dim testo_contatti As String = "CONTATTI/ANNOTAZIONI" + vbNewLine & datitestata.contatti_telefonici
                paramtrasporto = New Microsoft.Reporting.WinForms.ReportParameter("contattitel", testo_contatti)
                .LocalReport.SetParameters(paramtrasporto)
                paramtrasporto = Nothing

                paramtrasporto = New Microsoft.Reporting.WinForms.ReportParameter("agente", "AGENTE " + datitestata.denominazione_agente)
                .LocalReport.SetParameters(paramtrasporto)
                paramtrasporto = Nothing

                paramtrasporto = New Microsoft.Reporting.WinForms.ReportParameter("annotazione", datitestata.annotazione_documento)
                .LocalReport.SetParameters(paramtrasporto)
                paramtrasporto = Nothing


                ' destianta collects the "annotadi" text in a fixed order: DDT references, then
                ' the registry annotation, then the protocol line.
                Dim destianta As String = ""
                If datitestata.stampa_riferimenti_ddt = True Then
                    If datitestata.note_ddt <> "" Then
                        ' note_ddt holds references as "number]date" entries separated by "}".
                        ' Each entry prints as "number del date", and entries after the first are
                        ' joined with " - ". An empty entry, such as one left by a trailing "}",
                        ' is skipped, and an entry without "]" prints without a date.
                        Dim rif() As String = datitestata.note_ddt.Split("}")
                        ' Split always returns at least one element, so this test is always True
                        ' here. As a result, "Rif.ddt " is written whenever note_ddt is non-empty,
                        ' even if every entry is empty; for example, "}" yields just "Rif.ddt ".
                        ' cnt counts only the entries actually printed, so "12}15" gives "Rif.ddt
                        ' 12 - 15".
                        If rif.Count > 0 Then
                            destianta = "Rif.ddt "
                            Dim cnt As Integer = 0
                            For Each itm As String In rif
                                Dim rd As String = itm
                                If rd = "" Then Continue For
                                Dim rdt() As String = rd.Split("]")
                                If cnt = 0 Then
                                    destianta += rdt(0)
                                Else
                                    destianta += " - " + rdt(0)
                                End If
                                If rdt.Length > 1 Then
                                    ' The implicit String-to-DateTime conversion follows the
                                    ' current culture. Text that does not parse throws, and the
                                    ' outer Catch then cancels the whole print.
                                    Dim d8 As DateTime = rdt(1)
                                    destianta += " del " + d8.ToString("yyyy-MM-dd")
                                End If
                                cnt += 1
                            Next
                        End If
                    End If

                End If
                ' When usa_di is set, the registry annotation becomes the whole text if there are
                ' no references, or goes on a new line after them.
                If datitestata.usa_di Then
                    If destianta = "" Then
                        destianta = datitestata.annotazione_anagrafica
                    Else
                        destianta += vbNewLine + datitestata.annotazione_anagrafica
                    End If
                End If
                ' The protocol line is added only when data_protocollo parses as a date. It always
                ' starts with a line break, even when destianta is still empty.
                If IsDate(datitestata.data_protocollo) = True Then
                    destianta += vbNewLine + "Protocollo " + datitestata.data_protocollo + " N. " + datitestata.id_protocollo
                End If

                paramtrasporto = New Microsoft.Reporting.WinForms.ReportParameter("annotadi", destianta)
                .LocalReport.SetParameters(paramtrasporto)
                paramtrasporto = Nothing
                ' A non-numeric decimali_qta is replaced with 0 before being passed, so the
                ' parameter always holds a number.
                If Not IsNumeric(datiaz.decimali_qta) Then
                    datiaz.decimali_qta = 0
                End If
                paramtrasporto = New Microsoft.Reporting.WinForms.ReportParameter("decimali_qta", CStr(datiaz.decimali_qta))
                .LocalReport.SetParameters(paramtrasporto)
                paramtrasporto = Nothing
                ''''''''''''''''''''INTESTAZIONE''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                Dim mittente1 As String = datiaz.denominazione + " "
                ' The sender block starts with the address and the CAP/city/province line. It then
                ' adds a phone/fax line, an email/web line and a VAT/fiscal-code line, each only
                ' if some part is non-empty. The unique-code line and the bndo and
                ' sottointestazione lines are always added.
                Dim mittente2 As String = datiaz.indirizzo + vbNewLine + datiaz.cap + " " + datiaz.citta + " " + datiaz.prov
                Dim ruotamittente As String = ""
                If datiaz.telefono <> "" Then
                    ruotamittente += "Tel. " + datiaz.telefono
                End If
                If datiaz.fax <> "" Then
                    ' When telefono is empty, this line starts with a space, for example " Fax.
                    ' 123".
                    ruotamittente += " Fax. " + datiaz.fax
                End If

                If ruotamittente <> "" Then
                    mittente2 += vbNewLine + ruotamittente
                End If
                ruotamittente = ""
                If datiaz.email <> "" Then
                    ruotamittente += "E-Mail. " + datiaz.email
                End If
                If datiaz.sito_web <> "" Then
                    ruotamittente += " Home. " + datiaz.sito_web
                End If

                If ruotamittente <> "" Then
                    mittente2 += vbNewLine + ruotamittente
                End If
                ruotamittente = ""
                If datiaz.partita_iva <> "" Then
                    ruotamittente += "P.Iva " + datiaz.partita_iva
                End If

                If datiaz.codice_fiscale <> "" Then
                    ruotamittente += " Cod.Fisc. " + datiaz.codice_fiscale
                End If

                If ruotamittente <> "" Then
                    mittente2 += vbNewLine + ruotamittente
                End If
                mittente2 += vbNewLine + "Cod.Univoco: " + datiaz.mio_codice_univoco

                mittente2 += vbNewLine + datiaz.bndo + vbNewLine + datiaz.sottointestazione

                ' usa_solo_logo blanks both text parts of the letterhead. The parameters below are
                ' still set, just with a single space.
                If datiaz.usa_solo_logo Then
                    mittente1 = ""
                    mittente2 = ""
                End If
                ' When carta_intestasta is True, neither the letterhead parameters nor the logo
                ' parameter are set, and the report keeps its own defaults for them.
                If datiaz.carta_intestasta = False Then
                    paramtrasporto = New Microsoft.Reporting.WinForms.ReportParameter("intestazione1", mittente1 + " ")
                    .LocalReport.SetParameters(paramtrasporto)
                    paramtrasporto = Nothing
                    paramtrasporto = New Microsoft.Reporting.WinForms.ReportParameter("intestazione2", " ")
                    .LocalReport.SetParameters(paramtrasporto)
                    paramtrasporto = Nothing
                    paramtrasporto = New Microsoft.Reporting.WinForms.ReportParameter("indirizzo", mittente2 + " ")
                    .LocalReport.SetParameters(paramtrasporto)
                    paramtrasporto = Nothing
                End If

                paramtrasporto = New Microsoft.Reporting.WinForms.ReportParameter("tipodoc", datitestata.descrizione_tipodoc + " ")
                .LocalReport.SetParameters(paramtrasporto)
                paramtrasporto = Nothing
                ' The number gets "/" and the letter when a letter is present. For example, "45"
                ' with "B" gives numdoc "45/B" and dtnum "N.° 45/B del <data_documento> ".
                Dim numero As String = datitestata.numero_documento

                If datitestata.lettera <> "" Then
                    numero += "/" + datitestata.lettera
                End If
                Dim numdoc As String = numero
                numero += " del " & datitestata.data_documento
                paramtrasporto = New Microsoft.Reporting.WinForms.ReportParameter("dtnum", "N.° " + numero + " ")
                .LocalReport.SetParameters(paramtrasporto)
                paramtrasporto = Nothing

                paramtrasporto = New Microsoft.Reporting.WinForms.ReportParameter("posz", "POSIZIONE N.° " + datitestata.posizione + " ")
                .LocalReport.SetParameters(paramtrasporto)
                paramtrasporto = Nothing

                paramtrasporto = New Microsoft.Reporting.WinForms.ReportParameter("destin", "DESTINAZIONE: " + datitestata.nazione_destinazione + " ")
                .LocalReport.SetParameters(paramtrasporto)
                paramtrasporto = Nothing

                ' A transshipment reference gets "/numdoc" appended, such as "T1/45/B". This
                ' changes only the in-memory header, and this method does not write it back.
                If datitestata.trasbordo <> "" Then
                    datitestata.trasbordo += "/" + numdoc
                End If
                paramtrasporto = New Microsoft.Reporting.WinForms.ReportParameter("notifica", datitestata.trasbordo + " ")
                .LocalReport.SetParameters(paramtrasporto)
                paramtrasporto = Nothing

                paramtrasporto = New Microsoft.Reporting.WinForms.ReportParameter("denominazione", "Spettabile " + vbNewLine + datitestata.denominazione + vbNewLine + datitestata.indirizzo + vbNewLine + datitestata.cap + " " + datitestata.citta + " " + datitestata.prov + vbNewLine + "C.F/P.Iva: " + datitestata.codice_fiscale + " " + datitestata.partita_iva)
                .LocalReport.SetParameters(paramtrasporto)
                paramtrasporto = Nothing

                paramtrasporto = New Microsoft.Reporting.WinForms.ReportParameter("destinazione", "Luogo di destinazione" + vbNewLine + datitestata.denominazione_dest + vbNewLine + datitestata.indirizzo_dest + vbNewLine + datitestata.cap_dest + " " + datitestata.citta_dest + " " + datitestata.prov_dest)
                .LocalReport.SetParameters(paramtrasporto)
                paramtrasporto = Nothing

                ' The carrier parameter is set only when carrier data exists. Counts of pallets
                ' given and returned are added on a following line when they are greater than
                ' zero.
                If datitestata.dati_trasportatore <> "" Then
                    datitestata.dati_trasportatore += vbNewLine
                    If datitestata.pedane_date > 0 Then
                        datitestata.dati_trasportatore += "Pedane date: " & datitestata.pedane_date & " "
                    End If
                    If datitestata.pedane_rese > 0 Then
                        datitestata.dati_trasportatore += "Pedane rese: " & datitestata.pedane_rese
                    End If

                    paramtrasporto = New Microsoft.Reporting.WinForms.ReportParameter("dati_trasportatore", "Vettore:" + vbNewLine + datitestata.dati_trasportatore)
                    .LocalReport.SetParameters(paramtrasporto)
                    paramtrasporto = Nothing
                End If

                ' The second-carrier parameter is set only when trasportatore2 is non-empty.
                ' Otherwise the report keeps its default.
                If datitestata.trasportatore2 <> "" Then
                    paramtrasporto = New Microsoft.Reporting.WinForms.ReportParameter("trasp2", "Secondo Vettore:" + vbNewLine + datitestata.trasportatore2)
                    .LocalReport.SetParameters(paramtrasporto)
                    paramtrasporto = Nothing
                End If

                paramtrasporto = New Microsoft.Reporting.WinForms.ReportParameter("targa", "TARGA MEZZO: " + datitestata.targa_rimorchio + " " + datitestata.targa_motrice)
                .LocalReport.SetParameters(paramtrasporto)
                paramtrasporto = Nothing

                If datiaz.carta_intestasta = False Then
                    If datiaz.nome_immagine <> "" Then
                        Dim paramd(0) As ReportParameter
                        ' The logo is read from a fixed folder using the company's image name. The
                        ' third argument marks the parameter as visible.
                        paramd(0) = New ReportParameter("rptimg", "file:\C:\dratezo_basedati\logo\" + datiaz.nome_immagine, True)
                        .LocalReport.SetParameters(paramd)

                    Else
                        Dim paramd(0) As ReportParameter
                        paramd(0) = New ReportParameter("rptimg", " ", False)
                    End If
                End If
                .ProcessingMode = ProcessingMode.Local

                .LocalReport.DisplayName = "Documento"

                ' RefreshReport starts processing and rendering the report, and RenderingComplete
                ' is raised when rendering finishes.
                .RefreshReport()

            End With

            ' Setting this flag lets the RenderingComplete handler open the print dialog for this
            ' document.
            stampadir = True


        Catch ex As Exception
            ' Clearing path_destination_file on failure leaves no output path for code that reads
            ' it later.
            path_destination_file = ""
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try


    End Sub

    ''' <summary>
    ''' The handler acts only while stampadir is True. It then waits five seconds, opens the print
    ''' dialog and resets the flag, so later RenderingComplete events do not reopen the dialog until
    ''' stampa_ddt_diretta sets the flag again.
    ''' </summary>
    Private Sub repview_RenderingComplete(sender As Object, e As Microsoft.Reporting.WinForms.RenderingCompleteEventArgs) Handles ctlReportViewer.RenderingComplete
        Try
            If stampadir Then
                ' Thread.Sleep blocks the thread that raised the event for 5000 ms before the
                ' dialog appears.
                System.Threading.Thread.Sleep(5000)
                ctlReportViewer.PrintDialog()
                stampadir = False
            End If
        Catch exa As Exception
            ' Errors from the wait or the print dialog are shown in a message box instead of being
            ' rethrown.
            MessageBox.Show(exa.Message)
        End Try

    End Sub
End Module
