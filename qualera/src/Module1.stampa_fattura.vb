' Prints or exports one sales or purchase document as a local RDLC report. Line items are loaded
' by header id and year into a DataTable bound to the "dtsetdocumenti" data source. VAT summary
' rows, company data, bank data and the module-level info_testata header values become report
' parameters. The report is then either rendered to a PDF file or shown in a maximized modal
' preview form. Header fields come from info_testata rather than from id and anno, so the caller
' has to load info_testata for the same document before calling, and the one-shot
' path_destination_file is cleared on every exit.
Imports System.IO
Imports Microsoft.Reporting.WinForms
Imports Newtonsoft.Json
Partial Module Module1

    ''' <summary>
    ''' id and anno select the detail and VAT summary rows, and pdf chooses between writing a file
    ''' and opening the preview. Any exception anywhere in the body ends in the Catch below, which
    ''' shows the message in a message box instead of rethrowing.
    ''' </summary>
    Private Sub stampa_fattura(ByVal id As Integer, ByVal anno As Integer, ByVal pdf As Boolean)
        Try
            ' Column names and types must match the fields of the "dtsetdocumenti" dataset in the
            ' chosen RDLC, because the report binds to them by name.
            Dim tb As New DataTable
            Dim c_codice As New DataColumn("codice", GetType(String))
            tb.Columns.Add(c_codice)
            Dim c_lotto As New DataColumn("lotto", GetType(String))
            tb.Columns.Add(c_lotto)
            Dim c_articolo As New DataColumn("articolo", GetType(String))
            tb.Columns.Add(c_articolo)
            Dim c_imballo As New DataColumn("imballo", GetType(String))
            tb.Columns.Add(c_imballo)
            Dim c_um As New DataColumn("um", GetType(String))
            tb.Columns.Add(c_um)
            Dim c_colli As New DataColumn("colli", GetType(Double))
            tb.Columns.Add(c_colli)
            Dim c_p_lordo As New DataColumn("p_lordo", GetType(Double))
            tb.Columns.Add(c_p_lordo)
            Dim c_p_netto As New DataColumn("p_netto", GetType(Double))
            tb.Columns.Add(c_p_netto)
            Dim c_prezzo As New DataColumn("prezzo", GetType(Double))
            tb.Columns.Add(c_prezzo)
            Dim c_sc As New DataColumn("sc", GetType(String))
            tb.Columns.Add(c_sc)
            Dim c_importo As New DataColumn("importo", GetType(Double))
            tb.Columns.Add(c_importo)
            Dim c_cod_iva As New DataColumn("cod_iva", GetType(String))
            tb.Columns.Add(c_cod_iva)
            ' Rows are filtered by the fk_testata and anno set on the template object, so a
            ' document with no rows gives an empty table and the report still renders with totals
            ' only.
            Dim manager_righe As New ixtelio.manager_tabella_righe_documenti(stringa_di_connesione)
            Dim lista_dettagli_righe As New List(Of ixtelio.tabella_righe_documenti)
            Dim dettagli_riga As New ixtelio.tabella_righe_documenti
            dettagli_riga.fk_testata = id
            dettagli_riga.anno = anno
            lista_dettagli_righe = manager_righe.elenco_record(dettagli_riga)
            For i = 0 To lista_dettagli_righe.Count - 1
                Dim riga_tb As DataRow = tb.NewRow
                riga_tb("codice") = lista_dettagli_righe(i).codice_articolo
                ' The lot is not put in its own column; when enabled it is appended to the
                ' articolo text a few lines below.
                riga_tb("lotto") = ""
                Dim d_articolo = ""
                ' The description is built as multi-line text. For example, colli counting with
                ' description "Oil" and lot "L1" gives the marker line, then " Oil", then "Lotto:
                ' L1". The space before "Oil" comes from the Else branch.
                If lista_dettagli_righe(i).conteggio_acolli = True Then d_articolo = "<===== conteggio a colli =====>" & vbCrLf
                If d_articolo = "" Then
                    d_articolo = lista_dettagli_righe(i).descrizione_articolo
                Else
                    d_articolo = d_articolo & " " & lista_dettagli_righe(i).descrizione_articolo
                End If
                ' Lot and packaging lines are suppressed per document by the header flags.
                ' Recipient, vintage, pallet and note details are always added when present.
                If info_testata.no_stampa_lotti = False Then
                    If lista_dettagli_righe(i).codice_lotto <> "" Then d_articolo = d_articolo & vbCrLf & "Lotto: " & lista_dettagli_righe(i).codice_lotto
                End If
                If lista_dettagli_righe(i).descrizione_recipiente <> "" Then d_articolo = d_articolo & vbCrLf & "RECIPIENTE " & lista_dettagli_righe(i).descrizione_recipiente
                If info_testata.no_stampa_imballi = False Then
                    If lista_dettagli_righe(i).descrizione_imballo <> "" Then d_articolo = d_articolo & vbCrLf & "IMBALLO " & lista_dettagli_righe(i).descrizione_imballo
                End If

                If lista_dettagli_righe(i).annata <> "" Then d_articolo = d_articolo & vbCrLf & "Annata " & lista_dettagli_righe(i).annata
                ' With pedane 2, colli1 40 and pallet type "EUR" this appends a new line reading
                ' "N.° Pedane 2X40 Tipo EUR". A zero pallet count adds nothing.
                If IsNumeric(lista_dettagli_righe(i).pedane) = True Then
                    If lista_dettagli_righe(i).pedane > 0 Then
                        d_articolo = d_articolo & vbCrLf & "N.° Pedane " & lista_dettagli_righe(i).pedane
                        If lista_dettagli_righe(i).colli1 > 0 Then d_articolo = d_articolo & "X" & lista_dettagli_righe(i).colli1
                        If lista_dettagli_righe(i).descrizione_pedana <> "" Then d_articolo = d_articolo & " Tipo " & lista_dettagli_righe(i).descrizione_pedana
                    End If
                End If
                ' Row notes go in parentheses on the same last line, not on a new line.
                If lista_dettagli_righe(i).note_rigo <> "" Then d_articolo = d_articolo & " (" & lista_dettagli_righe(i).note_rigo & ")"
                riga_tb("articolo") = d_articolo
                riga_tb("um") = lista_dettagli_righe(i).um
                riga_tb("colli") = lista_dettagli_righe(i).colli
                riga_tb("p_lordo") = lista_dettagli_righe(i).peso_lordo
                riga_tb("p_netto") = lista_dettagli_righe(i).peso_netto
                riga_tb("prezzo") = lista_dettagli_righe(i).prezzo_netto
                riga_tb("sc") = lista_dettagli_righe(i).sconto
                riga_tb("importo") = lista_dettagli_righe(i).importo_netto
                riga_tb("cod_iva") = lista_dettagli_righe(i).codice_iva
                tb.Rows.Add(riga_tb)
            Next
            ' Company settings are always read from the record with id 1, whatever document is
            ' printed.
            Dim manager_azienda As New ixtelio.manager_tabella_azienda(stringa_di_connesione)
            Dim dati_azienda As New ixtelio.tabella_azienda
            dati_azienda.id_azienda = 1
            dati_azienda = manager_azienda.dettagli_record(dati_azienda)
            Dim ReportViewer2 As New ReportViewer
            With ReportViewer2
                ' The copy count only affects printing from the preview's print dialog; the PDF
                ' export ignores it.
                .PrinterSettings.Copies = info_testata.copie
                .ProcessingMode = ProcessingMode.Local
                .LocalReport.DataSources.Clear()
                ' The template is chosen by document type and withholding values. Type 1 always
                ' uses the purchase template. Otherwise the checks run in order and a later match
                ' overwrites an earlier one. Acconto 20 with enasarco 0 first matches the
                ' professional template, then ends on fattura_ritenuta_acconto. Acconto 20 with
                ' enasarco 5, or acconto 0 with enasarco 5, stays on the professional template.
                ' Both 0 gives fattura.rdlc.
                If info_testata.fk_tipodoc <> 1 Then
                    If info_testata.ritenuta_acconto > 0 Or (info_testata.ritenuta_acconto = 0 And info_testata.ritenuta_enasarco > 0) Then
                        .LocalReport.ReportPath = Application.StartupPath & "\report\fattura_professionisti.rdlc"
                    End If
                    If info_testata.ritenuta_acconto > 0 And info_testata.ritenuta_enasarco = 0 Then
                        .LocalReport.ReportPath = Application.StartupPath & "\report\fattura_ritenuta_acconto.rdlc"
                    End If
                    If info_testata.ritenuta_acconto = 0 And info_testata.ritenuta_enasarco = 0 Then
                        .LocalReport.ReportPath = Application.StartupPath & "\report\fattura.rdlc"
                    End If
                Else
                    .LocalReport.ReportPath = Application.StartupPath & "\report\fattura_acquisto.rdlc"
                End If

                ' Must be enabled before rendering, or the rptimg logo given as a file path
                ' further down would not be loaded.
                .LocalReport.EnableExternalImages = True
                .LocalReport.DataSources.Add(New ReportDataSource("dtsetdocumenti", tb))
                ' The VAT summary has no data source of its own in the report; each summary row is
                ' flattened into three numbered parameters.
                Dim lista_dati_iva As New List(Of ixtelio.tabella_riepilogo_iva_documenti)
                Dim manager_iva As New ixtelio.manager_tabella_riepilogo_iva_documenti(stringa_di_connesione)
                Dim dettagli_iva As New ixtelio.tabella_riepilogo_iva_documenti
                dettagli_iva.fk_testata = id
                dettagli_iva.anno = anno
                lista_dati_iva = manager_iva.elenco_record(dettagli_iva)
                If IsNothing(lista_dati_iva) = False Then
                    Dim cc As Integer
                    For i = 0 To lista_dati_iva.Count - 1
                        ' cc is incremented before use, so numbering starts at 1. Two VAT rates
                        ' produce codiva1/impb1/impst1 and codiva2/impb2/impst2, and the template
                        ' must declare a parameter for every index that can occur.
                        cc = cc + 1
                        Dim param1 As New ReportParameter("codiva" & cc, lista_dati_iva(i).codice_iva & ": " & lista_dati_iva(i).descrizione_iva & "")
                        .LocalReport.SetParameters(param1)
                        param1 = Nothing
                        Dim param2 As New ReportParameter("impb" & cc, lista_dati_iva(i).totale_imponibile)
                        .LocalReport.SetParameters(param2)
                        param2 = Nothing
                        Dim param3 As New ReportParameter("impst" & cc, lista_dati_iva(i).totale_imposta)
                        .LocalReport.SetParameters(param3)
                        param3 = Nothing
                    Next
                End If
                ' A non-numeric setting falls back to 2 decimals for amounts and 0 for quantities
                ' before being passed to the report for formatting.
                If IsNumeric(dati_azienda.decimali) = False Then dati_azienda.decimali = 2
                Dim mie_decimali As New ReportParameter("decimali", dati_azienda.decimali)
                .LocalReport.SetParameters(mie_decimali)
                mie_decimali = Nothing
                If IsNumeric(dati_azienda.decimali_qta) = False Then dati_azienda.decimali_qta = 0
                Dim mie_decimali_qta As New ReportParameter("decimali_qta", dati_azienda.decimali_qta)
                .LocalReport.SetParameters(mie_decimali_qta)
                mie_decimali_qta = Nothing
                ' The printed taxable total excludes the enasarco amount. For example,
                ' totale_imponibile 1000 and ritenuta_enasarco 40 give 960.
                If IsNumeric(info_testata.ritenuta_enasarco) = True Then
                    Dim tot_impo_senza_re As New ReportParameter("totimponibile", info_testata.totale_imponibile - info_testata.ritenuta_enasarco)
                    .LocalReport.SetParameters(tot_impo_senza_re)
                    tot_impo_senza_re = Nothing
                Else
                    Dim totale_imponibile As New ReportParameter("totimponibile", info_testata.totale_imponibile)
                    .LocalReport.SetParameters(totale_imponibile)
                    totale_imponibile = Nothing
                End If
                ' The "Sconto " label is set only when abbuono is numeric. The discount amount
                ' itself is always passed, formatted with two decimals in the current culture.
                If IsNumeric(info_testata.abbuono) = False Then
                Else
                    Dim SC As New ReportParameter("sct", "Sconto ")
                    .LocalReport.SetParameters(SC)
                    SC = Nothing
                End If
                Dim sconto As New ReportParameter("scfatt", info_testata.totale_sconto.ToString("N2"))
                .LocalReport.SetParameters(sconto)
                sconto = Nothing
                ' The withholding label shows the rate, such as "-Rit.Acc 20%", and the amount
                ' comes already computed from totale_ritenuta_acconto. The 100 default is written
                ' back into the shared header.
                If info_testata.ritenuta_acconto > 0 Then
                    If info_testata.percentuale_imponibile_ritenuta = 0 Then info_testata.percentuale_imponibile_ritenuta = 100
                    Dim ritacc As New ReportParameter("ritacc", "-Rit.Acc " & info_testata.ritenuta_acconto.ToString & "%")
                    .LocalReport.SetParameters(ritacc)
                    ritacc = Nothing
                    Dim valritacc As New ReportParameter("valritacc", info_testata.totale_ritenuta_acconto.ToString("N2"))
                    .LocalReport.SetParameters(valritacc)
                    valritacc = Nothing
                End If
                ' This block and the next are mutually exclusive, because one needs
                ' totale_enasarco = 0 and the other needs it non-zero. With no enasarco total, the
                ' line is labelled "Cassa" with percentuale_cassa and shows ritenuta_enasarco as
                ' its value.
                If info_testata.ritenuta_enasarco <> 0 And info_testata.totale_enasarco = 0 Then
                    Dim ritena As New ReportParameter("ritena", "Cassa " & info_testata.percentuale_cassa.ToString & "%")
                    .LocalReport.SetParameters(ritena)
                    ritena = Nothing
                    Dim valritena As New ReportParameter("valritena", info_testata.ritenuta_enasarco.ToString("N2"))
                    .LocalReport.SetParameters(valritena)
                    valritena = Nothing
                End If
                ' With an enasarco total, the percentage is shown only when positive, and the
                ' value shown is totale_enasarco rather than ritenuta_enasarco.
                If info_testata.ritenuta_enasarco <> 0 And info_testata.totale_enasarco <> 0 Then
                    If info_testata.percentuale_enasarco > 0 Then
                        Dim ritena As New ReportParameter("ritena", "Enasarco " & info_testata.percentuale_enasarco & "%")
                        .LocalReport.SetParameters(ritena)
                        ritena = Nothing
                    Else
                        Dim ritena As New ReportParameter("ritena", "Enasarco ")
                        .LocalReport.SetParameters(ritena)
                        ritena = Nothing
                    End If

                    Dim valritena As New ReportParameter("valritena", info_testata.totale_enasarco.ToString("N2"))
                    .LocalReport.SetParameters(valritena)
                    valritena = Nothing
                End If


                ' These totals are passed as computed on the header; nothing here recalculates
                ' them from the rows.
                Dim tot_merce As New ReportParameter("totale", info_testata.totale)
                .LocalReport.SetParameters(tot_merce)
                tot_merce = Nothing
                Dim tot_imposta As New ReportParameter("totimposta", info_testata.totale_iva)
                .LocalReport.SetParameters(tot_imposta)
                tot_imposta = Nothing
                Dim tot_fattura As New ReportParameter("totapagare", info_testata.totale_documento)
                .LocalReport.SetParameters(tot_fattura)
                tot_fattura = Nothing
                Dim annotazione As New ReportParameter("annotazione", info_testata.annotazione_documento & " ")
                .LocalReport.SetParameters(annotazione)
                annotazione = Nothing
                ' annotadi collects, in order, delivery-note references, the customer annotation,
                ' the protocol line and the virtual stamp line.
                Dim annotadi As String = ""
                If info_testata.stampa_riferimenti_ddt = True Then
                    If info_testata.note_ddt <> "" Then
                        ' note_ddt is a sequence of "number]date" entries separated by "}". For
                        ' example, "A]d1}B]d2" becomes "Rif.ddt A del d1 - B del d2". d_a only
                        ' decides whether a " - " separator is needed.
                        Dim words() As String = info_testata.note_ddt.Split("}")
                        If words.Count > 0 Then
                            annotadi = "Rif.ddt "
                            Dim d_a As Integer = 0
                            For Each word As String In words
                                Dim word2() As String = word.Split("]")
                                If d_a = 0 Then
                                    annotadi = annotadi & word2(0)
                                Else
                                    annotadi = annotadi & " - " & word2(0)
                                End If

                                ' The date part is converted from text with the current culture's
                                ' rules and reprinted as yyyy-MM-dd, so an entry without a "]" or
                                ' with an unparseable date raises an exception and the document is
                                ' not produced.
                                Dim data_ddt As Date = word2(1)
                                annotadi = annotadi & " del " & data_ddt.ToString("yyyy-MM-dd")
                                d_a = d_a + 1
                            Next
                        End If
                    End If
                End If
                ' When there are no DDT references, the customer annotation starts the text;
                ' otherwise it goes on a new line.
                If info_testata.usa_di = True Then
                    If annotadi = "" Then
                        annotadi = info_testata.annotazione_anagrafica
                    Else
                        annotadi = annotadi & vbCrLf & info_testata.annotazione_anagrafica
                    End If

                End If
                ' The protocol and stamp lines always start with a line break, even when annotadi
                ' is still empty.
                If IsDate(info_testata.data_protocollo) = True Then
                    annotadi = annotadi & vbCrLf & "Protocollo " & info_testata.data_protocollo & " N. " & info_testata.id_protocollo
                End If
                If info_testata.bolli > 0 Then annotadi = annotadi & vbCrLf & "Bollo virtuale: " & info_testata.bolli.ToString("N2")
                Dim annotazione_d As New ReportParameter("annotadi", annotadi)
                .LocalReport.SetParameters(annotazione_d)
                annotazione_d = Nothing
                Dim agente As New ReportParameter("agente", "Agente" & vbCrLf & info_testata.denominazione_agente)
                .LocalReport.SetParameters(agente)
                agente = Nothing
                ' For non-purchase documents the company block is assembled line by line, and
                ' optional contact and tax lines are added only when non-empty. Tel/Fax and
                ' E-Mail/Home share a line each.
                If info_testata.fk_tipodoc <> 1 Then
                    Dim intestazione_1 As String = dati_azienda.denominazione & " "
                    Dim intestazione_2 As String = dati_azienda.indirizzo & vbCrLf & dati_azienda.cap & " " & dati_azienda.citta & " " & dati_azienda.prov
                    Dim d_appoggio As String = ""
                    If dati_azienda.telefono <> "" Then d_appoggio = d_appoggio & "Tel. " & dati_azienda.telefono
                    If dati_azienda.fax <> "" Then d_appoggio = d_appoggio & " Fax. " & dati_azienda.fax
                    If d_appoggio <> "" Then intestazione_2 = intestazione_2 & vbCrLf & d_appoggio
                    d_appoggio = ""
                    If dati_azienda.email <> "" Then d_appoggio = d_appoggio & "E-Mail. " & dati_azienda.email
                    If dati_azienda.sito_web <> "" Then d_appoggio = d_appoggio & " Home. " & dati_azienda.sito_web
                    If d_appoggio <> "" Then intestazione_2 = intestazione_2 & vbCrLf & d_appoggio
                    d_appoggio = ""
                    If dati_azienda.partita_iva <> "" Then d_appoggio = d_appoggio & "P.Iva " & dati_azienda.partita_iva
                    If dati_azienda.codice_fiscale <> "" Then d_appoggio = d_appoggio & " Cod.Fisc. " & dati_azienda.codice_fiscale
                    If d_appoggio <> "" Then intestazione_2 = intestazione_2 & vbCrLf & d_appoggio
                    intestazione_2 = intestazione_2 & vbCrLf & "Cod.Univoco: " & dati_azienda.mio_codice_univoco
                    intestazione_2 = intestazione_2 & vbCrLf & dati_azienda.bndo & vbCrLf & dati_azienda.sottointestazione
                    ' With usa_solo_logo both heading texts are blanked, leaving only the logo
                    ' parameter to identify the company.
                    If dati_azienda.usa_solo_logo = True Then
                        intestazione_1 = ""
                        intestazione_2 = ""
                    End If
                    ' When carta_intestasta is True none of the heading parameters are set, so the
                    ' template shows its own defaults for them.
                    If dati_azienda.carta_intestasta = False Then
                        Dim int_1 As New ReportParameter("intestazione1", intestazione_1 & " ")
                        .LocalReport.SetParameters(int_1)
                        int_1 = Nothing
                        Dim int_2 As New ReportParameter("intestazione2", " ")
                        .LocalReport.SetParameters(int_2)
                        int_2 = Nothing
                        Dim indirizzo As New ReportParameter("indirizzo", intestazione_2)
                        .LocalReport.SetParameters(indirizzo)
                        indirizzo = Nothing
                    End If

                Else
                    ' Purchase documents always get the heading parameters, with tax codes on a
                    ' fixed line, regardless of carta_intestasta or usa_solo_logo.
                    Dim intestazione_1 As String = dati_azienda.denominazione & " "
                    Dim intestazione_2 As String = dati_azienda.indirizzo & vbCrLf & dati_azienda.cap & " " & dati_azienda.citta & " " & dati_azienda.prov & vbCrLf & "P.Iva: " & dati_azienda.partita_iva & " Cod.Fisc.: " & dati_azienda.codice_fiscale & vbCrLf & "Cod.Univoco: " & dati_azienda.mio_codice_univoco
                    Dim int_1 As New ReportParameter("intestazione1", intestazione_1 & " ")
                    .LocalReport.SetParameters(int_1)
                    int_1 = Nothing
                    Dim int_2 As New ReportParameter("intestazione2", " ")
                    .LocalReport.SetParameters(int_2)
                    int_2 = Nothing
                    Dim indirizzo As New ReportParameter("indirizzo", intestazione_2)
                    .LocalReport.SetParameters(indirizzo)
                    indirizzo = Nothing
                End If


                Dim tipo_documento As New ReportParameter("tipodoc", info_testata.descrizione_tipodoc & " ")
                .LocalReport.SetParameters(tipo_documento)
                tipo_documento = Nothing
                ' Number, optional letter and date form one string. Number 15 with letter "A"
                ' gives "N.° 15/A del " followed by the date as converted by CStr.
                Dim appoggio_dtnum As String = CStr(info_testata.numero_documento)
                If info_testata.lettera <> "" Then appoggio_dtnum = appoggio_dtnum & "/" & info_testata.lettera
                appoggio_dtnum = appoggio_dtnum & " del " & CStr(info_testata.data_documento)
                Dim num_data As New ReportParameter("dtnum", "N.° " & appoggio_dtnum & " ")
                .LocalReport.SetParameters(num_data)
                num_data = Nothing
                ' Sales documents address the customer with a "Spettabile" line. For purchase
                ' documents the counterpart block has no salutation and is skipped entirely when
                ' carta_intestasta is True.
                If info_testata.fk_tipodoc <> 1 Then
                    Dim ragione_sociale As New ReportParameter("denominazione", "Spettabile" & vbCrLf & info_testata.denominazione & vbCrLf & info_testata.indirizzo & vbCrLf & info_testata.cap & " " & info_testata.citta & " " & info_testata.prov & vbCrLf & "C.F/P.Iva: " & info_testata.codice_fiscale & " " & info_testata.partita_iva)
                    .LocalReport.SetParameters(ragione_sociale)
                    ragione_sociale = Nothing
                Else
                    If dati_azienda.carta_intestasta = False Then
                        Dim ragione_sociale As New ReportParameter("denominazione", info_testata.denominazione & vbCrLf & info_testata.indirizzo & vbCrLf & info_testata.cap & " " & info_testata.citta & " " & info_testata.prov & vbCrLf & "C.F/P.Iva: " & info_testata.codice_fiscale & " " & info_testata.partita_iva)
                        .LocalReport.SetParameters(ragione_sociale)
                        ragione_sociale = Nothing
                    End If

                End If

                Dim pagamento As New ReportParameter("pagamento", "Pagamento: " & info_testata.descrizione_tipo_pagamento & " ")
                .LocalReport.SetParameters(pagamento)
                pagamento = Nothing
                ' The bank is looked up by the header's fk_banca. When no record comes back, only
                ' the "Banca: " label is printed. A BIC, when present, is appended after the IBAN
                ' on the same line.
                Dim banca_p As New ixtelio.tabella_banche
                Dim manager_banca As New ixtelio.manager_tabella_banca(stringa_di_connesione)
                banca_p.id_banca = info_testata.fk_banca
                banca_p = manager_banca.dettagli_record(banca_p)
                If IsNothing(banca_p) = False Then
                    Dim mt_banca As String = banca_p.iban
                    If banca_p.bic <> "" Then mt_banca = mt_banca & " BIC: " & banca_p.bic
                    Dim coord_bancarie As New ReportParameter("banca", "Banca: " & banca_p.descrizione_banca & vbCrLf & "IBAN: " & mt_banca)
                    .LocalReport.SetParameters(coord_bancarie)
                    coord_bancarie = Nothing
                Else
                    Dim coord_bancarie As New ReportParameter("banca", "Banca: ")
                    .LocalReport.SetParameters(coord_bancarie)
                    coord_bancarie = Nothing
                End If
                ' The logo is passed as an external file path built from the company's image name,
                ' which relies on external images being enabled above. Without an image name, or
                ' with carta_intestasta True, rptimg is not set here.
                If dati_azienda.carta_intestasta = False Then
                    If dati_azienda.nome_immagine <> "" Then
                        Dim reportparameterimg() As ReportParameter = {New ReportParameter("rptimg", "file:\C:\dratezo_basedati\logo\" & dati_azienda.nome_immagine, True)}
                        .LocalReport.SetParameters(New ReportParameter() {reportparameterimg(0)})
                    Else
                        Dim reportparameterimg() As ReportParameter = {New ReportParameter("rptimg", " ", False)}
                    End If
                End If

                ' All parameters have been set by this point. The viewer is configured to fill its
                ' container because in preview mode it is hosted by the preview form.
                .RefreshReport()
                .LocalReport.DisplayName = "Documento"
                .SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
                .ZoomMode = Microsoft.Reporting.WinForms.ZoomMode.PageWidth
                .Dock = System.Windows.Forms.DockStyle.Fill
                .Visible = True
            End With
            ' PDF mode renders the same LocalReport directly to bytes, without showing any window.
            If pdf = True Then
                Dim nome_pdf As String = ""
                ' With no destination folder a fixed default file name is used. Otherwise the name
                ' is built from document type and number, such as "Fattura_15.pdf" inside
                ' path_destination_file.
                If path_destination_file = "" Then
                    nome_pdf = "C:\dratezo_basedati\documento.pdf"
                Else
                    nome_pdf = path_destination_file & "/" & info_testata.descrizione_tipodoc & "_" & info_testata.numero_documento & ".pdf"
                End If
                ' An existing file is removed first, so a file locked by another program fails
                ' here and the error reaches the Catch.
                If System.IO.File.Exists(nome_pdf) = True Then System.IO.File.Delete(nome_pdf)
                ' If rendering or writing throws, the Catch runs and neither the stream nor the
                ' viewer is closed or disposed.
                Dim bytes As Byte() = ReportViewer2.LocalReport.Render("PDF")
                Dim fileStream As New FileStream(nome_pdf, System.IO.FileMode.Create)
                fileStream.Write(bytes, 0, bytes.Length)
                fileStream.Close()
                fileStream.Dispose()
                ReportViewer2.Dispose()
            Else
                ' The preview form hosts the viewer, and disposing the form after the modal dialog
                ' closes also disposes the viewer it contains.
                Dim anteprima As New view_anteprima
                anteprima.Controls.Add(ReportViewer2)
                ReportViewer2.RefreshReport()
                anteprima.WindowState = FormWindowState.Maximized
                anteprima.ShowDialog()
                anteprima.Dispose()
            End If
            ' The destination folder is cleared after every call, so each PDF export that needs a
            ' specific folder must set path_destination_file again right before calling.
            path_destination_file = ""
        Catch ex As Exception
            ' The folder is also cleared on failure, so a failed export does not leave the setting
            ' behind for the next call.
            path_destination_file = ""
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
        End Try
    End Sub

End Module
